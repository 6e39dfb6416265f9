Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Reads the controller test section row by row from RegModul.BasicInfo.Mystrings. Pos points
    ''' at the last row already consumed, and every read first increments it. On return, Pos marks
    ''' the last row of this section, so the caller can start the next section from there.
    ''' currentrow is left holding the text of that last row.
    ''' </summary>
    Public Sub DecodeConfigStrings_PIDtest(ByRef Pos As Integer, ByRef currentrow As String)
        Dim e As Integer
        ' Three colour rows come first. In version 4 each is read with Val, which takes only the
        ' leading number, so "255abc" gives 255 and "abc" gives 0. FromWin32 then treats the value
        ' as 0x00BBGGRR, so 255 is pure red. Other versions still step Pos past these rows.
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
        End If
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
        End If
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
        End If
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        ' The ramp start and end rows are present in every version. They are converted through
        ' ConvertToCorrectDecimalSeparator before CSng.
        RegModul.PIDtest.Ramp_start = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)        'ramp end
        RegModul.PIDtest.Ramp_slut = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
        ' The version 5 layout continues in a fixed order: trend area, plot area and font, then
        ' colours, D-line settings, panel colours, limits, grid and tick settings, then X scale.
        ' Inserting or removing a read shifts every later field onto the wrong row.
        If VersionMajor = "5" Then
            ' GetAreaFromMyStrings and DecodeFont receive Pos and read their own rows. The reads
            ' that follow continue from the Pos these calls leave.
            RegModul.PIDtest.TrendArea.GetAreaFromMyStrings(Pos, False)
            RegModul.PIDtest.PlotArea.GetAreaFromMyStrings(Pos, False)
            RegModul.PIDtest.Font_g = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)
            'trendbg color
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' The row holds a signed 32-bit ARGB value. For example, -16777216 is 0xFF000000,
            ' which is opaque black. A non-numeric row makes CInt throw InvalidCastException.
            RegModul.PIDtest.ChartBgColor = Color.FromArgb(CInt(currentrow))
            'skalcolor
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.SkalColor = Color.FromArgb(CInt(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.Yaxis3SkalColor = Color.FromArgb(CInt(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.DLineColor = Color.FromArgb(CInt(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' CInt rounds halves to even, so "2.5" gives 2 and "3.5" gives 4.
            RegModul.PIDtest.DLineLength = CInt(currentrow)
            ' The row passes through BrädgårdKoll before Convert.ToBoolean. Convert.ToBoolean
            ' accepts only "True" or "False" in any letter case and throws FormatException for
            ' anything else.
            Pos = Pos + 1 : currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
            RegModul.PIDtest.DLineVisible = Convert.ToBoolean(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.DLineThickness = CInt(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.DLineDecimaler = CInt(currentrow)
            ' The D-line font rows sit between the decimals row and the plot area background row.
            RegModul.PIDtest.DLineFont = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.plotarea_bgcolor = Color.FromArgb(CInt(currentrow))
            'grid color
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.gridcolor = Color.FromArgb(CInt(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.FormBGColor = Color.FromArgb(CInt(currentrow))
            ' Get info panel colors
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.StapelPanelBGColor = Color.FromArgb(CInt(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.StapelColor = Color.FromArgb(CInt(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.RegInfoPanelBGColor = Color.FromArgb(CInt(currentrow))
            'dinfopanel bg
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.DInfoPanelBGColor = Color.FromArgb(CInt(currentrow))
            'sidor
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'minor x ticks
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'major y ticks
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'spelbar
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' MaxLimit comes from the fourth row after DInfoPanelBGColor. The three rows in
            ' between are read and passed over.
            RegModul.PIDtest.MaxLimit = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.MinLimit = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.Ymin = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.Ymax = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.YminD = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.YmaxD = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.GridType_x = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.GridType_y = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' GridOn goes through the decimal-separator conversion like its neighbours, then must
            ' still read as "True" or "False".
            RegModul.PIDtest.GridOn = Convert.ToBoolean(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.MinorTicksPerMajor_y = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.MinorTicksPerMajor_x = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.tickspace_y = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.tickspace_x = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.NumPoints = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' ScrollRescaleMargin is the only value in this block converted with CDbl rather than
            ' CSng or CInt.
            RegModul.PIDtest.ScrollRescaleMargin = CDbl(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            ' skala fock
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Xmin and Xmax are stored as integers, so a fractional row is rounded half to even.
            RegModul.PIDtest.Xmin = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.Xmax = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            ' Each of the four trend texts, indexed 1 to 4, takes the same group of rows: text, Y
            ' position, X position, font rows, ARGB colour, direction and visibility. The Y
            ' position comes before X.
            For e = 1 To 4
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                ' The text row is stored as read, without conversion.
                RegModul.PIDtest.TrendText.Text(e) = currentrow
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.PIDtest.TrendText.TextPos_y(e) = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.PIDtest.TrendText.TextPos_x(e) = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                ' The font rows fall between the X position and the colour row.
                RegModul.PIDtest.TrendText.TextFont(e) = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.PIDtest.TrendText.TextColor(e) = Color.FromArgb(CInt(currentrow))
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.PIDtest.TrendText.TextDir(e) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.PIDtest.TrendText.Synlig(e) = Convert.ToBoolean(currentrow)
            Next
            ' The three panel areas are read in this order: reg info, bar panel, D info.
            RegModul.PIDtest.RegInfoPanelArea.GetAreaFromMyStrings(Pos, False)
            RegModul.PIDtest.StapelPanelArea.GetAreaFromMyStrings(Pos, False)
            RegModul.PIDtest.DInfoPanelArea.GetAreaFromMyStrings(Pos, False)
            ' These three reads take rows whose values are not applied here. Consuming them keeps
            ' the curve block that follows on its own rows.
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'trackbar1.minimum
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'trackbar1.maximum
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'timer1.interval

        End If
        ' A second version 5 block follows straight after the first. It holds curve styles, start
        ' values, panel update rates and decimals, sine settings and the beep option.
        If VersionMajor = "5" Then
            ' Six curves, indexed 1 to 6, use four rows each (ARGB colour, thickness, dash style,
            ' visibility), which is 24 rows in all.
            For e = 1 To 6
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.PIDtest.CurveColor(e) = Color.FromArgb(CInt(currentrow))
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                ' Thickness and dash style are plain integers, rounded half to even by CInt.
                RegModul.PIDtest.CurveThick(e) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.PIDtest.CurveDashStyle(e) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                RegModul.PIDtest.CurveVisible(e) = Convert.ToBoolean(currentrow)
            Next
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' CSng parses the row with the current culture's number format.
            RegModul.PIDtest.RegBörStart = CSng(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.RegOutStart = CSng(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'dummy for pidOut Increment
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' The update-rate rows begin after the row skipped under the dummy comment.
            RegModul.PIDtest.StapelPanelUpdRate = CSng(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.InfoPanelUpdRate = CSng(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.DInfoPanelUpdRate = CSng(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Each panel's decimals row is a plain integer read with CInt.
            RegModul.PIDtest.ReginfoPanelDecimaler = CInt(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.StapelPanelDecimaler = CInt(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.PIDtest.DInfoPanelDecimaler = CInt(currentrow)
            ' The three sine settings are read in the order amplitude, wavelength, offset.
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'SinusAmplitude
            RegModul.PIDtest.SinusAmplitude = CSng(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'SinusWavelength
            RegModul.PIDtest.SinusWaveLength = CSng(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            'SinusOffset
            RegModul.PIDtest.SinusOffset = CSng(currentrow)
            ' BeepSound is the last row of the section, so Pos ends on it when VersionMajor is
            ' "5".
            Pos = Pos + 1 : currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
            'BeepSound
            RegModul.PIDtest.BeepSound = Convert.ToBoolean(currentrow)
        End If

    End Sub

    ''' <summary>
    ''' Reads the alarm display section that follows, starting after Pos and leaving Pos on its last
    ''' row. The layout differs between version 4 and later files, and only version 5 adds grid
    ''' rows, sound settings and a comment.
    ''' </summary>
    Public Sub DecodeConfigStrings_Larmsidor(ByRef Pos As Integer, ByRef currentrow As String)

        ' Version 4 files hold twenty blocks, each with area, grid height, visibility, font and
        ' auto size. They are read with the False area flag and DecodeFontv4.
        If VersionMajor = "4" Then
            For e As Integer = 1 To 20
                RegModul.LarmHantering.LarmRutaArea.GetAreaFromMyStrings(Pos, False)
                Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.LarmHantering.Gridhöjd = CInt(currentrow)
                Pos = Pos + 1 : currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                RegModul.LarmHantering.Synlig = Convert.ToBoolean(currentrow)
                RegModul.LarmHantering.LarmFont = DecodeFontv4(RegModul.BasicInfo.Mystrings, Pos)
                Pos = Pos + 1 : currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                RegModul.LarmHantering.auto_size = Convert.ToBoolean(currentrow)
            Next
        Else
            ' This branch runs for every version other than "4". It reads a single block using the
            ' False area flag and DecodeFont.
            RegModul.LarmHantering.LarmRutaArea.GetAreaFromMyStrings(Pos, False)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' The grid height row is read with CInt, so a fractional value is rounded half to even
            ' and non-numeric text throws InvalidCastException.
            RegModul.LarmHantering.Gridhöjd = CInt(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
            RegModul.LarmHantering.Synlig = Convert.ToBoolean(currentrow)
            RegModul.LarmHantering.LarmFont = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)
            Pos = Pos + 1 : currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
            RegModul.LarmHantering.auto_size = Convert.ToBoolean(currentrow)
        End If
        ' The background colour is converted with Val and FromWin32 in every version, unlike the
        ' four colours after it.
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        'backcolor's are all identically stored in certain order
        'in the config file
        MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
        RegModul.LarmHantering.Color_Bg = MyColor
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        ' In version 4 each of these four colours is a Win32 value read through Val. Otherwise it
        ' is a signed ARGB integer read with CInt and FromArgb.
        If VersionMajor = "4" Then
            MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            RegModul.LarmHantering.Color_Rn = MyColor
        Else
            RegModul.LarmHantering.Color_Rn = Color.FromArgb(CInt(currentrow))
        End If
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            RegModul.LarmHantering.Color_ett = MyColor
        Else
            RegModul.LarmHantering.Color_ett = Color.FromArgb(CInt(currentrow))
        End If
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            RegModul.LarmHantering.Color_två = MyColor
        Else
            RegModul.LarmHantering.Color_två = Color.FromArgb(CInt(currentrow))
        End If
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        If VersionMajor = "4" Then
            MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
            RegModul.LarmHantering.Color_tre = MyColor
        Else
            RegModul.LarmHantering.Color_tre = Color.FromArgb(CInt(currentrow))
        End If
        ' Version 5 appends the grid row count, suppress time, sound settings and a comment.
        If VersionMajor = "5" Then
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.LarmHantering.NumberOfGridRows = CInt(currentrow)

            ' Two rows are read here. The first is passed over, and SupressTime comes from the
            ' second.
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.LarmHantering.SupressTime = CInt(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' The sound file row is stored as read, without conversion.
            RegModul.LarmHantering.Soundfile = currentrow
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' SoundUsed and SoundRepeat go straight to Convert.ToBoolean, so each row must read
            ' "True" or "False".
            RegModul.LarmHantering.SoundUsed = Convert.ToBoolean(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.LarmHantering.SoundRepeat = Convert.ToBoolean(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' SoundLength and SoundVolume pass through the decimal-separator conversion before
            ' CSng.
            RegModul.LarmHantering.SoundLength = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.LarmHantering.SoundVolume = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' The comment row is stored as read and is the last row of this section.
            RegModul.LarmHantering.Comment = currentrow
        End If
    End Sub

    ''' <summary>
    ''' Reads the on/off alarm list: one count row, then three rows per alarm. For example, a count
    ''' of 2 consumes 1 + 2 × 3 = 7 rows, leaving Pos 7 higher than on entry.
    ''' </summary>
    Public Sub DecodeConfigStringsBinLarm(ByRef Pos As Integer, ByRef currentrow As String)
        Dim k As Integer
        Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
        'number of binary alarms
        RegModul.LarmHantering.NumberOfBinAlarms = CInt(currentrow)
        'create dynamic objects
        RegModul.LarmHantering.CreateBinAlarmObjects(RegModul.LarmHantering.NumberOfBinAlarms)
        ' The alarm objects must be created before this loop, which indexes BinLarm from 1 to the
        ' count. A count of 0 skips the loop, so only the count row is consumed.
        For k = 1 To RegModul.LarmHantering.NumberOfBinAlarms
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Each alarm's rows are read in the order index, alarm text, comment. The two text
            ' rows are stored as read.
            RegModul.LarmHantering.BinLarm(k).BIndex = CInt(currentrow)
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.LarmHantering.BinLarm(k).LarmText = currentrow
            Pos = Pos + 1 : currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.LarmHantering.BinLarm(k).Kommentar = currentrow

        Next

    End Sub
End Class
