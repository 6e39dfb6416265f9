Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

Partial Public Class ClassSaveGetMethods

    'declares functions and modules that calculates and operate on regul-parameters
    Private MyColor As Color
    Private BoolDummy As Boolean
    Public CanceledByUser As Boolean


    ''' <summary>
    ''' Replaces the running configuration with one read from a .kfg file. When AskForFile is True,
    ''' the operator's dialog choice replaces PathAndFileName; Cancel changes nothing. Timers are
    ''' then switched off and the background worker is cancelled and waited for. Only then are the
    ''' objects on the page disposed, the file read and decoded, and the main page rebuilt.
    ''' </summary>
    Public Sub Getkonfig(ByVal PathAndFileName As String, ByVal AskForFile As Boolean)


        Dim n As Integer

        CanceledByUser = False
        If AskForFile Then
            HMeny.OpenFileDialog1.InitialDirectory = BasicInfo.ProgramDatafolder
            HMeny.OpenFileDialog1.Filter = "(*.kfg)|*.kfg"
            HMeny.OpenFileDialog1.FileName = ""
            ' Cancel leaves the running configuration, its timers and the file name as they were;
            ' OpenFile reads the flag and leaves the recent list alone.
            If HMeny.OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                CanceledByUser = True
                Exit Sub
            Else
                PathAndFileName = HMeny.OpenFileDialog1.FileName
            End If
        End If
        ' Timers go off once the file is known, so no tick runs while the configuration is
        ' replaced. Nothing in this method switches them back on.
        HuvudFormulär.setTimers(False)



        ' The worker shutdown below applies only on NIVE_PC installations, and only when the
        ' worker form exists.
        If BasicInfo.JALVELIN_PC Then
            If BGWorkerForm IsNot Nothing Then

                '   FÖRSÖK: tömma lastbufferarna ----------------------------------
                IOCommand.OutputOff = True
                ' CancelAsync only raises CancellationPending, so the worker's DoWork must check
                ' it and stop. The call throws InvalidOperationException unless
                ' WorkerSupportsCancellation is True.
                BGWorkerForm.BackgroundWorker1.CancelAsync()

                HuvudFormulär.ExitTimer.Enabled = True
                ' IsBusy turns False only once the worker's completion has been marshalled back to
                ' the UI thread, so Application.DoEvents must pump messages here; a plain blocking
                ' wait would never see the worker finish. The loop has no timeout, so a worker
                ' that ignores cancellation keeps the load waiting.
                While BGWorkerForm.BackgroundWorker1.IsBusy
                    Application.DoEvents()
                End While
            End If

        End If

        ' This runs before the empty-path check, and the version tests below read
        ' VersionMajor after this call.
        GetConfigFileVersion(PathAndFileName)

        KonfigFileMethods.ConfigFilenameAndPath = PathAndFileName
        KonfigFileMethods.ConfigFilename = Path.GetFileName(PathAndFileName)

        ' Both conditions must hold: no cancel, and a path that sorts after the empty string,
        ' which any non-empty text does. Otherwise the current configuration stays on screen
        ' untouched.
        If CanceledByUser = False And PathAndFileName > "" Then
            ' Run time is reset to zero before the old objects are torn down, so the loaded
            ' configuration starts counting from the beginning.
            BasicInfo.GångTid = 0
            ' necessary to get spawning threads stop to read/write to specified ports etc
            HuvudFormulär.CloseObjectsOnPage()
            HuvudFormulär.Dispose_Reg_Trend_Last_Knapp_BinRuta()

            Dim dummy = K8061
            ' Only major versions 4 and 5 have readers. Any other version reads nothing and skips
            ' the sound, decode and dead-time steps, yet the main page is still reinitialised
            ' below.
            If VersionMajor = 4 Then ReadConfigStrings_V4(PathAndFileName)
            If VersionMajor = 5 Then ReadConfigStrings_V5(PathAndFileName)
            If VersionMajor = 4 Or VersionMajor = 5 Then
                ' Sounds 1 through 20 and the alarm sound are silenced before decoding, so nothing
                ' started under the discarded configuration keeps playing.
                For n = 1 To 20
                    Grafik.StopAllSound(n)
                Next
                HuvudFormulär.StopAlarmSound()
                ' Decoding follows the raw read, and dead-time blocks are created only after
                ' decoding has finished.
                DecodeConfigStrings(PathAndFileName)
                Blocks.CreateDödstidsBlockAll()
            End If

            ' The confirmation appears only for operator-chosen files whose load set
            ' Konfig_hamtad. Loads given a path by code stay silent.
            If KonfigFileMethods.Konfig_hamtad = True And AskForFile = True Then
                ShowKonfigFileLoadedOrSaved(True)
            End If

            ' ReDim without Preserve replaces BasicInfo.Mystrings with a fresh two-element array
            ' (indices 0 and 1), dropping whatever it held.
            ReDim BasicInfo.Mystrings(1)
            ' The main page is reinitialised only when the main form is already shown; otherwise
            ' no page setup runs here.
            If HuvudFormulär.IsShown = True Then
                InitiateMainPage()
            End If


        End If
    End Sub


    ''' <summary>
    ''' In this edition saving always ends in an error box stating, in Swedish, that files cannot be
    ''' saved in the demo. FileName is ignored and no file is opened.
    ''' </summary>
    Public Sub SaveConfigFile(ByVal FileName As String)
        Dim TxtString As String
        TxtString = ""


        ' The caption joins Application.ProductName with " - Error". The box is modal, so the
        ' caller waits until OK is pressed.
        MessageBox.Show("Detta är en demoversion av programmet. Du kan inte spara filer !", Application.ProductName & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub  '  End Save config file




    ' -------- Save Regulatorer------------------------------------------------------================================================================================-----------
    Private Sub SaveRegulatorer(ByRef objWriter As StreamWriter)
        ' Writes one positional block per controller 0 to 12, then the per-screen layout. Each
        ' controller's first block is 36 value lines plus 5 reserved lines, 41 in all, so this
        ' part fills 13 × 41 = 533 lines. No line names its field, so the line order is the
        ' format: inserting, removing or reordering a line shifts every later value.
        Dim nam As Integer
        For nam = 0 To 12
            objWriter.WriteLine(Reg.Regulator(nam).RegTyp)
            objWriter.WriteLine(Reg.Regulator(nam).KretsNamn)
            objWriter.WriteLine(Reg.Regulator(nam).MA_STATUS)
            objWriter.WriteLine(Reg.Regulator(nam).LE_Status)
            objWriter.WriteLine(Reg.Regulator(nam).Lext)
            objWriter.WriteLine(Reg.Regulator(nam).DR_status)
            objWriter.WriteLine(Reg.Regulator(nam).Mmin)
            objWriter.WriteLine(Reg.Regulator(nam).Mmax)
            objWriter.WriteLine(Reg.Regulator(nam).UtMin)
            objWriter.WriteLine(Reg.Regulator(nam).UtMax)
            objWriter.WriteLine(Reg.Regulator(nam).MO)
            objWriter.WriteLine(Reg.Regulator(nam).Met)
            objWriter.WriteLine(Reg.Regulator(nam).Börvärde)
            objWriter.WriteLine(Reg.Regulator(nam).Bördec)
            objWriter.WriteLine(Reg.Regulator(nam).Ärvärde)
            objWriter.WriteLine(Reg.Regulator(nam).Ärvdec)
            objWriter.WriteLine(Reg.Regulator(nam).Utsignal)
            objWriter.WriteLine(Reg.Regulator(nam).LågLarm)
            objWriter.WriteLine(Reg.Regulator(nam).HögLarm)
            objWriter.WriteLine(Reg.Regulator(nam).LarmFnuttOn)
            objWriter.WriteLine(Reg.Regulator(nam).FF_used)
            objWriter.WriteLine(Reg.Regulator(nam).FF_on)
            objWriter.WriteLine(Reg.Regulator(nam).BiasStatus)
            objWriter.WriteLine(Reg.Regulator(nam).Bias)
            objWriter.WriteLine(Reg.Regulator(nam).Gain)
            objWriter.WriteLine(Reg.Regulator(nam).PBand)
            objWriter.WriteLine(Reg.Regulator(nam).Itid)
            objWriter.WriteLine(Reg.Regulator(nam).Dtid)
            objWriter.WriteLine(Reg.Regulator(nam).UseOwnDfilter)
            objWriter.WriteLine(Reg.Regulator(nam).DFilter)
            objWriter.WriteLine(Reg.Regulator(nam).DBufferSize)
            objWriter.WriteLine(Reg.Regulator(nam).FFGain)
            objWriter.WriteLine(Reg.Regulator(nam).ApplyOutImmediate)
            objWriter.WriteLine(Reg.Regulator(nam).ApplySetPImmediate)
            objWriter.WriteLine(Reg.Regulator(nam).UpdateRateRegleringSetpoint)
            objWriter.WriteLine(Reg.Regulator(nam).UpdateRateBildSetpoint)

            ' The five reserved lines pad each controller record to a fixed length of 41 lines.
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)

        Next nam
        ' Second pass: each controller gets 21 screen blocks (px 0 to 20), 13 × 21 = 273 blocks.
        ' Each block carries areas, visibility, limits, fonts and the screen link for that screen.
        Dim px As Integer
        For nam = 0 To 12
            For px = 0 To 20
                Reg.Regulator(nam).RegAreaPosAndSize.SaveToKonfigfile(objWriter, nam, px)
                objWriter.WriteLine(Reg.Regulator(nam).Synlig(px))
                Reg.Regulator(nam).BorAreaPosandSize.SaveToKonfigfile(objWriter, nam, px)
                Reg.Regulator(nam).UtAreaPosandSize.SaveToKonfigfile(objWriter, nam, px)
                Reg.Regulator(nam).LarmAreaPosandSize.SaveToKonfigfile(objWriter, nam, px)
                Reg.Regulator(nam).PIDAreaPosandSize.SaveToKonfigfile(objWriter, nam, px)
                ' The twelve limit values are not indexed by px, so the same values repeat in all
                ' 21 screen blocks of a controller.
                objWriter.WriteLine(Reg.Regulator(nam).F_max)
                objWriter.WriteLine(Reg.Regulator(nam).F_min)
                objWriter.WriteLine(Reg.Regulator(nam).PB_max)
                objWriter.WriteLine(Reg.Regulator(nam).PB_min)
                objWriter.WriteLine(Reg.Regulator(nam).I_max)
                objWriter.WriteLine(Reg.Regulator(nam).I_min)
                objWriter.WriteLine(Reg.Regulator(nam).D_max)
                objWriter.WriteLine(Reg.Regulator(nam).D_min)
                objWriter.WriteLine(Reg.Regulator(nam).B_max)
                objWriter.WriteLine(Reg.Regulator(nam).B_min)
                objWriter.WriteLine(Reg.Regulator(nam).FF_max)
                objWriter.WriteLine(Reg.Regulator(nam).FF_min)

                ' Each font is followed by its auto flag. SaveFont writes through the same writer,
                ' so its output sits in the sequence between the surrounding values.
                SaveFont(Reg.Regulator(nam).Värden_font(px), objWriter)
                objWriter.WriteLine(Reg.Regulator(nam).Värden_font_auto(px))
                SaveFont(Reg.Regulator(nam).Knappar_font(px), objWriter)
                objWriter.WriteLine(Reg.Regulator(nam).Knappar_font_auto(px))
                SaveFont(Reg.Regulator(nam).PID_Knappar_font(px), objWriter)
                objWriter.WriteLine(Reg.Regulator(nam).PID_Knappar_font_auto(px))

                SaveFont(Reg.Regulator(nam).Borut_Knappar_font(px), objWriter)
                objWriter.WriteLine(Reg.Regulator(nam).Borut_Knappar_font_auto(px))
                SaveFont(Reg.Regulator(nam).Larm_Knappar_font(px), objWriter)
                objWriter.WriteLine(Reg.Regulator(nam).Larm_Knappar_font_auto(px))

                objWriter.WriteLine(Reg.Regulator(nam).BildKoppling(px)) 'Creates a link between screen1 and 2

            Next px
        Next nam

    End Sub


    ' -------- Save Laster------------------------------------------------------================================================================================-----------
    Private Sub SaveLaster(ByRef objWriter As StreamWriter)
        ' Loads and screens both run 1 to 20 here, unlike the 0-based controller and trend loops.
        ' That gives 400 layout blocks first, each with two areas, three per-screen flags, a font
        ' and seven reserved lines.
        Dim n As Integer, px As Integer
        For n = 1 To 20
            For px = 1 To 20

                LastInfo.Last(n).LastLabelArea.SaveToKonfigfile(objWriter, n, px)

                LastInfo.Last(n).LastSetRutaArea.SaveToKonfigfile(objWriter, n, px)

                objWriter.WriteLine(LastInfo.Last(n).Synlig(px))
                objWriter.WriteLine(LastInfo.Last(n).Ram(px))
                objWriter.WriteLine(LastInfo.Last(n).Trans(px))
                SaveFont(LastInfo.Last(n).Font_(px), objWriter)

                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
            Next px
        Next n
        ' Then comes one settings record per load: 15 value lines, 10 sine components of three
        ' lines each, the comment and five reserved lines. That is 51 lines per load and 1020 for
        ' all twenty.
        For n = 1 To 20
            objWriter.WriteLine(LastInfo.Last(n).Auto)
            objWriter.WriteLine(LastInfo.Last(n).Startvärde)
            objWriter.WriteLine(LastInfo.Last(n).Enhet)
            objWriter.WriteLine(LastInfo.Last(n).Min)
            objWriter.WriteLine(LastInfo.Last(n).Max)
            objWriter.WriteLine(LastInfo.Last(n).Minimitid)
            objWriter.WriteLine(LastInfo.Last(n).Maximitid)
            objWriter.WriteLine(LastInfo.Last(n).Minimiändring)
            objWriter.WriteLine(LastInfo.Last(n).Maximiändring)
            objWriter.WriteLine(LastInfo.Last(n).Fördelning)
            objWriter.WriteLine(LastInfo.Last(n).UpdateRate)
            ' Colors are stored as their 32-bit ARGB integer, which keeps alpha; opaque white, for
            ' example, is written as -1.
            objWriter.WriteLine(LastInfo.Last(n).TextColor.ToArgb)
            objWriter.WriteLine(LastInfo.Last(n).BgColor.ToArgb)
            objWriter.WriteLine(LastInfo.Last(n).Decimals)
            objWriter.WriteLine(LastInfo.Last(n).AutoOffset)
            ' All ten sine slots are written whether or not SinusUsed is set, so the record length
            ' never depends on the data.
            For px = 1 To 10
                objWriter.WriteLine(LastInfo.Last(n).SinusUsed(px))
                objWriter.WriteLine(LastInfo.Last(n).SinusAmplitude(px))
                objWriter.WriteLine(LastInfo.Last(n).SinusWaveLength(px))
            Next px
            objWriter.WriteLine(LastInfo.Last(n).Comment)

            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
        Next n


    End Sub


    ' -------- Save Trender------------------------------------------------------================================================================================-----------
    Private Sub SaveTrender(ByRef objWriter As StreamWriter)
        ' Writes trends 0 to 20. Each trend is a five-line header, 21 per-screen blocks, its
        ' texts, titles and axis settings, eight curves, and a closing ruler color with four
        ' reserved lines.
        Dim n As Integer, px As Integer, kx As Integer
        For n = 0 To 20

            objWriter.WriteLine(Trend(n).FontAutoSize_t)
            objWriter.WriteLine(Trend(n).plotarea_bgcolor.ToArgb)
            objWriter.WriteLine(Trend(n).BgColor.ToArgb)
            objWriter.WriteLine(Trend(n).gridcolor.ToArgb)
            objWriter.WriteLine(Trend(n).SkalColor.ToArgb)


            ' Screen blocks run px 0 to 20 here, matching the controller layout rather than the
            ' 1-based loads.
            For px = 0 To 20
                Trend(n).TrendAreaPosAndSize.SaveToKonfigfile(objWriter, n, px)

                objWriter.WriteLine(Trend(n).Pty(px))
                objWriter.WriteLine(Trend(n).Synlig(px))
                SaveFont(Trend(n).FontTextrutor(px), objWriter)
                SaveFont(Trend(n).FontSkalor_Labels(px), objWriter)
                SaveFont(Trend(n).Font_ti(px), objWriter)



                objWriter.WriteLine(Trend(n).MinorTicksPerMajor_y(px))
                objWriter.WriteLine(Trend(n).tickspace_y(px))
                objWriter.WriteLine(Trend(n).MinorTicksPerMajor_x(px))
                objWriter.WriteLine(Trend(n).tickspace_x(px))
                ' The index is BasicInfo.VBild, not px, so all 21 screen blocks of a trend carry
                ' the same AutoAxis entry: the one at index BasicInfo.VBild when saving.
                objWriter.WriteLine(Trend(n).AutoAxis(BasicInfo.VBild))   ' Eventuella tidigare inställningar återges på bild1
                ' för PDA.
                Trend(n).PlotAreaPosAndSize.SaveToKonfigfile(objWriter, n, px)

                objWriter.WriteLine(Trend(n).GridOn(px))
                objWriter.WriteLine(Trend(n).GridType_x(px))
                objWriter.WriteLine(Trend(n).GridType_y(px))

                ' NumPoints closes the screen block, followed by five reserved lines as in the
                ' other sections.
                objWriter.WriteLine(Trend(n).NumPoints(px))
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
            Next px

            ' SaveTrendTexter writes into the same stream at this point, after the per-screen
            ' blocks and before the titles, so its output is part of the trend record.
            SaveTrendTexter(objWriter, Trend(n))

            objWriter.WriteLine(Trend(n).Överskrift)
            objWriter.WriteLine(Trend(n).GTitel)

            objWriter.WriteLine(Trend(n).YMin)
            objWriter.WriteLine(Trend(n).YMax)
            objWriter.WriteLine(Trend(n).XMin)
            objWriter.WriteLine(Trend(n).XRange)
            objWriter.WriteLine(Trend(n).YDecimaler)
            objWriter.WriteLine(Trend(n).XDecimaler)
            objWriter.WriteLine(Trend(n).UpdRate)
            objWriter.WriteLine(Trend(n).ScrollRescaleMargin)
            objWriter.WriteLine(Trend(n).Xtext)
            objWriter.WriteLine(Trend(n).X_enhet)
            objWriter.WriteLine(Trend(n).Ytext)
            ' AntalKurvor is stored, but all eight curve slots are written regardless. Each slot
            ' is 11 value lines and 2 reserved lines, 104 lines per trend.
            objWriter.WriteLine(Trend(n).AntalKurvor)
            For kx = 1 To 8

                objWriter.WriteLine(Trend(n).Kurva(kx).Kurvfarg.ToArgb)
                objWriter.WriteLine(Trend(n).Kurva(kx).Sigtyp)
                objWriter.WriteLine(Trend(n).Kurva(kx).RegSigSpec)
                objWriter.WriteLine(Trend(n).Kurva(kx).Tjocklek)
                objWriter.WriteLine(Trend(n).Kurva(kx).DashStyle)
                objWriter.WriteLine(Trend(n).Kurva(kx).Signummer)

                objWriter.WriteLine(Trend(n).Kurva(kx).Kolumn1_EgenText)
                objWriter.WriteLine(Trend(n).Kurva(kx).Kolumn2_EgenText)
                objWriter.WriteLine(Trend(n).Kurva(kx).Kolumn3_UsedText)
                objWriter.WriteLine(Trend(n).Kurva(kx).AntDec)
                objWriter.WriteLine(Trend(n).Kurva(kx).CVisible)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
            Next kx
            objWriter.WriteLine(Trend(n).Linjalcolor.ToArgb)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)

        Next n
    End Sub


    ' -------- Save ReginfoSettings------------------------------------------------------================================================================================-----------
    Private Sub SaveReginfoSettings(ByRef objWriter As StreamWriter)
        ' Writes info-chart settings for charts 1 to 12, then one set of curve properties shared
        ' by all of them.
        Dim nx As Integer
        Dim px As Integer

        For nx = 1 To 12

            ' Each chart record holds that regulator's plot area (DPlotArea is indexed by nx).
            Reg.RegInfoSettings.DPlotArea.SaveToKonfigfile(objWriter, nx, nx)

            objWriter.WriteLine(Reg.RegInfoSettings.Ymin(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.Ymax(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.DX_Range(nx))

            SaveFont(Reg.RegInfoSettings.Font_g(nx), objWriter)


            objWriter.WriteLine(Reg.RegInfoSettings.SkalColor(nx).ToArgb)
            objWriter.WriteLine(Reg.RegInfoSettings.DSkalColor(nx).ToArgb)
            objWriter.WriteLine(Reg.RegInfoSettings.plotarea_bgcolor(nx).ToArgb)
            objWriter.WriteLine(Reg.RegInfoSettings.DInfoChartBgColor(nx).ToArgb)
            objWriter.WriteLine(Reg.RegInfoSettings.gridcolor(nx).ToArgb)
            objWriter.WriteLine(Reg.RegInfoSettings.GridType_x(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.GridType_y(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.GridOn(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.tickspace_x(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.tickspace_y(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.AutoAxis(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.MinorTicksPerMajor_x(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.MinorTicksPerMajor_y(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.DX_enhet(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.DX_Range(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.ScrollRescaleMargin(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.TrendCreated(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.DX_Range(nx))

            objWriter.WriteLine(Reg.RegInfoSettings.NumPoints(nx))
            objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DLineLength(nx))
            ' Four text slots per chart, each with visibility, text, color, x and y position,
            ' direction and font. All four are written whether or not the slot is visible.
            For px = 1 To 4

                objWriter.WriteLine(Reg.RegInfoSettings.TrendText(nx).Synlig(px))
                objWriter.WriteLine(Reg.RegInfoSettings.TrendText(nx).Text(px))
                objWriter.WriteLine(Reg.RegInfoSettings.TrendText(nx).TextColor(px).ToArgb)
                objWriter.WriteLine(Reg.RegInfoSettings.TrendText(nx).TextPos_x(px))
                objWriter.WriteLine(Reg.RegInfoSettings.TrendText(nx).TextPos_y(px))
                objWriter.WriteLine(Reg.RegInfoSettings.TrendText(nx).TextDir(px))
                SaveFont(Reg.RegInfoSettings.TrendText(nx).TextFont(px), objWriter)

            Next px

        Next nx

        ' These thirteen lines are written once after the loop, so they follow the twelfth chart
        ' record and close the section.
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DMeasThickness)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DLutningThickness)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DduGainThickness)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DduUnfilteredThickness)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DduFinalThickness)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DMeasColor.ToArgb)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DLutningColor.ToArgb)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DduGainColor.ToArgb)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DduUnfilteredColor.ToArgb)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DduFinalColor.ToArgb)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DLineThickness)
        objWriter.WriteLine(Reg.RegInfoSettings.DCurveProperties.DLineColor.ToArgb)
        objWriter.WriteLine(Reg.RegInfoSettings.pty)

    End Sub
End Class
