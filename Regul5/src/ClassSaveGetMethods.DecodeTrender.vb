Imports System.IO

Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Restores 21 trends, indexes 0 to 20, from RegModul.BasicInfo.Mystrings. Every read first
    ''' increments Pos, so on entry Pos must point at the line just before the first trend line. On
    ''' return it points at the last line consumed, and currentrow holds that line. Each trend reads
    ''' 21 sub-areas, then its titles and scales, then 8 curves, then trailing lines. The sequence
    ''' must match the writer exactly, because one extra or missing read shifts every later value.
    ''' </summary>
    Public Sub DecodeConfigStrings_Trender(ByRef Pos As Integer, ByRef currentrow As String)
        Dim T As Integer
        Dim i As Integer
        Dim j As Integer
        Dim kColor As Color
        Dim dummystr As String

        For T = 0 To 20

            ' In version 5 files the four colours appear once per trend as ARGB integers, ahead of
            ' the sub-areas. Version 4 stores them inside each sub-area instead (see below).
            If VersionMajor >= "5" Then
                Pos = Pos + 1
                currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                ' Convert.ToBoolean accepts only "True" or "False", ignoring case, and throws
                ' FormatException for anything else.
                RegModul.Trend(T).FontAutoSize_t = Convert.ToBoolean(currentrow)

                ' Läser in Bakgrundsfärg grafik
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                ' Color.FromArgb(Integer) unpacks alpha, red, green and blue from one integer. For
                ' example, -16777216 gives opaque black.
                RegModul.Trend(T).plotarea_bgcolor = Color.FromArgb(CInt(currentrow))

                ' Läser in bakgrundsfärg omkring ploarean
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).BgColor = Color.FromArgb(CInt(currentrow))

                ' Läser in nätfärg
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).gridcolor = Color.FromArgb(CInt(currentrow))

                ' Yaxelfärg ( skalor)
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).SkalColor = Color.FromArgb(CInt(currentrow))
            End If

            ' Each of the 21 sub-areas reads its area rectangle, visibility, three fonts, tick
            ' settings, plot rectangle and grid settings in a fixed order.
            For i = 0 To 20
                RegModul.Trend(T).TrendAreaPosAndSize.GetAreaFromMyStrings(Pos, i)

                ' Any area value below 1 is replaced by a default, so the area is never empty or
                ' off-screen. A zero read for all four gives left 10, top 10, width 60 and height
                ' 80.
                If RegModul.Trend(T).TrendAreaPosAndSize.LeftProc(i) < 1 Then RegModul.Trend(T).TrendAreaPosAndSize.LeftProc(i) = 10
                If RegModul.Trend(T).TrendAreaPosAndSize.TopProc(i) < 1 Then RegModul.Trend(T).TrendAreaPosAndSize.TopProc(i) = 10
                If RegModul.Trend(T).TrendAreaPosAndSize.WidthProc(i) < 1 Then RegModul.Trend(T).TrendAreaPosAndSize.WidthProc(i) = 60
                If RegModul.Trend(T).TrendAreaPosAndSize.HeightProc(i) < 1 Then RegModul.Trend(T).TrendAreaPosAndSize.HeightProc(i) = 80


                ' Läser in om subTrendrutan är PÅ
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).Pty(i) = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

                Pos = Pos + 1
                currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                RegModul.Trend(T).Synlig(i) = Convert.ToBoolean(currentrow)

                ' The three DecodeFont calls must stay in this order, because they consume
                ' consecutive font entries starting after Pos.
                RegModul.Trend(T).FontTextrutor(i) = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)
                RegModul.Trend(T).FontSkalor_Labels(i) = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)
                RegModul.Trend(T).Font_ti(i) = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)

                ' Version 4 colours are Win32 colour values, which ColorTranslator.FromWin32 reads
                ' as blue, green and red bytes with full opacity. Val tolerates trailing text. The
                ' same number means something different as ARGB: 255 is red here, but fully
                ' transparent blue through FromArgb. Each sub-area overwrites these four
                ' trend-wide colours, so the last sub-area's values remain.
                If VersionMajor = "4" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    kColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    RegModul.Trend(T).plotarea_bgcolor = kColor

                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    kColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    RegModul.Trend(T).BgColor = kColor

                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    kColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    RegModul.Trend(T).gridcolor = kColor

                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    kColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    RegModul.Trend(T).SkalColor = kColor
                End If

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).MinorTicksPerMajor_y(i) = CInt(currentrow)
                ' Zero or negative minor tick counts become 1. Version 4 values are discarded and
                ' always forced to 1.
                If RegModul.Trend(T).MinorTicksPerMajor_y(i) <= 0 Then RegModul.Trend(T).MinorTicksPerMajor_y(i) = 1
                If VersionMajor = "4" Then RegModul.Trend(T).MinorTicksPerMajor_y(i) = 1

                ' Files older than version 5 keep one extra line after each of the four tick
                ' values. It is read only to keep Pos aligned.
                If VersionMajor < "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                End If

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                ' Non-positive y tick spacing falls back to 5. Version 4 always gets 5.
                RegModul.Trend(T).tickspace_y(i) = CSng(currentrow)
                If RegModul.Trend(T).tickspace_y(i) <= 0 Then RegModul.Trend(T).tickspace_y(i) = 5
                If VersionMajor = "4" Then RegModul.Trend(T).tickspace_y(i) = 5

                If VersionMajor < "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                End If

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).MinorTicksPerMajor_x(i) = CInt(currentrow)
                If RegModul.Trend(T).MinorTicksPerMajor_x(i) <= 0 Then RegModul.Trend(T).MinorTicksPerMajor_x(i) = 1
                If VersionMajor = "4" Then RegModul.Trend(T).MinorTicksPerMajor_x(i) = 1

                If VersionMajor < "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                End If

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).tickspace_x(i) = CSng(currentrow)
                ' Version 4 x tick spacing is always reset to 5, whatever was read.
                If VersionMajor = "4" Then RegModul.Trend(T).tickspace_x(i) = 5
                If VersionMajor < "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                End If

                ' AutoAxis is present only when the version is exactly "5".
                If VersionMajor = "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                    RegModul.Trend(T).AutoAxis(i) = Convert.ToBoolean(currentrow)
                End If

                RegModul.Trend(T).PlotAreaPosAndSize.GetAreaFromMyStrings(Pos, i)

                ' The plot rectangle uses its own defaults. If all four values read as zero, the
                ' result is left 15, top 10, width 80 and height 80.
                If RegModul.Trend(T).PlotAreaPosAndSize.LeftProc(i) < 1 Then RegModul.Trend(T).PlotAreaPosAndSize.LeftProc(i) = 15
                If RegModul.Trend(T).PlotAreaPosAndSize.TopProc(i) < 1 Then RegModul.Trend(T).PlotAreaPosAndSize.TopProc(i) = 10
                If RegModul.Trend(T).PlotAreaPosAndSize.WidthProc(i) < 1 Then RegModul.Trend(T).PlotAreaPosAndSize.WidthProc(i) = 80
                If RegModul.Trend(T).PlotAreaPosAndSize.HeightProc(i) < 1 Then RegModul.Trend(T).PlotAreaPosAndSize.HeightProc(i) = 80

                Pos = Pos + 1
                currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                RegModul.Trend(T).GridOn(i) = Convert.ToBoolean(currentrow)

                ' Version 5 adds the x and y grid types and the point count per sub-area.
                If VersionMajor = "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).GridType_x(i) = CInt(currentrow)


                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).GridType_y(i) = CInt(currentrow)

                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).NumPoints(i) = CInt(currentrow)

                End If

                ' When the plot background equals the scale colour, the scales would be invisible.
                ' The whole colour set is then replaced with a fixed palette. This check runs once
                ' per sub-area, after any version 4 colours for that sub-area have been read.
                If RegModul.Trend(T).plotarea_bgcolor = RegModul.Trend(T).SkalColor Then
                    RegModul.Trend(T).plotarea_bgcolor = Color.Gray
                    RegModul.Trend(T).SkalColor = Color.Blue

                    RegModul.Trend(T).gridcolor = Color.White
                    RegModul.Trend(T).BgColor = Color.Green
                    RegModul.Trend(T).Linjalcolor = Color.Red
                End If

                ' Five lines per sub-area are read and discarded so that Pos stays aligned with
                ' the file layout.
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                dummystr = currentrow

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                dummystr = currentrow

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                dummystr = currentrow

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                dummystr = currentrow

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                dummystr = currentrow


            Next i

            ' Ny trendkonfig -versionen
            If VersionMajor = "5" Then
                DecodeConfigstringsTrendTexter(RegModul.Trend(T), Pos)
            End If

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).Överskrift = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).GTitel = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Scale limits and the decimal fields below go through
            ' ConvertToCorrectDecimalSeparator. This lets a number written with either decimal
            ' separator be read on the running system.
            RegModul.Trend(T).YMin = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).YMax = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).XMin = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).XRange = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            ' Decimal counts are read only for version 5 files that are not flagged by
            ' GammalKFGFil. Otherwise YDecimaler and XDecimaler keep their current values.
            If RegModul.GammalKFGFil = False Then
                ' Antal decimaler
                If VersionMajor >= "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).YDecimaler = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))

                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).XDecimaler = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                End If
            End If

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Version 4 stores an interval that is inverted into a rate, so 0.5 becomes 2. A zero
            ' or negative interval leaves UpdRate unchanged, which also avoids dividing by zero.
            If VersionMajor = "4" Then
                Dim UpdSec As Single
                UpdSec = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                If UpdSec > 0 Then
                    RegModul.Trend(T).UpdRate = 1 / UpdSec
                End If
            Else
                RegModul.Trend(T).UpdRate = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            End If

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).ScrollRescaleMargin = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            ' Version 4 stores the complement of the margin, so 0.95 becomes 0.05. A result
            ' outside 0 to 1, such as 1.5 giving -0.5, is replaced by 0.02.
            If VersionMajor = "4" Then
                RegModul.Trend(T).ScrollRescaleMargin = 1 - RegModul.Trend(T).ScrollRescaleMargin
                If (RegModul.Trend(T).ScrollRescaleMargin < 0 Or RegModul.Trend(T).ScrollRescaleMargin > 1) Then RegModul.Trend(T).ScrollRescaleMargin = 0.02 '2 Procent
            End If

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).Xtext = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
            RegModul.Trend(T).X_enhet = Convert.ToBoolean(currentrow)

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Trend(T).Ytext = currentrow

            ' Version 4 has one more line after the y text. It is skipped.
            If VersionMajor = "4" Then
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
            End If

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' AntalKurvor is only stored. The loop below always reads 8 curve records, indexes 1
            ' to 8, regardless of this count.
            RegModul.Trend(T).AntalKurvor = CInt(currentrow)
            For j = 1 To 8

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                ' Curve colours follow the same rule as the other colours: Win32 values in version
                ' 4 and ARGB integers otherwise.
                If VersionMajor = "4" Then
                    kColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    RegModul.Trend(T).Kurva(j).Kurvfarg = kColor
                Else
                    RegModul.Trend(T).Kurva(j).Kurvfarg = Color.FromArgb(CInt(currentrow))
                End If

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).Kurva(j).Sigtyp = CInt(currentrow)

                ' Maps version 4 signal types 1 to 6 onto the current Sigtyp and RegSigSpec pair.
                ' The Ifs run in sequence, and every remapped value is lower than its source and
                ' already checked, so each value converts once. For example, 5 becomes 3, and the
                ' test for 3 has already run. Type 1 keeps Sigtyp 1 with Huvudsignal, while 2 and
                ' 3 both become Sigtyp 1 with different RegSigSpec values. Types 4 to 6 shift down
                ' by two with RegSigSpec 0.
                If VersionMajor = "4" Then
                    If RegModul.Trend(T).Kurva(j).Sigtyp = 1 Then RegModul.Trend(T).Kurva(j).RegSigSpec = RegulatorTyper.Huvudsignal
                    If RegModul.Trend(T).Kurva(j).Sigtyp = 2 Then
                        RegModul.Trend(T).Kurva(j).Sigtyp = 1
                        RegModul.Trend(T).Kurva(j).RegSigSpec = RegulatorTyper.Arbetspunkt
                    End If
                    If RegModul.Trend(T).Kurva(j).Sigtyp = 3 Then
                        RegModul.Trend(T).Kurva(j).Sigtyp = 1
                        RegModul.Trend(T).Kurva(j).RegSigSpec = RegulatorTyper.Börvärde_för
                    End If
                    If RegModul.Trend(T).Kurva(j).Sigtyp = 4 Then
                        RegModul.Trend(T).Kurva(j).Sigtyp = 2
                        RegModul.Trend(T).Kurva(j).RegSigSpec = 0
                    End If
                    If RegModul.Trend(T).Kurva(j).Sigtyp = 5 Then
                        RegModul.Trend(T).Kurva(j).Sigtyp = 3
                        RegModul.Trend(T).Kurva(j).RegSigSpec = 0
                    End If
                    If RegModul.Trend(T).Kurva(j).Sigtyp = 6 Then
                        RegModul.Trend(T).Kurva(j).Sigtyp = 4
                        RegModul.Trend(T).Kurva(j).RegSigSpec = 0
                    End If
                End If

                ' Version 5 stores RegSigSpec directly, followed by line thickness and dash style.
                If VersionMajor = "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).Kurva(j).RegSigSpec = CInt(currentrow)
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).Kurva(j).Tjocklek = CInt(currentrow)

                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).Kurva(j).DashStyle = CInt(currentrow)

                End If

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).Kurva(j).Signummer = CInt(currentrow)

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).Kurva(j).Kolumn1_EgenText = currentrow

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.Trend(T).Kurva(j).Kolumn2_EgenText = currentrow

                If VersionMajor = "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).Kurva(j).Kolumn3_UsedText = currentrow

                End If

                ' CreateKurvtexter runs only after both own-text columns, and in version 5 the
                ' used-text column, have been read. Moving it earlier would build the texts from
                ' stale values.
                RegModul.Trend(T).Kurva(j).CreateKurvtexter()

                If VersionMajor = "5" Then
                    Pos = Pos + 1
                    currentrow = RegModul.BasicInfo.Mystrings(Pos)
                    RegModul.Trend(T).Kurva(j).AntDec = CInt(currentrow)

                    ' The visibility line is present only when GammalTrendOnOff_grafikOnOff is
                    ' False. Otherwise CVisible keeps its current value.
                    If RegModul.GammalTrendOnOff_grafikOnOff = False Then ' 4.22.0.4
                        Pos = Pos + 1
                        currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                        RegModul.Trend(T).Kurva(j).CVisible = Convert.ToBoolean(currentrow)
                    End If
                End If

                ' Two reserved lines per curve are read and discarded.
                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                dummystr = currentrow

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                dummystr = currentrow

            Next j

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Linjalcolor is decoded by version, like the other colours.
            If VersionMajor = "4" Then
                kColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                RegModul.Trend(T).Linjalcolor = kColor
            Else
                RegModul.Trend(T).Linjalcolor = Color.FromArgb(CInt(currentrow))
            End If

            ' Four reserved lines close each trend record and are discarded.
            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            dummystr = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            dummystr = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            dummystr = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            dummystr = currentrow


        Next
    End Sub

    ''' <summary>
    ''' Restores the background settings of screens 1 to 20 from Mystrings. Index 0 is not read. Pos
    ''' follows the same rule as in the trend decoder: it is incremented before every read and is
    ''' left on the last line consumed. Each screen record holds a heading, a background colour and
    ''' a background picture. Version 5 adds a picture-used flag and X and Y offsets, and three
    ''' reserved lines always end the record.
    ''' </summary>
    Public Sub DecodeConfigStrings_BildEgenskaper(ByRef Pos As Integer, ByRef currentrow As String)
        Dim T As Integer

        Dim kColor As Color
        Dim dummystr As String

        For T = 1 To 20

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.BildEgenskaper(T).ÖverskriftText = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Version 4 colours are Win32 values, while later files use ARGB integers. The same
            ' number gives different colours in the two forms.
            If VersionMajor = "4" Then
                kColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                RegModul.BildEgenskaper(T).BGColor = kColor
            Else
                RegModul.BildEgenskaper(T).BGColor = Color.FromArgb(CInt(currentrow))
            End If

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            ' Only the file name is kept, so "pics\back.bmp" is stored as "back.bmp", and any
            ' directory in the saved line is dropped.
            RegModul.BildEgenskaper(T).BGBild = Path.GetFileName(currentrow)

            ' These three lines exist only when the version is exactly "5". For other versions,
            ' BGBildUsed and the offsets keep their current values.
            If VersionMajor = "5" Then
                Pos = Pos + 1
                currentrow = RegModul.BasicMethod.BrädgårdKoll(RegModul.BasicInfo.Mystrings(Pos))
                RegModul.BildEgenskaper(T).BGBildUsed = Convert.ToBoolean(currentrow)

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.BildEgenskaper(T).Offset_X = CInt(currentrow)

                Pos = Pos + 1
                currentrow = RegModul.BasicInfo.Mystrings(Pos)
                RegModul.BildEgenskaper(T).Offset_Y = CInt(currentrow)

            End If

            ' Three reserved lines per screen are read and discarded to keep Pos aligned for the
            ' next screen.
            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            dummystr = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            dummystr = currentrow

            Pos = Pos + 1
            currentrow = RegModul.BasicInfo.Mystrings(Pos)
            dummystr = currentrow

        Next

    End Sub
End Class
