Imports System.IO
Imports System
Imports System.Drawing

Partial Public Class ClassSaveGetMethods
    'Reserv variabel för kommande användning
    Dim Reserv As String = "Reserv"

    ''' <summary>
    ''' Default configuration file name; the next field joins it to the program data folder.
    ''' </summary>
    Public ConfigFilename As String = "Default.kfg"
    ''' <summary>
    ''' Field initializers run once per instance, so the path uses the values of ConfigFilename and
    ''' BasicInfo.ProgramDatafolder at construction; later changes to ConfigFilename do not update
    ''' it.
    ''' </summary>
    Public ConfigFilenameAndPath As String = BasicInfo.ProgramDatafolder & "\" & ConfigFilename

    Public Konfig_hamtad As Boolean = False
    ''' <summary>
    ''' Both ReadConfigStrings methods reset this to False before they read any line.
    ''' </summary>
    Public Konfig_OK As Boolean = False
    Public VersionIn As String = ""
    ''' <summary>
    ''' ReadConfigStrings_V4 compares this text with the numbers 4 and 5, so it must hold number
    ''' text before that call.
    ''' </summary>
    Public VersionMajor As String = ""
    Public InVersion As String = ""

    ''' <summary>
    ''' Writes a "scrollbar" record of one value per line in a fixed order: tag, ten values, four
    ''' font lines, then eight more. That is 23 lines in all, and a loader must read them back at
    ''' the same offsets.
    ''' </summary>
    Sub SaveGrafikObjektScrollBar(ByRef MyObject As ClassGrafikScrollBar, ByVal objWriter As StreamWriter)
        objWriter.WriteLine("scrollbar")
        objWriter.WriteLine(MyObject.SigTyp)
        objWriter.WriteLine(MyObject.SigNummer)
        objWriter.WriteLine(MyObject.Riktning)
        objWriter.WriteLine(MyObject.XposP)
        objWriter.WriteLine(MyObject.YposP)
        objWriter.WriteLine(MyObject.BreddP)
        objWriter.WriteLine(MyObject.LängdP)
        objWriter.WriteLine(MyObject.OwnTimerUsed)
        objWriter.WriteLine(MyObject.UpdateRate)
        ' ToArgb writes a signed 32-bit integer (opaque white gives -1), so the color must be read
        ' back as Integer and rebuilt with Color.FromArgb.
        objWriter.WriteLine(MyObject.BGScrollBarColor.ToArgb)
        ' The font takes four lines here, so Indikator lands on the 16th line of the record.
        SaveFont(MyObject.IndikatorFont, objWriter)
        objWriter.WriteLine(MyObject.Indikator)
        objWriter.WriteLine(MyObject.BarText)
        objWriter.WriteLine(MyObject.NumberOfScaleLabels)
        objWriter.WriteLine(MyObject.StyrA)
        objWriter.WriteLine(MyObject.KontrollText)
        objWriter.WriteLine(MyObject.VisningText)
        ' Comment goes out as one line; a line break inside it would shift every later field by
        ' one line when the file is read back.
        objWriter.WriteLine(MyObject.Comment)
        ' The trailing Reserv line keeps a spare slot at the end of every record.
        objWriter.WriteLine(Reserv)
    End Sub
    ''' <summary>
    ''' Writes an "animering" record: tag, six placement and timing values, picture file name, a
    ''' constant line, twelve animation settings, Comment and Reserv.
    ''' </summary>
    Sub SaveGrafikObjektAnimering(ByRef MyObject As ClassGrafikAnimering, ByVal objWriter As StreamWriter)
        objWriter.WriteLine("animering")
        objWriter.WriteLine(MyObject.XposP)
        objWriter.WriteLine(MyObject.YposP)
        objWriter.WriteLine(MyObject.BreddP)
        objWriter.WriteLine(MyObject.LängdP)
        objWriter.WriteLine(MyObject.OwnTimerUsed)
        objWriter.WriteLine(MyObject.UpdateRate)
        ' Only the file name is kept: GetFileName("C:\a\b.gif") gives "b.gif", so the folder is
        ' not stored.
        objWriter.WriteLine(IO.Path.GetFileName(MyObject.PictureFileName))
        ' A constant line written in this slot whatever the object holds, so the fields after it
        ' stay at fixed offsets.
        objWriter.WriteLine(999)
        objWriter.WriteLine(MyObject.BStartIndex)
        objWriter.WriteLine(MyObject.BStopIndex)
        objWriter.WriteLine(MyObject.Border)
        objWriter.WriteLine(MyObject.Stretch)
        objWriter.WriteLine(MyObject.Repeat)
        objWriter.WriteLine(MyObject.Always)
        objWriter.WriteLine(MyObject.UseChoosenTime)
        objWriter.WriteLine(MyObject.ChoosenAnimateTime)
        objWriter.WriteLine(MyObject.Invisible)
        objWriter.WriteLine(MyObject.TimerInterval)
        objWriter.WriteLine(MyObject.ResetStart)
        objWriter.WriteLine(MyObject.ResetStop)
        objWriter.WriteLine(MyObject.Comment)
        objWriter.WriteLine(Reserv)
    End Sub
    ''' <summary>
    ''' Writes a "bildvisning" record whose length depends on the image count: 21 fixed lines, 4 per
    ''' image, then Comment and Reserv. Three images give 23 + 12 = 35 lines, so a loader must read
    ''' NumberOfImages before it can find Comment.
    ''' </summary>
    Sub SaveGrafikObjektBildVisning(ByRef MyObject As ClassGrafikBildVisning, ByVal objWriter As StreamWriter)
        objWriter.WriteLine("bildvisning")
        objWriter.WriteLine(MyObject.XposP)
        objWriter.WriteLine(MyObject.YposP)
        objWriter.WriteLine(MyObject.BreddP)
        objWriter.WriteLine(MyObject.LängdP)
        objWriter.WriteLine(MyObject.OwnTimerUsed)
        objWriter.WriteLine(MyObject.UpdateRate)
        If MyObject.PictureDifferentPath = True Then
            objWriter.WriteLine("reserv")
        Else
            objWriter.WriteLine("reserv")
        End If
        objWriter.WriteLine(999)
        ' Ten Reserv lines keep the slots between the constant line and AIndex.
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(MyObject.AIndex)
        objWriter.WriteLine(MyObject.NumberOfImages)
        Dim i As Integer
        ' The loop runs 1 to NumberOfImages but indexes the zero-based lists with i - 1. Each list
        ' must hold at least that many entries, and a count of 0 writes no image lines.
        For i = 1 To MyObject.NumberOfImages
            ' Each image's Tag is reduced to its file name, like the animation picture.
            objWriter.WriteLine(IO.Path.GetFileName(MyObject.MyImageList(i - 1).Tag))
            objWriter.WriteLine(MyObject.MyBorderList(i - 1))
            objWriter.WriteLine(MyObject.MyStretchList(i - 1))
            objWriter.WriteLine(MyObject.MyCenterList(i - 1))
        Next
        objWriter.WriteLine(MyObject.Comment)
        objWriter.WriteLine(Reserv)
    End Sub
    ''' <summary>
    ''' Writes a "bildvinkel" record with a fixed length of 31 lines: tag, placement, a placeholder,
    ''' a constant, four Reserv lines, scale and rotation settings, colors, image name, display
    ''' flags, Comment and Reserv.
    ''' </summary>
    Sub SaveGrafikObjektBildVinkel(ByRef MyObject As ClassGrafikBildVinkel, ByVal objWriter As StreamWriter)
        objWriter.WriteLine("bildvinkel")
        objWriter.WriteLine(MyObject.XposP)
        objWriter.WriteLine(MyObject.YposP)
        objWriter.WriteLine(MyObject.BreddP)
        objWriter.WriteLine(MyObject.LängdP)
        objWriter.WriteLine(MyObject.OwnTimerUsed)
        objWriter.WriteLine(MyObject.UpdateRate)
        If MyObject.PictureDifferentPath = True Then
            objWriter.WriteLine("reserv")
        Else
            objWriter.WriteLine("reserv")
        End If
        objWriter.WriteLine(999)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(MyObject.ScaleMin)
        objWriter.WriteLine(MyObject.ScaleMax)
        objWriter.WriteLine(MyObject.RotationMin)
        objWriter.WriteLine(MyObject.RotationMax)
        objWriter.WriteLine(MyObject.BValueSynlig)
        objWriter.WriteLine(MyObject.OrigoIndex)
        objWriter.WriteLine(MyObject.AScaleIndex)
        objWriter.WriteLine(MyObject.ARotationIndex)
        objWriter.WriteLine(MyObject.BGTransparent)
        ' BGColor is written even when BGTransparent is True, so the record length never depends
        ' on that flag.
        objWriter.WriteLine(MyObject.BGColor.ToArgb)
        objWriter.WriteLine(MyObject.ConstantScaleValue)
        objWriter.WriteLine(MyObject.ConstantRotationValue)
        ' Any non-empty ImageNameValidated compares greater than "" (Nothing compares equal to
        ' ""), so the validated name wins and NewImageFileName is used only when it is empty.
        If MyObject.ImageNameValidated > "" Then
            objWriter.WriteLine(IO.Path.GetFileName(MyObject.ImageNameValidated))
        Else
            objWriter.WriteLine(IO.Path.GetFileName(MyObject.NewImageFileName))
        End If
        objWriter.WriteLine(MyObject.FrameUsed)
        objWriter.WriteLine(MyObject.Stretch)
        objWriter.WriteLine(MyObject.Center)
        objWriter.WriteLine(MyObject.Comment)
        objWriter.WriteLine(Reserv)
    End Sub
    ''' <summary>
    ''' Writes a "sound" record of 18 lines: tag, sound file, a constant line, thirteen settings,
    ''' Comment and Reserv.
    ''' </summary>
    Sub SaveGrafikObjektSound(ByRef MyObject As ClassRegulSound, ByVal objWriter As StreamWriter)
        objWriter.WriteLine("sound")
        ' When SoundDifferentPath is set the full path is stored; otherwise only the file name is,
        ' as for pictures.
        If MyObject.SoundDifferentPath Then
            objWriter.WriteLine(MyObject.SoundPathAndFileName)
        Else
            objWriter.WriteLine(IO.Path.GetFileName(MyObject.SoundPathAndFileName))
        End If
        objWriter.WriteLine(999)
        objWriter.WriteLine(MyObject.Used)
        objWriter.WriteLine(MyObject.OwnTimerUsed)
        objWriter.WriteLine(MyObject.UpdateRate)
        objWriter.WriteLine(MyObject.BStartIndex)
        objWriter.WriteLine(MyObject.BStopIndex)
        objWriter.WriteLine(MyObject.Repeat)
        objWriter.WriteLine(MyObject.Autostart)
        objWriter.WriteLine(MyObject.SoundPlayTime)
        objWriter.WriteLine(MyObject.TimerInterval)
        objWriter.WriteLine(MyObject.FixedVolume)
        objWriter.WriteLine(MyObject.ResetStart)
        objWriter.WriteLine(MyObject.ResetStop)
        objWriter.WriteLine(MyObject.AIndexVolume)
        objWriter.WriteLine(MyObject.BytBildStop)
        objWriter.WriteLine(MyObject.Comment)
        objWriter.WriteLine(Reserv)
    End Sub
    ''' <summary>
    ''' Writes a font as four lines: name, size, Bold, Italic. DecodeFont reads this same order,
    ''' while DecodeFontv4 expects Bold, Italic, name, size.
    ''' </summary>
    Sub SaveFont(ByRef MyFont As Font, ByRef objWriter As StreamWriter)
        objWriter.WriteLine(MyFont.Name)
        ' Size is formatted with the current culture, so 8.25 may be written as "8,25". DecodeFont
        ' passes it through ConvertToCorrectDecimalSeparator before parsing.
        objWriter.WriteLine(MyFont.Size)
        objWriter.WriteLine(MyFont.Bold)
        objWriter.WriteLine(MyFont.Italic)
    End Sub
    ''' <summary>
    ''' Writes the PIDtest chart and panel settings with no tag line, so a loader must read them at
    ''' exactly these positions. The panel areas write themselves through SaveToKonfigfile in
    ''' between.
    ''' </summary>
    Sub SavePIDtest(ByRef objWriter As StreamWriter)
        ' Lines written from Temp_Color always hold the ARGB value of Color.Green, whatever
        ' PIDtest holds.
        Dim Temp_Color As System.Drawing.Color = System.Drawing.Color.Green
        objWriter.WriteLine(Temp_Color.ToArgb)
        objWriter.WriteLine(Temp_Color.ToArgb)
        objWriter.WriteLine(Temp_Color.ToArgb)

        objWriter.WriteLine(PIDtest.Ramp_start)
        objWriter.WriteLine(PIDtest.Ramp_slut)
        PIDtest.TrendArea.SaveToKonfigfile(objWriter, 0, 0)
        PIDtest.PlotArea.SaveToKonfigfile(objWriter, 0, 0)
        SaveFont(PIDtest.Font_g, objWriter)
        objWriter.WriteLine(PIDtest.ChartBgColor.ToArgb)
        objWriter.WriteLine(PIDtest.SkalColor.ToArgb)
        objWriter.WriteLine(PIDtest.Yaxis3SkalColor.ToArgb)
        objWriter.WriteLine(PIDtest.DLineColor.ToArgb)
        objWriter.WriteLine(PIDtest.DLineLength)
        objWriter.WriteLine(PIDtest.DLineVisible)
        objWriter.WriteLine(PIDtest.DLineThickness)
        objWriter.WriteLine(PIDtest.DLineDecimaler)
        SaveFont(PIDtest.DLineFont, objWriter)
        objWriter.WriteLine(PIDtest.plotarea_bgcolor.ToArgb)
        objWriter.WriteLine(PIDtest.gridcolor.ToArgb)

        objWriter.WriteLine(PIDtest.FormBGColor.ToArgb)

        objWriter.WriteLine(PIDtest.StapelPanelBGColor.ToArgb)
        objWriter.WriteLine(PIDtest.StapelColor.ToArgb)
        objWriter.WriteLine(PIDtest.RegInfoPanelBGColor.ToArgb)
        objWriter.WriteLine(PIDtest.DInfoPanelBGColor.ToArgb)

        objWriter.WriteLine(Temp_Color.ToArgb)
        objWriter.WriteLine(Temp_Color.ToArgb)
        objWriter.WriteLine(Temp_Color.ToArgb)
        ' Limits and axis ranges are written as culture-formatted numbers, like the font size.
        objWriter.WriteLine(PIDtest.MaxLimit)
        objWriter.WriteLine(PIDtest.MinLimit)
        objWriter.WriteLine(PIDtest.Ymin)
        objWriter.WriteLine(PIDtest.Ymax)
        objWriter.WriteLine(PIDtest.YminD)
        objWriter.WriteLine(PIDtest.YmaxD)

        objWriter.WriteLine(PIDtest.GridType_x)
        objWriter.WriteLine(PIDtest.GridType_y)
        objWriter.WriteLine(PIDtest.GridOn)
        objWriter.WriteLine(PIDtest.MinorTicksPerMajor_y)
        objWriter.WriteLine(PIDtest.MinorTicksPerMajor_x)
        objWriter.WriteLine(PIDtest.tickspace_y)
        objWriter.WriteLine(PIDtest.tickspace_x)

        objWriter.WriteLine(PIDtest.NumPoints)
        objWriter.WriteLine(PIDtest.ScrollRescaleMargin)
        objWriter.WriteLine(PIDtest.Xmin)
        objWriter.WriteLine(PIDtest.Xmax)

        Dim i As Integer = 1

        ' Writes trend texts 1 to 4, each as ten lines (six values plus four font lines), which
        ' gives 40 lines. Index 0 is never written.
        Do Until i > 4
            objWriter.WriteLine(PIDtest.TrendText.Text(i))
            objWriter.WriteLine(PIDtest.TrendText.TextPos_y(i))
            objWriter.WriteLine(PIDtest.TrendText.TextPos_x(i))
            SaveFont(PIDtest.TrendText.TextFont(i), objWriter)

            objWriter.WriteLine(PIDtest.TrendText.TextColor(i).ToArgb)
            objWriter.WriteLine(PIDtest.TrendText.TextDir(i))
            objWriter.WriteLine(PIDtest.TrendText.Synlig(i))
            i += 1
        Loop
        PIDtest.RegInfoPanelArea.SaveToKonfigfile(objWriter, 0, 0)
        PIDtest.StapelPanelArea.SaveToKonfigfile(objWriter, 0, 0)
        PIDtest.DInfoPanelArea.SaveToKonfigfile(objWriter, 0, 0)
        ' Three Reserv lines keep slots between the panel areas and the curve settings.
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(Reserv)
        Dim iii As Integer = 1

        ' Writes curves 1 to 6 at four lines each, 24 lines in all; a loader must loop over the
        ' same six indices.
        Do Until iii > 6
            objWriter.WriteLine(PIDtest.CurveColor(iii).ToArgb)
            objWriter.WriteLine(PIDtest.CurveThick(iii))
            objWriter.WriteLine(PIDtest.CurveDashStyle(iii))
            objWriter.WriteLine(PIDtest.CurveVisible(iii))
            iii += 1
        Loop

        objWriter.WriteLine(PIDtest.RegBörStart)
        objWriter.WriteLine(PIDtest.RegOutStart)
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(PIDtest.StapelPanelUpdRate)
        objWriter.WriteLine(PIDtest.InfoPanelUpdRate)
        objWriter.WriteLine(PIDtest.DInfoPanelUpdRate)
        objWriter.WriteLine(PIDtest.ReginfoPanelDecimaler)
        objWriter.WriteLine(PIDtest.StapelPanelDecimaler)
        objWriter.WriteLine(PIDtest.DInfoPanelDecimaler)
        objWriter.WriteLine(PIDtest.SinusAmplitude)
        objWriter.WriteLine(PIDtest.SinusWaveLength)
        objWriter.WriteLine(PIDtest.SinusOffset)
        objWriter.WriteLine(PIDtest.BeepSound)
    End Sub
    Public Function DecodeFont(ByRef Mystrings() As String, ByRef Pos As Integer) As Font
        Dim StringTemp As String
        Dim myLabelFont As Font
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim FontName As String
        Dim FontSize As String

        Pos = Pos + 1 'Namn
        StringTemp = Mystrings(Pos)
        FontName = StringTemp
        Pos = Pos + 1 'Size
        StringTemp = Mystrings(Pos)
        ' The size text goes through ConvertToCorrectDecimalSeparator before CSng, which parses it
        ' with the current culture.
        FontSize = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(StringTemp))
        Pos = Pos + 1 'Bold
        StringTemp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        ' Convert.ToBoolean accepts only "True" or "False" (any case, surrounding spaces allowed)
        ' and throws FormatException for other text.
        Bold = Convert.ToBoolean(StringTemp)
        Pos = Pos + 1 'Italic
        StringTemp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Italic = Convert.ToBoolean(StringTemp)
        myLabelFont = BasicMethod.CreateFont(FontName, FontSize, Bold, Italic)
        ' If CreateFont returns Nothing, the font falls back to Arial 14, regular, so callers
        ' always get a font.
        If IsNothing(myLabelFont) Then myLabelFont = BasicMethod.CreateFont("Arial", 14, False, False)
        DecodeFont = myLabelFont
    End Function
    ''' <summary>
    ''' Reads the same four lines as DecodeFont and follows the same Pos convention, but in the
    ''' order Bold, Italic, name, size. It suits only data in that order, not what SaveFont writes.
    ''' </summary>
    Public Function DecodeFontv4(ByRef Mystrings() As String, ByRef Pos As Integer) As Font
        Dim StringTemp As String
        Dim myLabelFont As Font
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim FontName As String
        Dim FontSize As String

        'För version 4 är ordningen annorlunda p g a en bug i gammal byggfunktion
        Pos = Pos + 1 'Bold
        StringTemp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Bold = Convert.ToBoolean(StringTemp)

        Pos = Pos + 1 'Italic
        StringTemp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Italic = Convert.ToBoolean(StringTemp)

        Pos = Pos + 1 'Namn
        StringTemp = Mystrings(Pos)
        FontName = StringTemp

        Pos = Pos + 1 'Size
        StringTemp = Mystrings(Pos)
        FontSize = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(StringTemp))
        myLabelFont = BasicMethod.CreateFont(FontName, FontSize, Bold, Italic)
        If IsNothing(myLabelFont) Then myLabelFont = BasicMethod.CreateFont("Arial", 14, False, False)
        DecodeFontv4 = myLabelFont
    End Function

    ''' <summary>
    ''' Loads the whole file into BasicInfo.Mystrings, one raw line per element starting at index 0,
    ''' with quotes removed by RemoveQuotes. The decode methods then walk that array by position.
    ''' </summary>
    Public Sub ReadConfigStrings_V4(ByVal FilenameAndPath As String)
        Dim OneCommentLine As String
        Dim StringCount As Long

        ' ReDim without Preserve discards the previous contents and gives 100001 empty elements;
        ' slots past the file's last line stay Nothing.
        ReDim BasicInfo.Mystrings(100000)
        Dim MaxIndex As Long = UBound(BasicInfo.Mystrings)

        Dim kodning As String
        If VersionMajor = 4 Then kodning = "System.text.sbcCodePageEncoding"
        If VersionMajor = 5 Then kodning = ""
        Dim LineCount As Integer = 0

        ' Encoding.Default is the system ANSI code page, so bytes are read as single-byte text.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FilenameAndPath, System.Text.Encoding.Default)

            MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            Dim CurrentLine As String
            CurrentLine = ""
            OneCommentLine = ""
            Konfig_OK = False

            StringCount = 1

            While Not MyReader.EndOfData
                Try
                    If StringCount > MaxIndex Then
                        ReDim Preserve BasicInfo.Mystrings(StringCount)
                    End If
                    ' ReadLine returns the whole line regardless of the comma delimiter, so commas
                    ' inside a value stay in the stored string.
                    CurrentLine = BasicMethod.RemoveQuotes(MyReader.ReadLine)
                    BasicInfo.Mystrings(StringCount - 1) = CurrentLine
                    StringCount = StringCount + 1
                    LineCount = LineCount + 1
                Catch ex As FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                    Throw ex
                End Try

            End While
            MyReader.Close()
        End Using

    End Sub

    'Laddar in en konfigfil rad för rad och sparar varje rad i en String-fält.
    Public Sub ReadConfigStrings_V5(ByVal FilenameAndPath As String)
        Dim OneCommentLine As String
        Dim StringCount As Long
        ReDim BasicInfo.Mystrings(100000)
        Dim MaxIndex As Long = UBound(BasicInfo.Mystrings)
        Dim LineCount As Integer = 0

        ' The parser is opened with its constructor's default encoding instead of the ANSI code
        ' page used by ReadConfigStrings_V4; otherwise the line handling is the same.
        Dim Mytemp As New Microsoft.VisualBasic.FileIO.TextFieldParser(FilenameAndPath)

        Using Mytemp
            Mytemp.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            Mytemp.Delimiters = New String() {","}
            Dim CurrentLine As String

            CurrentLine = ""
            OneCommentLine = ""
            Konfig_OK = False
            StringCount = 1

            While Not Mytemp.EndOfData
                Try
                    If StringCount > MaxIndex Then
                        ReDim Preserve BasicInfo.Mystrings(StringCount)
                    End If
                    CurrentLine = BasicMethod.RemoveQuotes(Mytemp.ReadLine)
                    ' Indices run from 0 here as in the V4 reader, so decoders see the first file
                    ' line at Mystrings(0).
                    BasicInfo.Mystrings(StringCount - 1) = CurrentLine
                    StringCount = StringCount + 1
                Catch ex As FileIO.MalformedLineException
                    MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                    Throw ex
                End Try
            End While
            Mytemp.Close()
        End Using

    End Sub

    Public InfoTime As Single = 2
    Public ShowLoadSaveInfo As Boolean = True
    Public ShowLoadSaveInfoWithPath As Boolean = False
    Public AskBeforeSave As Boolean = True

End Class

''' <summary>
''' Holds a snapshot of refresh rates that can be serialized and later applied. The arrays are
''' declared by upper bound and used from index 1, so index 0 is always left at 0.
''' </summary>
<Serializable()> _
Public Class ClassTider
    Public RegulatorRegleringUpdateRate(8) As Single
    Public RegulatorBildUpdateRate(8) As Single
    Public GrafikObjektUpdateRate(14) As Single
    Public LastUpdateRate(10) As Single
    Public BlockListaUpdateRate As Single
    Public AlarmBlinkUpdateRate As Single

    ''' <summary>
    ''' Defaults are 5 for regulator control rates and 1 for every other rate.
    ''' </summary>
    Public Sub New()
        Dim i As Integer

        For i = 1 To 8
            RegulatorRegleringUpdateRate(i) = 5
            RegulatorBildUpdateRate(i) = 1
        Next
        For i = 1 To 14
            GrafikObjektUpdateRate(i) = 1
        Next
        For i = 1 To 10
            LastUpdateRate(i) = 1
        Next
        BlockListaUpdateRate = 1
        AlarmBlinkUpdateRate = 1
    End Sub
    ''' <summary>
    ''' Copies the live rates from Reg, Grafik, LastInfo, BlockLista and LarmHantering into this
    ''' object. Paired with SetNewUpdateRates, it lets rates be captured, edited or stored, and then
    ''' written back.
    ''' </summary>
    Public Sub GetActualUpdateRates()
        Dim i As Integer
        For i = 1 To 8
            RegulatorRegleringUpdateRate(i) = Reg.Regulator(i).UpdateRateRegleringSetpoint
        Next
        For i = 1 To 14
            GrafikObjektUpdateRate(i) = Grafik.UpdateRate(i)
        Next
        For i = 1 To 8
            RegulatorBildUpdateRate(i) = Reg.Regulator(i).UpdateRateBildSetpoint
        Next
        For i = 1 To 10
            LastUpdateRate(i) = LastInfo.Last(i).UpdateRate
        Next

        BlockListaUpdateRate = BlockLista.UpdateRateSetP
        AlarmBlinkUpdateRate = LarmHantering.AlarmBlinkRate
    End Sub
    ''' <summary>
    ''' Reads only from TiderTemp and writes into the live objects; this instance's own arrays are
    ''' not used.
    ''' </summary>
    Public Sub SetNewUpdateRates(ByRef TiderTemp As ClassTider)
        Dim i As Integer
        For i = 1 To 8
            ' CInt rounds halves to even (2.5 becomes 2, 3.5 becomes 4), and only this rate is
            ' converted; the others are assigned unchanged.
            Reg.Regulator(i).UpdateRateRegleringSetpoint = CInt(TiderTemp.RegulatorRegleringUpdateRate(i))
        Next
        For i = 1 To 14
            Grafik.UpdateRate(i) = TiderTemp.GrafikObjektUpdateRate(i)
        Next
        For i = 1 To 8
            Reg.Regulator(i).UpdateRateBildSetpoint = TiderTemp.RegulatorBildUpdateRate(i)
        Next
        For i = 1 To 10
            LastInfo.Last(i).UpdateRate = TiderTemp.LastUpdateRate(i)
        Next
        BlockLista.UpdateRateSetP = TiderTemp.BlockListaUpdateRate
        LarmHantering.AlarmBlinkRate = TiderTemp.AlarmBlinkUpdateRate
    End Sub
End Class
