Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class ClassSaveGetMethods


    '*****************************************************************************************************************+
    '***Sub DecodeGrafikObjektSound
    '    Sound-objekt styrs av filterfunktion, ger ett "ljud" per tidsenhet när filtret går "ovanifrån"  
    '
    '
    '*********************************************************************************************************************+

    Private Sub DecodeGrafikObjektSound(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        'Detta är ett ClassRegulSound objekt

        Dim MyString As String
        Dim MyObject As New ClassRegulSound
        Dim ObjektNr As Integer

        ' The values read below are stored on Grafiklista(BildNr)(ItemNr), so the caller's ItemNr
        ' selects which list entry receives them.
        RegModul.Grafik.AddSoundObjectToList(New ClassRegulSound, BildNr)

        ' Every read increments Pos before indexing, so on entry Pos points at the last line
        ' already consumed and on exit at this object's last line.
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SoundPathAndFileName = Trim(MyString)
        ' A name that contains a backslash is kept as a full path and marked with
        ' SoundDifferentPath; otherwise it is looked up in the program's sound folder.
        If (InStr(RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SoundPathAndFileName, "\") > 0) Then
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SoundDifferentPath = True
        Else
            ' For example "alarm.wav" becomes ProgramDatafolder & SoundFolder & "alarm.wav".
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SoundPathAndFileName = RegModul.BasicInfo.ProgramDatafolder & RegModul.Grafik.SoundFolder & Trim(MyString)
        End If
        ' This line is part of the record layout, and Pos must move past it even though no field
        ' is set from it, or every later value would be shifted by one.
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)

        'Read Sound object properties from the file
        Pos = Pos + 1
        ' Boolean fields pass through BrädgårdKoll before Convert.ToBoolean, which accepts only
        ' "True" or "False" in any letter case and throws FormatException on other text.
        MyString = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).used = Convert.ToBoolean(MyString)

        ' Files in the older format have no own-timer lines, so those two entries are read only
        ' when GammalGrafikOwnTimer is False; otherwise OwntimerUsed and UpdateRate keep the
        ' values they already had.
        If RegModul.GammalGrafikOwnTimer = False Then
            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(MyString)
            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        End If

        ' Start and stop indexes are parsed with CInt, which also accepts and rounds decimal text.
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BstartIndex = CInt(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BStopIndex = CInt(MyString)
        Pos = Pos + 1
        MyString = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).repeat = Convert.ToBoolean(MyString)
        Pos = Pos + 1
        MyString = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Autostart = Convert.ToBoolean(MyString)
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        ' Decimal values go through ConvertToCorrectDecimalSeparator before CSng, because CSng
        ' parses with the current culture's decimal separator.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SoundPlayTime = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).TimerInterval = CInt(MyString)
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).FixedVolume = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ResetStart = Convert.ToBoolean(MyString)
        Pos = Pos + 1
        MyString = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ResetStop = Convert.ToBoolean(MyString)
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).AindexVolume = CInt(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BytbildStop = Convert.ToBoolean(MyString)
        Pos = Pos + 1
        ' The comment is taken raw, without trimming, so leading and trailing spaces in the file
        ' are kept.
        MyString = Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).comment = MyString
        ' One further line is consumed so that Pos ends on the last line of the sound record and
        ' the next decoder starts at the right place.
        Pos = Pos + 1
        MyString = Mystrings(Pos)
    End Sub

    '*****************************************************************************************************************+
    '***Sub DecodeTrendTexter
    '     avläser inställningar för en Trend kurvas texter
    '
    '*********************************************************************************************************************+
    Private Sub DecodeConfigstringsTrendTexter(ByRef Trend As ClassTrender, ByRef Pos As Integer)

        Dim MyString As String
        Dim i As Integer

        ' Four texts, numbered 1 to 4, are read in sequence; each uses text, y, x, the font lines,
        ' colour, direction and visibility, so a missing line shifts every later text.
        With Trend
            For i = 1 To 4
                Pos = Pos + 1
                MyString = RegModul.BasicInfo.Mystrings(Pos)
                .TrendText.Text(i) = MyString
                Pos = Pos + 1
                MyString = RegModul.BasicInfo.Mystrings(Pos)
                .TrendText.TextPos_y(i) = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
                Pos = Pos + 1
                MyString = RegModul.BasicInfo.Mystrings(Pos)
                .TrendText.TextPos_x(i) = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

                'Selected text font
                .TrendText.TextFont(i) = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)

                ' DecodeFont is given Pos, and this read increments Pos again, so it continues
                ' from where the font lines end.
                Pos = Pos + 1
                MyString = RegModul.BasicInfo.Mystrings(Pos)
                ' The colour is stored as a signed ARGB integer, the same form the save methods
                ' write with ToArgb.
                .TrendText.TextColor(i) = Color.FromArgb(CInt(MyString))
                Pos = Pos + 1
                MyString = RegModul.BasicInfo.Mystrings(Pos)
                .TrendText.TextDir(i) = CInt(MyString)
                Pos = Pos + 1
                MyString = RegModul.BasicInfo.Mystrings(Pos)
                ' Visibility is converted without BrädgårdKoll, so only the literal "True" or
                ' "False" in any case parses.
                .TrendText.Synlig(i) = Convert.ToBoolean(MyString)
            Next
        End With
    End Sub

    Public Sub ShowKonfigValidationMessage()
        Dim MyInfo As String

        ' The message is built before the check but shown only when Konfig_OK is False.
        MyInfo = "Konfigureringsfilen " & RegModul.KonfigFileMethods.ConfigFilename & " gick inte att läsa korrekt."

        If Konfig_OK = False Then
            MsgBox(MyInfo, vbOKOnly, "Problem med konfigureringsfil !")
            ' vbLf & vbCr puts the second part on its own line in the button caption; dashes
            ' replace the file name when the file could not be read.
            HMeny.GetConfigButton.Text = "Hämta Konfigureringsfil" & vbLf & vbCr & "---------"
        Else
            HMeny.GetConfigButton.Text = "Hämta Konfigureringsfil" & vbLf & vbCr & RegModul.KonfigFileMethods.ConfigFilename
        End If
    End Sub

    ''' <summary>
    ''' Type True reports a loaded file and False a saved one; the same dialog is used for both with
    ''' a different caption.
    ''' </summary>
    Public Sub ShowKonfigFileLoadedOrSaved(ByVal Type As Boolean)
        Dim MyInfo As String
        Dim MyText As String

        ' Nothing is shown for a file that failed to load, so the failure path stays with
        ' ShowKonfigValidationMessage, nor when the settings turned the message off.
        If Konfig_OK = False Or ShowLoadSaveInfo = False Then
            Exit Sub
        End If

        If Type = True Then 'get konfigfil
            If RegModul.KonfigFileMethods.ShowLoadSaveInfoWithPath = True Then
                MyInfo = "Konfigureringsfilen " & RegModul.KonfigFileMethods.ConfigFilenameAndPath & " hämtad."
            Else
                ' Path.GetFileName drops the folders, e.g. "C:\Data\anl.kfg" gives "anl.kfg".
                MyInfo = "Konfigureringsfilen " & System.IO.Path.GetFileName(RegModul.KonfigFileMethods.ConfigFilenameAndPath) & " hämtad."
            End If
            MyText = "Hämta Konfigureringsfil"
        Else
            If RegModul.KonfigFileMethods.ShowLoadSaveInfoWithPath = True Then
                MyInfo = "Konfigureringsfilen " & RegModul.KonfigFileMethods.ConfigFilenameAndPath & " sparad."
            Else
                MyInfo = "Konfigureringsfilen " & System.IO.Path.GetFileName(RegModul.KonfigFileMethods.ConfigFilenameAndPath) & " sparad."
            End If
            MyText = "Spara Konfigureringsfil"
        End If
        Dim MyForm As New ValidationFormulär
        MyForm.MessageLabel.Text = MyInfo
        MyForm.Text = MyText
        If RegModul.KonfigFileMethods.InfoTime > 0 Then
            ' InfoTime is in seconds and Interval in milliseconds: InfoTime 1.5 gives Interval
            ' 1500.
            MyForm.ValidationMessageTimer.Interval = CInt(RegModul.KonfigFileMethods.InfoTime * 1000)
            MyForm.ValidationMessageTimer.Enabled = True
        Else
            MyForm.ValidationMessageTimer.Enabled = False
        End If
        ' ShowDialog blocks the caller until the dialog closes.
        MyForm.ShowDialog()
        MyForm.Dispose()
    End Sub

    '*******************************************************************************************************************

    'Funktionen tittar på texten i konfigureringsfilen om den angivna 
    '
    '
    '*******************************************************************************************************************
    Public Function InfilCheck(ByVal InFilTyp As String, ByVal FileNameAndPath As String) As Boolean
        Dim InfilVersionOK As Boolean
        Dim TmpString As String
        Dim tmp As Integer

        ' Quotes around the header are removed first, so a quoted and an unquoted header compare
        ' the same.
        TmpString = RegModul.BasicMethod.RemoveQuotes(InFilTyp)

        InfilVersionOK = True

        ' The header must equal one of these eight texts exactly, including letter case; any other
        ' text shows a message and marks the file invalid.
        If (TmpString <> "REGUL4.00_KONFIGFIL") And _
            (TmpString <> "REGUL4.01_KONFIGFIL") And _
            (TmpString <> "REGUL4.02_KONFIGFIL") And _
            (TmpString <> "REGUL4.03_KONFIGFIL") And _
            (TmpString <> "REGUL4.04_KONFIGFIL") And _
            (TmpString <> "REGUL4.05_KONFIGFIL") And _
            (TmpString <> "REGUL5.00_KONFIGFIL") And _
            (TmpString <> "REGUL5.01_KONFIGFIL") Then

            tmp = MsgBox("Filen " & FileNameAndPath & " är inte en konfigureringsfil för REGUL " & RegModul.BasicInfo.Program_Version, vbSystemModal)
            InfilVersionOK = False
        End If

        ' The version comparison runs even after a header mismatch, so a wrong file can show more
        ' than one message; the result is True only if both checks pass.
        If ConfigFileVersionCheck(TmpString, FileNameAndPath) = False Then
            InfilVersionOK = False
        End If

        InfilCheck = InfilVersionOK
    End Function

    Public Sub GetConfigFileVersion(ByVal FilenameAndPath As String)
        Dim Counter As Integer

        Counter = 0

        ' The file is opened only when the path is not empty and contains ".kfg" in any letter
        ' case anywhere in it; otherwise the method returns without touching Konfig_OK or
        ' InVersion.
        If ((FilenameAndPath > "") And (InStr(LCase(FilenameAndPath), ".kfg") > 0)) Then
            ' Create an instance of TextFieldParser to read from a file.
            Using MyReader As New FileIO.TextFieldParser(FilenameAndPath)

                With MyReader
                    ' The comma delimiter settings do not affect ReadLine, which returns the whole
                    ' first line unsplit.
                    .TextFieldType = FileIO.FieldType.Delimited
                    .Delimiters = New String() {","}

                    Dim MyString As String = ""
                    Dim MySaveString As String = ""

                    ' Konfig_OK is cleared before the header is checked, so a rejected file leaves
                    ' it False.
                    Konfig_OK = False

                    Try
                        ' Counter is 0 on every call, so only the first line, the header, is read.
                        If Counter = 0 Then
                            MyString = RegModul.BasicMethod.RemoveQuotes(MyReader.ReadLine)
                            InVersion = MyString
                            If RegModul.KonfigFileMethods.InfilCheck(InVersion, FilenameAndPath) = True Then
                                Counter = Counter + 1
                            Else
                                ' A rejected header asks the application to exit; Application.Exit
                                ' returns to this code, so the reader is still closed below.
                                Application.Exit()
                            End If
                        End If
                    Catch ex As FileIO.MalformedLineException
                        ' The message is shown, then the exception is passed on to the caller.
                        MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                        Throw ex
                    End Try
                    MyReader.Close()

                End With
            End Using
        Else
            Exit Sub
        End If

    End Sub

    '*******************************************************************************************************************

    'Funktionen tittar på texten i konfigureringsfilen och avgör om den är giltig eller inte
    '
    '
    '*******************************************************************************************************************

    Public Function ConfigFileVersionCheck(ByVal InfilVersion As String, ByVal FileNameAndPath As String) As Boolean

        Dim MyAnswer As Integer
        Dim MyText As String
        Dim VersionOK As Boolean

        VersionOK = True

        ' Characters 6 to 9 of the header hold the version: "REGUL5.01_KONFIGFIL" gives "5.01".
        VersionIn = Mid(InfilVersion, 6, 4)

        ' A header shorter than six characters gives an empty VersionIn, and VersionMajor then
        ' keeps its earlier value.
        If Len(VersionIn) > 0 Then
            VersionMajor = Left(VersionIn, 1)
        End If

        ' The program's version is built as Major, ".0" and Minor, so assembly version 5.1 gives
        ' "5.01"; the comparison is between texts, so "5.01" > "4.05" reports an older file, and
        ' an empty VersionIn also counts as older.
        If CStr(My.Application.Info.Version.Major) + ".0" + CStr(My.Application.Info.Version.Minor) > VersionIn Then
            MyText = "Den inlästa konfigureringsfilen " & System.IO.Path.GetFileName(FileNameAndPath) & " kommer från en äldre version av detta program. Om du sparar kommer det att bli med den nya versionen"
            MsgBox(MyText, vbOKOnly, "Inläsning av äldre konfigureringsfil")
        End If

        ' A file saved by a newer program is rejected: Konfig_hamtad is cleared and the function
        ' returns False.
        If RegModul.BasicInfo.Program_Version < VersionIn Then
            MyText = "Konfigureringsfilen " & System.IO.Path.GetFileName(FileNameAndPath) & " är sparad med en nyare version av detta program. Den kan inte användas"
            MyAnswer = MsgBox(MyText)
            Konfig_hamtad = False
            VersionOK = False
        End If

        ConfigFileVersionCheck = VersionOK
    End Function

    '*****************************************************************************************************************+
    '***Function CreateVersionText
    '     En sträng med programnamn och versionsuppgifter byggs och skickas tillbaka används för att spara
    '     versionsinformation i konfigureringsfilen
    '
    '*********************************************************************************************************************+
    Public Function CreateVersionText() As String
        ' Str puts a leading space before positive numbers, hence the Trim; assembly version 5.1
        ' gives "REGUL5.01_KONFIGFIL", whose characters 6 to 9 yield the same "5.01" that
        ' ConfigFileVersionCheck builds for this program.
        InVersion = "REGUL" & Trim(Str(My.Application.Info.Version.Major)) & ".0" & Trim(Str(My.Application.Info.Version.Minor)) & "_KONFIGFIL"
        CreateVersionText = InVersion
    End Function


    '*****************************************************************************************************************+
    '***Sub ConfigSaveNumberOfGraphicObjects
    '     Sparar ned antal grafik objekt en viss bild
    '
    '*********************************************************************************************************************+

    Public Sub SaveGrafikNumberOfObjects(ByVal AntalObjekt As Integer, ByVal objWriter As System.IO.StreamWriter)
        ' The object count is written as a single line.
        With objWriter
            .WriteLine(AntalObjekt)
        End With
    End Sub

    '*****************************************************************************************************************+
    '***Sub SaveGrafikObjektVärdesvisning
    '     Sparar ned grafik objekt ett värede
    '
    '*********************************************************************************************************************+
    Public Sub SaveGrafikObjektVärdesvisning(ByRef MyObject As ClassGrafikVärde, ByVal objWriter As System.IO.StreamWriter)

        ' Each save method writes a type tag line followed by one value per line in a fixed order,
        ' which the reading side must follow exactly.
        With objWriter
            .WriteLine("värdesvisning")
            .WriteLine(MyObject.SigTyp)
            .WriteLine(MyObject.SigNummer)

            .WriteLine(MyObject.DecAntal)
            .WriteLine(MyObject.PreText)
            .WriteLine(MyObject.EndText)
            .WriteLine(MyObject.ToolTipText)

            ' SaveFont writes the font lines in the middle of the record, so the position lines
            ' come after them.
            SaveFont(MyObject.TextFont, objWriter)

            ' The relative position is recalculated from the object's current placement before
            ' XPosP and YPosP are written, so the stored values follow the latest layout.
            MyObject.ConvertPositionToRel()

            .WriteLine(MyObject.XPosP)
            .WriteLine(MyObject.YPosP)
            
            ' Colours are written as signed ARGB integers, which Color.FromArgb turns back into
            ' the same colour.
            .WriteLine(MyObject.TextColor.ToArgb)
            ' The off and on texts are written only for SigTyp 5, so this record is two lines
            ' longer for that signal type and the reader must apply the same test.
            If MyObject.SigTyp = 5 Then
                .WriteLine(MyObject.TextOff)
                .WriteLine(MyObject.TextOn)
            End If
            .WriteLine(MyObject.Comment)

            ' Single values such as UpdateRate are formatted by WriteLine with the current
            ' culture, so the decimal separator depends on the machine's settings.
            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)

            .WriteLine(Reserv)

        End With
    End Sub

    '*****************************************************************************************************************+
    '***Sub SaveGrafikObjektStapel
    '     Sparar ned grafik objekt en stapel
    '
    '*********************************************************************************************************************+
    Public Sub SaveGrafikObjektStapel(ByRef MyObject As ClassGrafikStapel, ByVal objWriter As System.IO.StreamWriter)


        With objWriter
            .WriteLine("stapel")
            .WriteLine(MyObject.SigTyp)
            .WriteLine(MyObject.SigNummer)
            .WriteLine(MyObject.Riktning)
            ' Position and size are converted to relative values before the four lines that hold
            ' them.
            MyObject.ConvertPositionAndSizeToRel()
            .WriteLine(MyObject.XposP)
            .WriteLine(MyObject.YposP)
            .WriteLine(MyObject.BreddP)
            .WriteLine(MyObject.LängdP)
            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)

            ' The normal and alternative bar colours are written in this order, each as an ARGB
            ' integer.
            .WriteLine(MyObject.StapelColor.ToArgb)
            .WriteLine(MyObject.AlternativStapelColor.ToArgb)

            .WriteLine(MyObject.BIndex)
            .WriteLine(MyObject.Border)
            .WriteLine(MyObject.comment)
            .WriteLine(Reserv)
        End With
    End Sub

    '*****************************************************************************************************************+
    '***Sub SaveGrafikObjektSpray
    '     Sparar ned grafik objekt en spray och droppe
    '
    '*********************************************************************************************************************+
    Public Sub SaveGrafikObjektSpray(ByRef MyObject As ClassGrafikSpray, ByVal objWriter As System.IO.StreamWriter)


        With objWriter
            .WriteLine("spray")
            .WriteLine(MyObject.SigTyp)
            .WriteLine(MyObject.SigNummer)

            .WriteLine(MyObject.DropType)
            .WriteLine(MyObject.DroppBredd)
            .WriteLine(MyObject.DroppHöjd)
            .WriteLine(MyObject.Intensitet)

            ' The spray area is converted first, so the position, widths, height and maximum level
            ' below are the relative values.
            MyObject.ConvertSprayAreaToRel()
            .WriteLine(MyObject.XPosP)
            .WriteLine(MyObject.YPosP)
            .WriteLine(MyObject.TopWidthRel)
            .WriteLine(MyObject.BottomWidthP)
            .WriteLine(MyObject.HeightP)
            .WriteLine(MyObject.MaxLevelRel)

            .WriteLine(MyObject.SprayColor.ToArgb)
            .WriteLine(MyObject.AIndex)
            .WriteLine(MyObject.Comment)
            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)
            .WriteLine(Reserv)
        End With
    End Sub

    '*****************************************************************************************************************+
    '***Sub SaveGrafikObjektLinje
    '     Sparar ned grafik objekt en linje
    '
    '*********************************************************************************************************************+
    Public Sub SaveGrafikObjektLinje(ByRef MyObject As ClassGrafikLinje, ByVal objWriter As System.IO.StreamWriter)


        With objWriter
            .WriteLine("linje")
            .WriteLine(MyObject.SigTyp)
            .WriteLine(MyObject.SigNummer)
            .WriteLine(MyObject.Riktning)

            ' As for the bar, the relative position and size are recalculated just before they are
            ' written.
            MyObject.ConvertPositionAndSizeToRel()
            .WriteLine(MyObject.XPosP)
            .WriteLine(MyObject.YPosP)
            .WriteLine(MyObject.BreddP)
            .WriteLine(MyObject.LängdP)
            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)

            .WriteLine(MyObject.linjeColor.ToArgb)
            .WriteLine(MyObject.AlternativlinjeColor.ToArgb)

            .WriteLine(MyObject.BIndex)
            ' The line thickness takes the place that the bar record uses for the border.
            .WriteLine(MyObject.Tjocklek)
            .WriteLine(MyObject.comment)
            .WriteLine(Reserv)
        End With
    End Sub

    '*****************************************************************************************************************+
    '***Sub SaveGrafikObjektRotameter
    '     Sparar ned grafik objekt en rotameter
    '
    '*********************************************************************************************************************+
    Public Sub SaveGrafikObjektRotameter(ByRef MyObject As ClassGrafikRotameter, ByVal objWriter As System.IO.StreamWriter)

        With objWriter
            .WriteLine("rotameter")
            .WriteLine(MyObject.SigTyp)
            .WriteLine(MyObject.SigNummer)
            .WriteLine(MyObject.Riktning)
            .WriteLine(MyObject.BGUsed)
            .WriteLine(MyObject.BGPictureFileName)

            '  Bakgrunds-bild
            '-----------------
            MyObject.ConvertPanelAreaToRel()
            ' Both the panel area and the rotameter body area are recalculated before any position
            ' line is written.
            MyObject.ConvertRotAreaToRel()

            'Rotamterns position och yttre storlek
            .WriteLine(MyObject.XPosP)
            .WriteLine(MyObject.YPosP)
            .WriteLine(MyObject.PanelBreddP)
            .WriteLine(MyObject.PanelHöjdP)

            ' Den orange rotamterkroppens position och storlek som en del
            ' av den aktuella "Rotamterns" storlek
            .WriteLine(MyObject.RotBreddF)
            ' The body's width, length and top are written after the panel size, each as a part of
            ' the rotameter's own size.
            .WriteLine(MyObject.RotLängdF)
            .WriteLine(MyObject.RotTopF)

            .WriteLine(MyObject.RotameterColor.ToArgb)

            .WriteLine(MyObject.Comment)
            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)
            .WriteLine(Reserv)
        End With
    End Sub

    '*****************************************************************************************************************+
    '***Sub SaveGrafikObjektBinRuta
    '     Sparar ned grafik objekt en binär lampa
    '
    '*********************************************************************************************************************+
    Public Sub SaveGrafikObjektBinRuta(ByRef MyObject As ClassGrafikBinRuta, ByVal objWriter As System.IO.StreamWriter)

        With objWriter
            .WriteLine("binruta")
            ' This record has no signal type line, and the signal number comes after the colours
            ' rather than right after the tag.
            .WriteLine(MyObject.XposP)
            .WriteLine(MyObject.YposP)
            .WriteLine(MyObject.BreddP)
            .WriteLine(MyObject.LängdP)
            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)

            .WriteLine(MyObject.BinRutaOffColor.ToArgb)
            .WriteLine(MyObject.BinRutaOnColor.ToArgb)

            ' SigNummer is written near the end of this record, after the off and on colours.
            .WriteLine(MyObject.SigNummer)
            .WriteLine(MyObject.Border)
            .WriteLine(MyObject.comment)
            .WriteLine(Reserv)
        End With
    End Sub

    '*****************************************************************************************************************+
    '***Sub SaveGrafikObjektManometer
    '     Sparar ned grafik objekt ett manometer
    '
    '*********************************************************************************************************************+
    Public Sub SaveGrafikObjektManometer(ByRef MyObject As ClassGrafikManometer, ByVal objWriter As System.IO.StreamWriter)

        ' The position and size are written as they are stored, with no conversion call before
        ' them.
        With objWriter
            .WriteLine("manometer")
            .WriteLine(MyObject.SigTyp)
            .WriteLine(MyObject.SigNummer)
            .WriteLine(MyObject.XposP)
            .WriteLine(MyObject.YposP)
            .WriteLine(MyObject.BreddP)
            .WriteLine(MyObject.LängdP)
            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)

            .WriteLine(MyObject.ManometerNeedleColor.ToArgb)
            .WriteLine(MyObject.ManometerScaleColor.ToArgb)
            .WriteLine(MyObject.ManometerBackColor.ToArgb)
            .WriteLine(MyObject.UnitColor.ToArgb)

            ' The arc radius, start angle, extent, scale end values and direction follow in this
            ' order, before the border line.
            .WriteLine(MyObject.arcradius)
            .WriteLine(MyObject.startarcangle)
            .WriteLine(MyObject.arcextent)
            .WriteLine(MyObject.startarcscale)
            .WriteLine(MyObject.endarcscale)
            .WriteLine(MyObject.arcdirection)
            .WriteLine(MyObject.Border)

            ' Two fonts follow: the unit font first and then the scale font.
            SaveFont(MyObject.UnitFont, objWriter)
            SaveFont(MyObject.SkalFont, objWriter)

            .WriteLine(MyObject.TickSpace)
            .WriteLine(MyObject.MinorTicksPerMajor)
            .WriteLine(MyObject.MinorTickLength)
            .WriteLine(MyObject.MajorTickLength)
            .WriteLine(MyObject.LineWidth)
            .WriteLine(MyObject.NeedleLength)
            .WriteLine(MyObject.NeedleBaseWidth)
            .WriteLine(MyObject.needleOverhang)
            .WriteLine(MyObject.NeedleEdgeWidth)
            .WriteLine(MyObject.NeedleEdgeColor.ToArgb)

            ' The three unit texts are written by index 1 to 3.
            .WriteLine(MyObject.UnitText(1))
            .WriteLine(MyObject.UnitText(2))
            .WriteLine(MyObject.UnitText(3))
            .WriteLine(MyObject.BGInvisible)
            .WriteLine(MyObject.UnitYOffset)
            .WriteLine(MyObject.Comment)
            ' Three placeholder lines end the gauge record, instead of the single line the other
            ' objects use.
            .WriteLine(Reserv)
            .WriteLine(Reserv)
            .WriteLine(Reserv)
        End With
    End Sub

    '*****************************************************************************************************************
    '***Sub SaveGrafikObjektFärgRuta
    '     Sparar ned grafik objekt en färgruta
    '
    '*********************************************************************************************************************
    Public Sub SaveGrafikObjektFärgRuta(ByRef MyObject As ClassGrafikFärgRuta, ByVal objWriter As System.IO.StreamWriter)
        Dim Counter As Integer

        With objWriter
            .WriteLine("färgruta")
            .WriteLine(MyObject.SigTyp)
            .WriteLine(MyObject.SigNummer)

            .WriteLine(MyObject.XposP)
            .WriteLine(MyObject.YposP)
            .WriteLine(MyObject.BreddP)
            .WriteLine(MyObject.LängdP)

            .WriteLine(MyObject.Border)

            .WriteLine(MyObject.OwnTimerUsed)
            .WriteLine(MyObject.UpdateRate)

            ' The colour count comes before the colours, so a reader knows how many pairs follow.
            .WriteLine(MyObject.NumberOfColors)


            ' One colour line and one time line per entry, starting at index 1: NumberOfColors 2
            ' writes four lines, and 0 writes none.
            For Counter = 1 To MyObject.NumberOfColors
                .WriteLine(MyObject.ColorArray(Counter).ToArgb)
                .WriteLine(MyObject.TimeArray(Counter))
            Next

            ' The comment and placeholder lines follow the last colour pair.
            .WriteLine(MyObject.comment)
            .WriteLine(Reserv)
        End With
    End Sub

End Class
