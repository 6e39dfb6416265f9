Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO

''' <summary>
''' Holds settings shared across the program: version text, the decimal separator choice, data
''' folder paths, picture counters, dash sample images and a running stopwatch. The constructor
''' fills in defaults, and SetProgramType then derives the folder paths, so the paths stay empty
''' until that second call.
''' </summary>
Public Class ClassBasicInfo

    ''' <summary>
    ''' Filled in the constructor from the assembly version; version 5.3 with minor revision 7 gives
    ''' "5.03 r07".
    ''' </summary>
    Public Program_Version As String


#Region "DDummy Variable"

    Public Const DDummy As Boolean = True
    Public DDummyCounter As Integer
    Public Const DDummyMax As Integer = 5


#End Region

    Public WorkArea As Rectangle
    Public WorkAreaCalculated As Boolean

#Region "Comma or Period"
    ''' <summary>
    ''' Taken from the current culture in the constructor; ConvertToCorrectDecimalSeparator rewrites
    ''' user input towards this character.
    ''' </summary>
    Public NumberDecimalSeparator As Char
    ''' <summary>
    ''' True whenever the culture separator is anything other than a period, not only when it is a
    ''' comma.
    ''' </summary>
    Public Comma As Boolean
#End Region

    ''' <summary>
    ''' Initialised to False before the constructor body runs, so the log file name built in the
    ''' constructor always takes the PCReglersimulering branch; SetProgramType reads it again later.
    ''' </summary>
    Public JALVELIN_PC As Boolean = False

    Public Kundstring As String
    Public KundId As String

    ' --- SIMULERING --
    Public PMode As Integer = 0

    ''' <summary>
    ''' Values of PMode as ClassGrafik tests them: 1 runs the simulation, 2 configures the pictures.
    ''' </summary>
    Public Enum ProgramMode
        Execute = 1
        Design = 2
    End Enum

    Public CCKollType As Integer

    ' --- Logfile
    Public LogFileName As String
    Public LogFileList As New List(Of String)
    ''' <summary>
    ''' Matches any single character outside 0 to 9, so replacing its matches with an empty string
    ''' turns "a1-2" into "12".
    ''' </summary>
    Public nonNumericCharacters As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("[^0-9]")

    Public GångTid As Long = 0
    Public AdjustTime As Long

    Public ABOff As Boolean

    ' -- Konfiguration
    Public BorOpen As Boolean
    Public OutOpen As Boolean
    Public LastOpen As Boolean

    Public PID_TestMode As Boolean = False

    Public VBild As Integer

    Public PrevBild As Integer
    Public UppStartsBild As Integer

    Public WorkingDirectory As String

    Public ImageSubDirectory As String
    Public ImageSubDirectoryExists As Boolean

    Public SoundSubDirectory As String
    Public SoundSubDirectoryExists As Boolean

    Public ProgramData As String
    Public CompanyFolder As String
    Public ProgramTypeFolder As String
    Public ProgramDatafolder As String

    ''' <summary>
    ''' Counts of pictures, trends, buttons and binary boxes.
    ''' </summary>
    Public Const AntalBilder As Integer = 20
    Public Const AntalTrender As Integer = 20
    Public Const AntalKnappar As Integer = 20
    Public Const AntalBinärRutor As Integer = 10

    Public Const glistmax As Integer = 50

    Public Konfig_Enabled As Boolean

    ''' <summary>
    ''' The constructor fills only slots 1 to 5, so slot 0 stays Nothing.
    ''' </summary>
    Public DashImage(5) As Image

    ''' <summary>
    ''' An inch is 1440 twips, so 15 twips per pixel corresponds to 96 pixels per inch.
    ''' </summary>
    Public TwipsPerPixelX As Integer = 15
    Public TwipsPerPixelY As Integer = 15

    ''' <summary>
    ''' At 1440 twips per inch these describe a 12 by 9 inch screen, which is 17280 by 12960 twips.
    ''' </summary>
    Public ScreenWidthInTwips As Integer = 1440 * 12
    Public ScreenHeightInTwips As Integer = 1440 * 9

    Public Mystrings() As String

    ''' <summary>
    ''' The constructor replaces this with a stopwatch that is already running, so elapsed time
    ''' counts from construction.
    ''' </summary>
    Public Watch As New Stopwatch

    ''' <summary>
    ''' Sets defaults in a fixed order. It also writes HuvudFormulär.AdjustTimer.Interval, so that
    ''' form's timer must be reachable when this object is created.
    ''' </summary>
    Sub New()
        Me.Program_Version = My.Application.Info.Version.Major.ToString + ".0" + My.Application.Info.Version.Minor.ToString + " r0" + My.Application.Info.Version.MinorRevision.ToString

        Me.WorkAreaCalculated = False
        Me.DDummyCounter = 0

        ' The culture string is stored in a single Char, so only its first character is kept.
        Me.NumberDecimalSeparator = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        If Me.NumberDecimalSeparator = "." Then
            Me.Comma = False
        Else
            Me.Comma = True
        End If


        Me.BorOpen = False
        Me.OutOpen = False
        Me.LastOpen = False

        Me.DashImage(1) = My.Resources.Dash
        Me.DashImage(2) = My.Resources.DashDot
        Me.DashImage(3) = My.Resources.DashDotDot
        Me.DashImage(4) = My.Resources.Dot
        Me.DashImage(5) = My.Resources.Solid

        Me.VBild = 1
        Me.PrevBild = 1
        Me.UppStartsBild = 1
        ' Both subfolder names start and end with a backslash, so appending them to
        ' ProgramDatafolder gives paths such as ...\SimuleringDemo\Bilder\.
        Me.ImageSubDirectory = "\Bilder\"
        Me.SoundSubDirectory = "\Ljud\"

        ' The value is in milliseconds, matching the Timer.Interval it feeds: 10000 gives a
        ' ten-second adjust period.
        Me.AdjustTime = 10000
        HuvudFormulär.AdjustTimer.Interval = CInt(Me.AdjustTime)
        Me.ABOff = True

        ' With JALVELIN_PC False at this point, the name becomes "LoggFilPCReglersimulering.txt";
        ' WriteToLogFile places it in ProgramDatafolder.
        Me.LogFileName = "LoggFil"
        If Me.JALVELIN_PC Then
            Me.LogFileName += "JalvelinPC"
        Else
            Me.LogFileName += "PCReglersimulering"
        End If
        Me.LogFileName += ".txt"

        Me.KundId = "00"

        Me.Watch = Stopwatch.StartNew

    End Sub

    ''' <summary>
    ''' Builds the data folder from the common application data folder plus "\JALVELIN" and a
    ''' program-type folder, then checks the image and sound subfolders and builds the configuration
    ''' path. Anything that reads ProgramDatafolder, such as WriteToLogFile, depends on this having
    ''' run.
    ''' </summary>
    Public Sub SetProgramType()

        Me.CCKollType = 2

        Me.ProgramData = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Me.CompanyFolder = "\JALVELIN"
        If Me.JALVELIN_PC Then
            Me.ProgramTypeFolder = "\Nivematik"
        Else
            Me.ProgramTypeFolder = "\SimuleringDemo"
        End If

        Me.ProgramDatafolder = Me.ProgramData + Me.CompanyFolder + Me.ProgramTypeFolder

        ' The existence checks read and set the shared BasicInfo instance. A missing folder only
        ' shows an error box and leaves the matching Exists flag at its default of False, and
        ' setup carries on.
        If Directory.Exists(BasicInfo.ProgramDatafolder + BasicInfo.ImageSubDirectory) Then
            BasicInfo.ImageSubDirectoryExists = True
        Else
            MessageBox.Show("Bibliotek " + BasicInfo.ProgramDatafolder + BasicInfo.ImageSubDirectory, "Bibliotek saknas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        If Directory.Exists(BasicInfo.ProgramDatafolder + BasicInfo.SoundSubDirectory) Then
            BasicInfo.SoundSubDirectoryExists = True
        Else
            MessageBox.Show("Bibliotek " + BasicInfo.ProgramDatafolder + BasicInfo.SoundSubDirectory, "Bibliotek saknas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' An empty configuration name falls back to Default.kfg, while a name already set is kept;
        ' the full path is rebuilt in both cases.
        If KonfigFileMethods.ConfigFilename = "" Then
            KonfigFileMethods.ConfigFilename = "Default.kfg"
        End If

        KonfigFileMethods.ConfigFilenameAndPath = ProgramDatafolder + "\" + KonfigFileMethods.ConfigFilename

    End Sub


End Class

''' <summary>
''' Helpers for string cleanup, number parsing, fonts, drawing, copying values into the value table,
''' and logging. Several of them read the shared BasicInfo instance and the global form and
''' regulator arrays.
''' </summary>
Public Class ClassBasicMethods

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Only the first character changes; "regulator" becomes "Regulator" and the rest stays as
    ''' given.
    ''' </summary>
    Public Function UppercaseFirstLetter(ByVal val As String) As String
        ' Test for nothing or empty.
        If String.IsNullOrEmpty(val) Then
            Return val
        End If

        ' Convert to character array.
        Dim array() As Char = val.ToCharArray

        ' Uppercase first character.
        array(0) = Char.ToUpper(array(0))

        ' Return new string.
        Return New String(array)
    End Function

    ''' <summary>
    ''' Each one-character piece is trimmed, so every whitespace character is dropped, not only
    ''' repeated ones: "a  b c" becomes "abc".
    ''' </summary>
    Public Function RemoveXtraSpaces(ByVal strVal As String) As String

        Dim intCount As Integer = 1
        Dim result As String = ""
        For intCount = 1 To Len(strVal)
            result = result & Mid(strVal, intCount, 1).Trim
        Next

        Return result

    End Function

    ' Clone given object
    Public Function CloneViaSerialization(ByRef Obj As Object) As Object
        ' Makes a deep copy through BinaryFormatter, so every object in the graph must be marked
        ' Serializable, as ClassBildEgenskaper is.
        Dim RetVal As Object

        Try
            Using memoryStream As New MemoryStream()
                ' Object is serialized to and into memoryStream
                Dim formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                formatter.Serialize(memoryStream, Obj)
                ' Stream position is reset
                memoryStream.Position = 0
                ' Object is deserialized and assigned to RetVal
                RetVal = formatter.Deserialize(memoryStream)
            End Using
        Catch ex As Exception
            ' A failure is shown to the user and then thrown again, so callers still see the
            ' exception.
            MsgBox(ex.ToString())
            ' Throw exception to avoid missing return value warning
            ' or possibly undefined RetVal
            Throw ex
        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Keeps digits and plus or minus signs in their original order and drops everything else, so
    ''' "a-12b" gives "-12". When no digit is found the result is "0" even if signs were present, so
    ''' "+-" and empty input both give "0".
    ''' </summary>
    Public Function GetNumericInt(ByVal Instring As String) As String
        Dim temp As String = ""
        Dim i, antal As Integer
        Dim tempstring As String
        Dim Nbr As Integer

        antal = 0

        Nbr = Len(Instring)

        If Nbr > 0 Then
            For i = 1 To Nbr
                tempstring = Mid(Instring, i, 1)
                ' antal counts digits only; signs are kept in temp but are not counted.
                If IsNumeric(tempstring) Then antal = antal + 1
                If IsNumeric(tempstring) Or (tempstring = "+") Or (tempstring = "-") Then
                    temp = Trim(temp & tempstring)
                End If
            Next
        Else
            temp = ""
        End If

        If antal = 0 Then temp = "0"
        Return Trim(temp)
    End Function

    ''' <summary>
    ''' First fixes the separator with ConvertToCorrectDecimalSeparator, then keeps digits, commas,
    ''' periods and minus signs. On a period system "12,5 kg" becomes "12.5 kg" and then "12.5". The
    ''' result can still be empty or not a number, for example "-" on its own.
    ''' </summary>
    Public Function GetNumericFloat(ByVal Cellstring As String) As String
        'Sparar bara flyttal talen i en sträng

        Dim temp As String
        Dim i, Nbr As Integer
        Dim Ch As String

        temp = ""
        ' -- Ta hänsyn till om decimalkomma används
        Cellstring = BasicMethod.ConvertToCorrectDecimalSeparator(Cellstring)

        Nbr = Len(Cellstring)

        For i = 1 To Nbr
            Ch = Mid(Cellstring, i, 1)
            If IsNumeric(Ch) Or Ch = "," Or Ch = "." Or Ch = "-" Then
                temp = temp + Ch
            End If

        Next
        Return temp
    End Function

    ''' <summary>
    ''' Builds display text from the font name, its size, and Swedish words for bold and italic.
    ''' Str$ puts a leading space before a positive number and always uses a period, so Arial 8.25
    ''' bold italic gives "Arial 8.25 Fet Kursiv".
    ''' </summary>
    Public Function CreateFontInfo(ByVal MyFont As System.Drawing.Font) As String
        Dim Bold, Italic As String

        If MyFont.Bold Then
            Bold = " Fet"
        Else
            Bold = ""
        End If


        If MyFont.Italic Then
            Italic = " Kursiv"
        Else
            Italic = ""
        End If

        Return MyFont.Name & Str$(MyFont.Size) & Bold & Italic

    End Function

    ''' <summary>
    ''' An empty name becomes Arial and a size of 1 or less becomes 8. If the font constructor
    ''' throws, Arial 10 Regular in World units is returned instead, so the result is never Nothing.
    ''' </summary>
    Public Function CreateFont(ByVal FontName As String, ByVal FontSize As Integer, ByVal FontBold As Boolean, ByVal FontItalic As Boolean) As System.Drawing.Font
        Dim MyFontstyle As System.Drawing.FontStyle
        Dim MyFont As Font

        If FontBold Then MyFontstyle = Drawing.FontStyle.Bold Else MyFontstyle = Drawing.FontStyle.Regular
        If FontItalic Then MyFontstyle = MyFontstyle Or Drawing.FontStyle.Italic

        If FontName = "" Then FontName = "Arial"
        If FontSize <= 1 Then FontSize = 8

        Try
            MyFont = New System.Drawing.Font(FontName, FontSize, MyFontstyle)
        Catch ex As Exception
            MyFont = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.World)
        End Try

        Return MyFont
    End Function

    ''' <summary>
    ''' Rewrites the opposite separator to the culture's one and counts the rewrites; more than one
    ''' rewrite turns the whole text into "0". With "." as separator, "1,5" gives "1.5" while
    ''' "1,000,5" gives "0". The result then passes through CheckDecimalSeparators.
    ''' </summary>
    Public Function ConvertToCorrectDecimalSeparator(ByVal Instring As String) As String
        Dim Temp As String = ""
        Dim i, Nbr As Integer
        Dim Ch As String
        Dim Count As Integer

        Count = 0
        Nbr = Len(Instring)

        ' -- Ta hänsyn till om decimalkomma används
        If BasicInfo.NumberDecimalSeparator = "." Then
            For i = 1 To Nbr
                Ch = Mid(Instring, i, 1)
                If Ch = "," Then
                    Ch = "."
                    Count += 1
                End If
                Temp += Ch
            Next
        Else
            For i = 1 To Nbr
                Ch = Mid(Instring, i, 1)
                If Ch = "." Then
                    Ch = ","
                    Count += 1
                End If
                Temp += Ch
            Next
        End If

        If Count > 1 Then Temp = "0"

        'Temp innehåller nu sträng med rätt decimalkomma

        Return CheckDecimalSeparators(Temp)

    End Function

    ''' <summary>
    ''' Collapses runs of the same separator to one. A single Replace on ",,," leaves ",,", so the
    ''' loop repeats until neither doubled pair remains and ",,," ends as ",".
    ''' </summary>
    Public Function CheckDecimalSeparators(ByVal Mystring As String) As String
        Dim Changed As Boolean

        Do
            Changed = False
            If InStr(Mystring, ",,") > 0 Then
                Mystring = Mystring.Replace(",,", ",")
                Changed = True
            End If

            If InStr(Mystring, "..") > 0 Then
                Mystring = Mystring.Replace("..", ".")
                Changed = True
            End If
        Loop While Changed

        Return Mystring

    End Function

    ''' <summary>
    ''' Turns every # into a space, then returns "False" unless the text contains True or False in
    ''' any letter case; otherwise it returns the trimmed text, so "#True#" gives "True". Text such
    ''' as "TrueFalse" passes through unchanged.
    ''' </summary>
    Public Function BrädgårdKoll(ByVal TempText As String) As String
        Dim n As Integer

        For n = 1 To Len(TempText)
            If Mid(TempText, n, 1) = "#" Then Mid(TempText, n, 1) = " "
        Next
        If InStr(TempText, "True", CompareMethod.Text) = 0 And InStr(TempText, "False", CompareMethod.Text) = 0 Then
            TempText = "False"
        End If

        BrädgårdKoll = Trim(TempText)

    End Function

    ''' <summary>
    ''' Drops every double-quote character anywhere in the string, not only at the ends.
    ''' </summary>
    Public Function RemoveQuotes(ByVal TestString As String) As String
        'Bort med ""

        Dim Ch As String
        Dim Result As String = ""
        Dim Length As Integer
        Dim i As Integer

        Length = Len(TestString)

        For i = 1 To Length
            Ch = Mid(TestString, i, 1)
            If Ch <> Chr(34) Then Result += Ch
        Next i

        RemoveQuotes = Result

    End Function

    ''' <summary>
    ''' Removes at most one trailing backslash, so a string ending in two backslashes keeps one. The
    ''' argument is passed ByRef but is left unchanged.
    ''' </summary>
    Public Function RemoveTrailingBackslash(ByRef Instring As String) As String
        If Instring.EndsWith("\") Then
            RemoveTrailingBackslash = Instring.Substring(0, Instring.Length - 1)
        Else
            Return Instring
        End If
    End Function

    ''' <summary>
    ''' For the picture named by BasicInfo.VBild, stores the positions and sizes of visible
    ''' regulator windows (1 to 8), trends, load labels, binary buttons and binary boxes (1 to 10).
    ''' With Remove set, it also clears their placed or created flags and disposes their controls.
    ''' Positions are saved under whichever picture VBild names at the time of the call.
    ''' </summary>
    Public Sub StoreVisibleObjectPositions(ByVal Remove As Boolean)
        Dim I As Integer

        For I = 1 To 8
            If RegForm(I).Visible Then
                Reg.Regulator(I).RegAreaPosAndSize.StoreRegRutaArea(BasicInfo.VBild)
            End If
            ' Unlike the later loops, removal here does not depend on visibility: all eight
            ' regulator forms are disposed and marked unplaced.
            If Remove Then
                Reg.Regulator(I).Placerad = False
                RegForm(I).Dispose()
            End If
        Next

        For I = 1 To ClassBasicInfo.AntalTrender
            If Trend(I).Synlig(BasicInfo.VBild) Then
                Trend(I).TrendAreaPosAndSize.StoreTrendRutaPosAndSize(BasicInfo.VBild)
                If Remove Then
                    Trend(I).Placerad = False
                    TrendChartForm(I).Dispose()
                End If
            End If
        Next

        For I = 1 To 20
            If LastInfo.Last(I).Synlig(BasicInfo.VBild) Then
                LastInfo.Last(I).LastLabelArea.StoreLastrutaPosAndSize(BasicInfo.VBild)
                If Remove Then
                    LastInfo.Last(I).Created = False
                    LastInfo.Last(I).LastLabel.Dispose()
                End If
            End If
        Next


        For I = 1 To ClassBasicInfo.AntalKnappar
            If BinKnapp(I).Använd(BasicInfo.VBild) Then
                ' Button positions are saved through HuvudFormulär.SparaKnappPos rather than
                ' through an area object.
                HuvudFormulär.SparaKnappPos(I)
                If Remove Then
                    BinKnapp(I).Created = False
                    BinButton(I).Dispose()
                End If
            End If
        Next

        For I = 1 To ClassBasicInfo.AntalBinärRutor
            If BinärRutaInfo(I).Synlig(BasicInfo.VBild) Then
                BinärRutaInfo(I).BinrutaArea.StoreBinRutaArea(BasicInfo.VBild)
                If Remove Then
                    ' Binary boxes are only disposed; no created or placed flag is reset for them.
                    BinrutaForm(I).Dispose()
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns a 150 by 150 bitmap with the message drawn in bold Arial 10 starting at (5, 50).
    ''' DrawString at a point does not wrap, so longer text runs off the right edge.
    ''' </summary>
    Public Function CreateErrorBitMap(ByVal InfoText As String) As Bitmap

        Dim bmap As New Bitmap(150, 150)
        Dim objGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmap)
        With objGraphics
            .DrawString(InfoText, _
            New System.Drawing.Font("Arial", 10, FontStyle.Bold), _
            System.Drawing.SystemBrushes.WindowText, New Point(5, 50))

        End With

        Return (bmap)
    End Function

    ''' <summary>
    ''' Fills the fixed slots of value table A: slot 473 gets the block setpoint rate and slots 476
    ''' to 483 the setpoints of regulators 1 to 8, so regulator n lands in A(475 + n). Slot 470 is
    ''' written only when JALVELIN_PC is set, as the setpoint rate times the number of A/D samples
    ''' averaged.
    ''' </summary>
    Public Sub CopyStaticPerformanceValuesToAValues()

        If BasicInfo.JALVELIN_PC Then
            A(470) = BlockLista.UpdateRateSetP * IOCommand.NbrOfADSamplesToAvg
        End If

        A(473) = BlockLista.UpdateRateSetP

        A(476) = Reg.Regulator(1).UpdateRateRegleringSetpoint
        A(477) = Reg.Regulator(2).UpdateRateRegleringSetpoint
        A(478) = Reg.Regulator(3).UpdateRateRegleringSetpoint
        A(479) = Reg.Regulator(4).UpdateRateRegleringSetpoint
        A(480) = Reg.Regulator(5).UpdateRateRegleringSetpoint
        A(481) = Reg.Regulator(6).UpdateRateRegleringSetpoint
        A(482) = Reg.Regulator(7).UpdateRateRegleringSetpoint
        A(483) = Reg.Regulator(8).UpdateRateRegleringSetpoint

    End Sub

    ''' <summary>
    ''' Copies live rates and timer intervals into A. Regulator n puts its actual rate in A(483 + n)
    ''' and its timer interval in A(491 + n), so regulator 3 uses slots 486 and 494. Both values
    ''' become 0 when the regulator's MA_STATUS is False, and a rate of zero or less is stored as 0.
    ''' </summary>
    Public Sub CopyDynamicPerformanceValuesToAValues()

        ' Nothing is copied while the block list's FirstTimeFlag is set, so A keeps its previous
        ' values.
        If BlockLista.FirstTimeFlag = True Then
            Exit Sub
        End If

        If BasicInfo.JALVELIN_PC Then
            ' Only Label1 is checked for a number; slots 471 and 472 keep their old values when it
            ' is not numeric.
            If IsNumeric(BGWorkerForm.Label1.Text) Then
                A(471) = CSng(BGWorkerForm.Label1.Text)
                A(472) = CInt(BGWorkerForm.Label2.Text)
            End If
        End If

        A(474) = BlockLista.UpdateRateActual

        A(475) = HuvudFormulär.BlockTimer.Interval

        If Reg.Regulator(1).MA_STATUS Then
            If Reg.Regulator(1).UpdRateVerklig > 0 Then
                A(484) = Reg.Regulator(1).UpdRateVerklig
            Else
                A(484) = 0
            End If
            A(492) = RegForm(1).RegTimer.Interval
        Else
            A(484) = 0
            A(492) = 0
        End If

        If Reg.Regulator(2).MA_STATUS Then
            If Reg.Regulator(2).UpdRateVerklig > 0 Then
                A(485) = Reg.Regulator(2).UpdRateVerklig
            Else
                A(485) = 0
            End If
            A(493) = RegForm(2).RegTimer.Interval
        Else
            A(485) = 0
            A(493) = 0
        End If

        If Reg.Regulator(3).MA_STATUS Then
            If Reg.Regulator(3).UpdRateVerklig > 0 Then
                A(486) = Reg.Regulator(3).UpdRateVerklig
            Else
                A(486) = 0
            End If
            A(494) = RegForm(3).RegTimer.Interval
        Else
            A(486) = 0
            A(494) = 0
        End If

        If Reg.Regulator(4).MA_STATUS Then
            If Reg.Regulator(4).UpdRateVerklig > 0 Then
                A(487) = Reg.Regulator(4).UpdRateVerklig
            Else
                A(487) = 0
            End If
            A(495) = RegForm(4).RegTimer.Interval
        Else
            A(487) = 0
            A(495) = 0
        End If

        If Reg.Regulator(5).MA_STATUS Then
            If Reg.Regulator(5).UpdRateVerklig > 0 Then
                A(488) = Reg.Regulator(5).UpdRateVerklig
            Else
                A(488) = 0
            End If
            A(496) = RegForm(5).RegTimer.Interval
        Else
            A(488) = 0
            A(496) = 0
        End If

        If Reg.Regulator(6).MA_STATUS Then
            If Reg.Regulator(6).UpdRateVerklig > 0 Then
                A(489) = Reg.Regulator(6).UpdRateVerklig
            Else
                A(489) = 0
            End If
            A(497) = RegForm(6).RegTimer.Interval
        Else
            A(489) = 0
            A(497) = 0
        End If

        If Reg.Regulator(7).MA_STATUS Then
            If Reg.Regulator(7).UpdRateVerklig > 0 Then
                A(490) = Reg.Regulator(7).UpdRateVerklig
            Else
                A(490) = 0
            End If
            A(498) = RegForm(7).RegTimer.Interval
        Else
            A(490) = 0
            A(498) = 0
        End If

        If Reg.Regulator(8).MA_STATUS Then
            If Reg.Regulator(8).UpdRateVerklig > 0 Then
                A(491) = Reg.Regulator(8).UpdRateVerklig
            Else
                A(491) = 0
            End If
            A(499) = RegForm(8).RegTimer.Interval
        Else
            A(491) = 0
            A(499) = 0
        End If

    End Sub

    ''' <summary>
    ''' Draws a horizontal line across the vertical middle of MyImage, on the image itself, from x =
    ''' 1 to width - 1. For a 40 by 10 image the line runs from (1, 5) to (39, 5); an odd height
    ''' gives a half-pixel Y, such as 5.5 for a height of 11.
    ''' </summary>
    Public Sub DrawCenteredDottedLine(ByRef MyImage As Image, ByVal MyDashStyle As Drawing2D.DashStyle, _
ByVal MyColor As Color, ByVal Thickness As Integer)
        ' Subrutin som tecknar en linje mitt i bilden med vald DashStyle.
        Dim MyGraph As Graphics = Graphics.FromImage(MyImage)
        Dim MyPen As Pen
        Dim P1 As PointF = PointF.Empty
        Dim P2 As PointF = PointF.Empty

        P1.X = 1
        P1.Y = MyImage.Height / 2
        P2.X = CInt(MyImage.Width - 1)
        P2.Y = MyImage.Height / 2

        MyPen = New Pen(MyColor, Thickness)
        MyPen.DashStyle = MyDashStyle

        MyGraph.DrawLine(MyPen, P1, P2)

    End Sub

    ''' <summary>
    ''' Scans pictures 1 to 20, matching AntalBilder, and returns True if the trend is visible on
    ''' any of them; the loop does not stop at the first hit.
    ''' </summary>
    Public Function GetTrendIsUsedSomewhere(ByVal TrendNr As Integer) As Boolean
        Dim I As Integer
        Dim TempUsed As Boolean = False

        For I = 1 To ClassBasicInfo.AntalBilder
            If Trend(TrendNr).Synlig(I) Then
                TempUsed = True
            End If
        Next

        Return TempUsed
    End Function

    ''' <summary>
    ''' Appends one line to the log file in ProgramDatafolder, so it depends on SetProgramType. A
    ''' missing file is created first and gets a creation header line; one that can't be created is
    ''' only reported, and nothing is written. The text is padded with
    ''' spaces to PadLength before the timestamp, so "Start" with 10 gives "Start" plus five spaces
    ''' and then the time; longer text is not cut.
    ''' </summary>
    Public Sub WriteToLogFile(ByVal MyText As String, ByVal PadLength As Integer)

        Dim FileStream As FileStream
        Dim NewFile As Boolean
        Dim FilePath As String
        Dim LogWriter As StreamWriter

        FilePath = Path.Combine(BasicInfo.ProgramDatafolder, BasicInfo.LogFileName)
        NewFile = False
        FileStream = Nothing
        If Not File.Exists(FilePath) Then
            ' open a stream and write a first line of text
            ' this will create a new file
            Try
                FileStream = File.Create(FilePath)
                FileStream.Close()
                NewFile = True
            Catch ex As Exception
                MsgBox("Kan inte skapa logfil !")
                Exit Sub
            End Try
        End If

        ' The writer opens in append mode, so earlier entries are kept.
        LogWriter = New StreamWriter(FilePath, True)

        Try
            If NewFile Then
                LogWriter.WriteLine("Loggfil skapad: " + System.DateTime.Now)
            End If

            LogWriter.WriteLine(MyText.PadRight(PadLength) + System.DateTime.Now.ToString)

        Catch ex As Exception
            MsgBox("Kan inte skriva till logfilen !")
        End Try

        LogWriter.Close()

    End Sub

End Class

''' <summary>
''' Display settings for one picture: heading, background colour or image, update timing and scroll
''' offsets. The Serializable attribute lets CloneViaSerialization copy it.
''' </summary>
<Serializable()> _
Public Class ClassBildEgenskaper

    Public ÖverskriftText As String
    Public BGColor As Color
    Public BGBild As String
    Public BGBildUsed As Boolean

    Public UpdTid As Single
    Public UpdateRate As Integer

    Public Offset_X As Integer
    Public Offset_Y As Integer

    ''' <summary>
    ''' Defaults are a light blue background, no background image, an update rate of 5, an update
    ''' time of 0.2 and zero offsets.
    ''' </summary>
    Sub New(ByVal I As Integer)
        Me.ÖverskriftText = "Bild " + CStr(I)
        Me.BGColor = Color.LightBlue
        Me.BGBild = ""
        Me.UpdateRate = 5
        Me.UpdTid = 0.2
        Me.UpdateRate = 5
        Me.Offset_X = 0
        Me.Offset_Y = 0
    End Sub

End Class
