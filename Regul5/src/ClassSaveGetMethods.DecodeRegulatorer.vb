Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Reads the controller section of BasicInfo.Mystrings in a fixed order. Pos arrives pointing
    ''' at the last consumed row and is advanced before every read, so on return it points at the
    ''' last row this section used. Any change to the number or order of reads here shifts every
    ''' field that the caller decodes afterwards.
    ''' </summary>
    Sub DecodeConfigStrings_Regulatorer(ByRef Pos As Integer, ByRef currentrow As String)

        Dim kk, Nx As Integer
        Dim minV As Single
        Dim Besk As String

        ' First pass: one block of scalar settings for each of the 13 controllers, indices 0 to
        ' 12.
        For kk = 0 To 12   'första besk

            'RegulatorTyp och kretsnamn
            Pos = Pos + 1
            ' Val takes the leading number of the row, so text that is not numeric gives RegTyp 0
            ' rather than an error.
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).RegTyp = Val(currentrow)
            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).KretsNamn = currentrow

            Pos = Pos + 1
            ' Boolean rows pass through BasicMethod.BrädgårdKoll before Convert.ToBoolean.
            ' Convert.ToBoolean accepts only "True" or "False" in any case and throws a
            ' FormatException otherwise, which aborts the whole load.
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Reg.Regulator(kk).MA_STATUS = Convert.ToBoolean(currentrow)

            Pos = Pos + 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Reg.Regulator(kk).LE_Status = Convert.ToBoolean(currentrow)

            Pos = Pos + 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Reg.Regulator(kk).Lext = Convert.ToBoolean(currentrow)
            ' LE_Status is only kept true when Lext is true, so a saved LE_Status of True with
            ' Lext False is loaded as False.
            If Reg.Regulator(kk).Lext = False Then Reg.Regulator(kk).LE_Status = False

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).DR_status = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Mmin = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Mmax = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            ' Files at "4.04" or later carry two extra rows for UtMin and UtMax. Older files skip
            ' them, and the properties keep whatever they already held.
            If VersionIn >= "4.04" Then
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).UtMin = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).UtMax = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            End If

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).MO = currentrow

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Met = currentrow

            'Här lägger vi in inling av gamla reglerlådans stapellägen så de passar med storlekarna
            If VersionMajor < "5" Then
                ' Files with a major version below "5" hold three rows here. The first two are
                ' read and dropped, and only the third is kept as Stapel_botten_pos_y.
                Pos = Pos + 1 'Ingenting med denna
                currentrow = BasicInfo.Mystrings(Pos)
                Pos = Pos + 1 'Ingenting med denna
                currentrow = BasicInfo.Mystrings(Pos)
                Pos = Pos + 1 'Ingenting med denna
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).Stapel_botten_pos_y = currentrow
            End If

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Börvärde = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            If VersionMajor < "5" Then          'Varför får börvärden ett minne??
                ' Only pre-5 files store these two extra setpoint values. For version 5 files the
                ' rows are absent, so they must not be read.
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).Abörvärde = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).Pbörvärde = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            End If

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Bördec = currentrow

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Ärvärde = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Ärvdec = currentrow

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Utsignal = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).LågLarm = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).HögLarm = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Reg.Regulator(kk).LarmFnuttOn = Convert.ToBoolean(currentrow)

            Pos = Pos + 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Reg.Regulator(kk).FF_used = Convert.ToBoolean(currentrow)

            Pos = Pos + 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Reg.Regulator(kk).FF_on = Convert.ToBoolean(currentrow)

            Pos = Pos + 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Reg.Regulator(kk).BiasStatus = Convert.ToBoolean(currentrow)

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            ' Bias is converted explicitly to Single after the decimal-separator conversion,
            ' unlike the neighbouring numeric fields, which are assigned directly.
            Reg.Regulator(kk).Bias = Convert.ToSingle(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Gain = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).PBand = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Itid = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).Dtid = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            ' Both conditions must hold for these three rows to exist. With
            ' GammalRegulator_Tooltipknappar True, a version 5 file is read as if these rows were
            ' missing.
            If VersionMajor >= "5" AndAlso GammalRegulator_Tooltipknappar = False Then
                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                Reg.Regulator(kk).UseOwnDfilter = Convert.ToBoolean(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).DFilter = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).DBufferSize = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                ' DBufferSize is floored at 2, so a saved 0 or 1 loads as 2. NewDBufferSize then
                ' starts equal to the corrected size.
                If Reg.Regulator(kk).DBufferSize < 2 Then Reg.Regulator(kk).DBufferSize = 2
                Reg.Regulator(kk).NewDBufferSize = Reg.Regulator(kk).DBufferSize
            End If

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.Regulator(kk).FFGain = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

            ' The two Apply flags are read only when GammalKFGFil is False and the major version
            ' is exactly "5". In every other case their rows are treated as absent.
            If GammalKFGFil = False Then
                If VersionMajor = "5" Then
                    Pos = Pos + 1
                    currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                    Reg.Regulator(kk).ApplyOutImmediate = Convert.ToBoolean(currentrow)
                    Pos = Pos + 1
                    currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                    Reg.Regulator(kk).ApplySetPImmediate = Convert.ToBoolean(currentrow)
                End If
            End If

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            ' Version 4 files store the reciprocal of the update rate. For example, a saved 0.5
            ' becomes 1 / 0.5 = 2. A value of 0 or below would make the division meaningless, so 1
            ' is used instead.
            If VersionMajor = "4" Then
                minV = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                If minV > 0 Then
                    Reg.Regulator(kk).UpdateRateRegleringSetpoint = (1 / minV)
                Else
                    Reg.Regulator(kk).UpdateRateRegleringSetpoint = 1
                End If
            Else
                ' From version 5 on, the row already holds the update rate and is copied without
                ' conversion.
                Reg.Regulator(kk).UpdateRateRegleringSetpoint = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            End If

            ' Only version 5 files carry UpdateRateBildSetpoint. For other versions the property
            ' is left untouched.
            If VersionMajor = "5" Then
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(kk).UpdateRateBildSetpoint = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
            End If

            ' Five trailing rows per controller are read into Besk and overwritten each time. They
            ' only move Pos past their place in the file.
            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Besk = currentrow

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Besk = currentrow

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Besk = currentrow

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Besk = currentrow

            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            Besk = currentrow

        Next kk

        'for loops for the attached components on each regulator
        For Nx = 0 To 12    'all regulators
            ' Second pass: 21 layout records for each of the 13 controllers, 273 records in all,
            ' stored per kk in each controller's indexed arrays.
            For kk = 0 To 20    'number of att.components

                ' Pos is handed to the area reader so it continues from the current row. The Pos +
                ' 1 reads that follow rely on it having consumed exactly that area's rows.
                Reg.Regulator(Nx).RegAreaPosAndSize.GetAreaFromMyStrings(Pos, kk)

                If VersionMajor = "4" Then
                    ' Version 4 areas are stored as fractions and are scaled to percent here, for
                    ' example 0.25 becomes 25.
                    Reg.Regulator(Nx).RegAreaPosAndSize.LeftProc(kk) = Reg.Regulator(Nx).RegAreaPosAndSize.LeftProc(kk) * 100
                    Reg.Regulator(Nx).RegAreaPosAndSize.TopProc(kk) = Reg.Regulator(Nx).RegAreaPosAndSize.TopProc(kk) * 100
                    Reg.Regulator(Nx).RegAreaPosAndSize.WidthProc(kk) = Reg.Regulator(Nx).RegAreaPosAndSize.WidthProc(kk) * 100
                    Reg.Regulator(Nx).RegAreaPosAndSize.HeightProc(kk) = Reg.Regulator(Nx).RegAreaPosAndSize.HeightProc(kk) * 100
                End If
                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                Reg.Regulator(Nx).Synlig(kk) = Convert.ToBoolean(currentrow)

                ' The setpoint area is read for every version.
                Reg.Regulator(Nx).BorAreaPosandSize.GetAreaFromMyStrings(Pos, kk)

                ' No rows exist for UtAreaPosandSize in pre-5 files. The current object is
                ' replaced by a serialized copy of itself, and Pos does not move.
                If VersionMajor < "5" Then
                    Reg.Regulator(Nx).UtAreaPosandSize = BasicMethod.CloneViaSerialization(Reg.Regulator(Nx).UtAreaPosandSize)
                End If

                If VersionMajor >= "5" Then
                    Reg.Regulator(Nx).UtAreaPosandSize.GetAreaFromMyStrings(Pos, kk)
                    ' A stored output-area width below 5 percent resets the whole area to left 10,
                    ' top 10, width 18 and height 45, so the area always gets a usable size.
                    If Reg.Regulator(Nx).UtAreaPosandSize.WidthProc(kk) < 5 Then
                        Reg.Regulator(Nx).UtAreaPosandSize.LeftProc(kk) = 10
                        Reg.Regulator(Nx).UtAreaPosandSize.TopProc(kk) = 10
                        Reg.Regulator(Nx).UtAreaPosandSize.WidthProc(kk) = 18
                        Reg.Regulator(Nx).UtAreaPosandSize.HeightProc(kk) = 45
                    End If
                End If

                ' The alarm area and the PID area follow, in this order, for every version.
                Reg.Regulator(Nx).LarmAreaPosandSize.GetAreaFromMyStrings(Pos, kk)

                Reg.Regulator(Nx).PIDAreaPosandSize.GetAreaFromMyStrings(Pos, kk)

                ' The limits from F_max through FF_min are not indexed by kk. Each of the 21
                ' passes overwrites them, so the values from record kk = 20 are the ones that
                ' remain.
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).F_max = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).F_min = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).PB_max = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).PB_min = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).I_max = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).I_min = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).D_max = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).D_min = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).B_max = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).B_min = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).FF_max = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reg.Regulator(Nx).FF_min = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)

                ' Each font is read from the rows at Pos by DecodeFont and is directly followed by
                ' its boolean auto flag. The five font and flag pairs must stay in this order.
                Reg.Regulator(Nx).Värden_font(kk) = DecodeFont(BasicInfo.Mystrings, Pos)

                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' Here the row is read first and then passed through BrädgårdKoll inside the
                ' conversion. The result matches the other boolean reads.
                Reg.Regulator(Nx).Värden_font_auto(kk) = Convert.ToBoolean(BasicMethod.BrädgårdKoll(currentrow))

                Reg.Regulator(Nx).Knappar_font(kk) = DecodeFont(BasicInfo.Mystrings, Pos)

                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                Reg.Regulator(Nx).Knappar_font_auto(kk) = Convert.ToBoolean(currentrow)

                Reg.Regulator(Nx).PID_Knappar_font(kk) = DecodeFont(BasicInfo.Mystrings, Pos)

                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                Reg.Regulator(Nx).PID_Knappar_font_auto(kk) = Convert.ToBoolean(currentrow)

                Reg.Regulator(Nx).Borut_Knappar_font(kk) = DecodeFont(BasicInfo.Mystrings, Pos)

                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                Reg.Regulator(Nx).Borut_Knappar_font_auto(kk) = Convert.ToBoolean(currentrow)

                Reg.Regulator(Nx).Larm_Knappar_font(kk) = DecodeFont(BasicInfo.Mystrings, Pos)

                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                Reg.Regulator(Nx).Larm_Knappar_font_auto(kk) = Convert.ToBoolean(currentrow)

                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' BildKoppling is kept as the raw row text, without any conversion.
                Reg.Regulator(Nx).BildKoppling(kk) = currentrow

            Next kk
        Next Nx

    End Sub

    ''' <summary>
    ''' Reads the load-label section of version 4 style files in the same Pos-advancing manner, with
    ''' 20 labels of 20 lines each, all 1-based. Positions and sizes are clamped into a visible
    ''' range as they are read, and several rows are consumed only to keep the position in step.
    ''' </summary>
    Sub DecodeConfigStrings_LastInfo_v4(ByRef Pos As Integer, ByRef currentrow As String)
        Dim ii, i As Integer
        Dim Besk As String
        Dim Inmat As Single
        For i = 1 To 20    '20 labels
            For ii = 1 To 20    '20 lines
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' Left positions above 95 percent, or 0 and below, are replaced by 10. For
                ' example, a stored 120 loads as 10.
                LastInfo.Last(i).LastLabelArea.LeftProc(ii) = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                Inmat = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                If LastInfo.Last(i).LastLabelArea.LeftProc(ii) > 95 Then LastInfo.Last(i).LastLabelArea.LeftProc(ii) = 10
                If LastInfo.Last(i).LastLabelArea.LeftProc(ii) <= 0 Then LastInfo.Last(i).LastLabelArea.LeftProc(ii) = 10

                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' Top positions use the same rule: a value above 95 or at most 0 becomes 10.
                LastInfo.Last(i).LastLabelArea.TopProc(ii) = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                If LastInfo.Last(i).LastLabelArea.TopProc(ii) > 95 Then LastInfo.Last(i).LastLabelArea.TopProc(ii) = 10
                If LastInfo.Last(i).LastLabelArea.TopProc(ii) <= 0 Then LastInfo.Last(i).LastLabelArea.TopProc(ii) = 10

                ' Two rows are always skipped here. Version 4 files have two more that are also
                ' skipped before the width.
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                If VersionMajor = "4" Then
                    Pos = Pos + 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    Pos = Pos + 1
                    currentrow = BasicInfo.Mystrings(Pos)
                End If
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' Widths use a tighter upper bound than the other values. A stored 25 exceeds 20
                ' and loads as 10, and so does any value of 0 or below.
                LastInfo.Last(i).LastLabelArea.WidthProc(ii) = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                If LastInfo.Last(i).LastLabelArea.WidthProc(ii) > 20 Then LastInfo.Last(i).LastLabelArea.WidthProc(ii) = 10
                If LastInfo.Last(i).LastLabelArea.WidthProc(ii) <= 0 Then LastInfo.Last(i).LastLabelArea.WidthProc(ii) = 10

                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' Heights are clamped like left and top: above 95 or at most 0 becomes 10.
                LastInfo.Last(i).LastLabelArea.HeightProc(ii) = BasicMethod.ConvertToCorrectDecimalSeparator(currentrow)
                If LastInfo.Last(i).LastLabelArea.HeightProc(ii) > 95 Then LastInfo.Last(i).LastLabelArea.HeightProc(ii) = 10
                If LastInfo.Last(i).LastLabelArea.HeightProc(ii) <= 0 Then LastInfo.Last(i).LastLabelArea.HeightProc(ii) = 10

                ' Synlig, Ram and Trans are three per-line flags with the same True/False format
                ' rule as the controller flags.
                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                LastInfo.Last(i).Synlig(ii) = Convert.ToBoolean(currentrow)

                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                LastInfo.Last(i).Ram(ii) = Convert.ToBoolean(currentrow)

                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                LastInfo.Last(i).Trans(ii) = Convert.ToBoolean(currentrow)

                ' The font rows come right after the three flags, and DecodeFont reads from the
                ' current Pos.
                LastInfo.Last(i).Font_(ii) = DecodeFont(BasicInfo.Mystrings, Pos)

                If VersionMajor = "4" Then
                    Pos = Pos + 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    ' Only version 4 files carry two colour rows. Each row is parsed with Val and
                    ' treated as a Win32 colour value by ColorTranslator.FromWin32. TextColor and
                    ' BgColor are per label, not per line, so the line ii = 20 decides the final
                    ' colours.
                    Dim ColorParse As Drawing.Color = Drawing.ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    LastInfo.Last(i).TextColor = ColorParse
                    Pos = Pos + 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    ColorParse = Drawing.ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    LastInfo.Last(i).BgColor = ColorParse
                    ' When text and background decode to the same colour, the text would be
                    ' invisible, so the pair is reset to black text on white.
                    If LastInfo.Last(i).TextColor = LastInfo.Last(i).BgColor Then
                        LastInfo.Last(i).TextColor = Color.Black
                        LastInfo.Last(i).BgColor = Color.White
                    End If
                End If

                ' Three rows are passed over without being read. Five more are then read into Besk
                ' and discarded, which completes the rows of one label line.
                Pos = Pos + 1
                Pos = Pos + 1
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Besk = currentrow
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Besk = currentrow
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Besk = currentrow
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Besk = currentrow
                Pos = Pos + 1
                currentrow = BasicInfo.Mystrings(Pos)
                Besk = currentrow

            Next ii
        Next i
    End Sub

End Class
