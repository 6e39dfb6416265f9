' Regulator panels and the PID test: the PID test run (ramp and sine), its P/I/D edits with
' Verkställ, a regulator panel's setpoint and manual output, and the PID rule (Blocks.Reglera).
Public Class PIDTests

    ' The shipped configuration, read as HMeny_Load reads it.
    Private Shared Sub LoadDefaultKfg()
        If RegModul.PIDtest Is Nothing Then ConfigTests.LoadShipped()
    End Sub

    ' Opens the PID test as HMeny's PID button does (Show instead of ShowDialog), with a short
    ' 0..20 s window of 0.1 s samples so that the controller starts on the first chart tick.
    Private Shared Function OpenPidTest() As PIDTestFormulär
        LoadDefaultKfg()
        RegModul.PidTestForm = New PIDTestFormulär
        RegModul.PidTestForm.Show()
        Application.DoEvents()
        RegModul.PIDtest.Xmin = 0 : RegModul.PIDtest.Xmax = 20 : RegModul.PIDtest.NumPoints = 200
        Return RegModul.PidTestForm
    End Function

    Private Shared Sub Pump(ByVal ms As Integer)
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    <Fact>
    Public Sub PidTestRunMovesTheRegulatorAgainstARamp()
        Dim f = OpenPidTest()
        f.RampStartTextBox.Text = "20" : f.RampSlutTextBox.Text = "80"
        f.RegBörStartTextBox.Text = "50" : f.RegOutStartTextBox.Text = "30"
        f.StartButton.PerformClick()
        Dim r = RegModul.Reg.Regulator(0)
        Assert.True(RegModul.PIDtest.Running)
        Assert.Equal(20.0F, r.Ärvärde)
        Assert.Equal(50.0F, r.Börvärde)
        Pump(1500)
        ' StartController put the regulator in auto; the ramp (3 %/s) raised the process value and
        ' the regulator moved its output away from the start value.
        Assert.True(r.MA_STATUS)
        Assert.True(f.RegPIDTimer.Enabled)
        Assert.InRange(r.Ärvärde, 20.5F, 79.0F)
        Assert.NotEqual(30.0F, r.Utsignal)
        ' The slope line sits on the newest process-value sample (history index 0).
        Assert.Equal(f.PidUserChartControl11.x, f.PidUserChartControl11.DTrendLastPoint.X)
        f.CloseButton.PerformClick()
    End Sub

    <Fact>
    Public Sub BarPanelShowsTheConfiguredAndEditedLimits()
        Dim f = OpenPidTest()
        ' The configuration holds the max row before the min row.
        Assert.Equal(100.0F, RegModul.PIDtest.MaxLimit)
        Assert.Equal(-100.0F, RegModul.PIDtest.MinLimit)
        Assert.Equal(" 100", f.StapelMaxLabel.Text)
        Dim Temp As ClassPIDTest = RegModul.BasicMethod.CloneViaSerialization(RegModul.PIDtest)
        Temp.ScooterLabel = RegModul.PIDtest.ScooterLabel
        Dim s As New PIDTestSetupFormulär(Temp, RegModul.RegForm(0))
        s.Show()
        Assert.Equal("100", s.MaxTextBox.Text)
        s.MaxTextBox.Text = "80" : s.MinTextBox.Text = "30"
        s.ApplyButton.PerformClick()
        Assert.Equal(80.0F, RegModul.PIDtest.MaxLimit)
        Assert.Equal(" 80", f.StapelMaxLabel.Text)
        Assert.Equal(" 30", f.StapelMinLabel.Text)
        s.AvbrytButton.PerformClick()
        f.CloseButton.PerformClick()
    End Sub

    ' Bias mode with P 50 and Bias 50: the I bar stands for the Bias, as tall as the P bar.
    <Fact>
    Public Sub BiasModeIBarShowsTheBias()
        Dim f = OpenPidTest()
        With RegModul.Reg.Regulator(0)
            .BiasStatus = True : .Bias = 50 : .idu = 0 : .pdu = 50
        End With
        Try
            f.StapelPanelInfo.UpdateStapelPanel()
            Assert.Equal(f.PStapelLabel.Top, f.IStapelLabel.Top)
            Assert.Equal(f.PStapelLabel.Height, f.IStapelLabel.Height)
        Finally
            RegModul.Reg.Regulator(0).BiasStatus = False
            f.CloseButton.PerformClick()
        End Try
    End Sub

    ' The configuration's P/I/D scale (-50 to 50) stands the right way up, and ↑ widens it.
    <Fact>
    Public Sub PidScaleIsTheRightWayUpAndUpWidensIt()
        ConfigTests.LoadShipped()
        Dim f = OpenPidTest()
        f.UpButton.PerformClick()
        Dim Axis = f.PidUserChartControl11.yaxis3
        Assert.True(Axis.AxisMin < -50 And Axis.AxisMax > 50)
        f.CloseButton.PerformClick()
    End Sub

    ' HMeny → PID-test, Start, then Avsluta during the run: the closed test stops running.
    <Fact>
    Public Sub AvslutaDuringARunStopsTheTest()
        LoadDefaultKfg()
        Dim Meny As HMeny = Global.Regul5.My.MyProject.Forms.HMeny
        Dim f As PIDTestFormulär = Nothing
        StartMenuTests.Dialogs(Sub() Meny.Show())
        StartMenuTests.Dialogs(Sub() Meny.PID_Button.PerformClick(),
                               Sub(d)
                                   f = CType(d, PIDTestFormulär)
                                   f.StartButton.PerformClick()
                                   f.CloseButton.PerformClick()
                               End Sub)
        Meny.Hide()
        Assert.False(f.PidUserChartControl11.Timer2.Enabled)
    End Sub

    ' Inställningar → a trend text → Verkställ, Stäng, then Verkställ twice in the trend setup: the
    ' test form still lays out its value labels, and they show the running values.
    <Fact>
    Public Sub TrendTextVerkställKeepsTheValueLabels()
        Dim f = OpenPidTest()
        Dim Shown As Label = RegModul.PIDtest.ScooterLabel(1)    ' the setpoint's, on the form
        Dim s As New PIDTrendSetupFormulär
        s.Show()
        Dim t As New PIDtestTrendTexterSetupFormulär(1, s, s.PIDtestTemp)
        t.Show()
        t.ApplyButton.PerformClick()
        t.AvbrytButton.PerformClick()
        s.ApplyButton.PerformClick()
        s.ApplyButton.PerformClick()
        s.AvbrytButton.PerformClick()
        f.Width += 10                    ' Resize places the value labels again
        f.RegBörStartTextBox.Text = "50"
        f.StartButton.PerformClick()
        Pump(1000)
        Dim r = RegModul.Reg.Regulator(0)
        Assert.Equal(FormatNumber(50, r.Bördec), Shown.Text)
        f.CloseButton.PerformClick()
    End Sub

    ' Setup → Egenskaper för trend, X max 40, Verkställ: the right P/I/D scale stays at the right
    ' end of the time axis.
    <Fact>
    Public Sub RightPidScaleFollowsANewXMax()
        Dim f = OpenPidTest()
        Dim s As New PIDTrendSetupFormulär
        s.Show()
        s.Xmax_textbox.Text = "40"
        s.ApplyButton.PerformClick()
        s.AvbrytButton.PerformClick()
        Assert.Equal(f.PidUserChartControl11.pTransform3.ScaleStopX, f.PidUserChartControl11.yaxis3.AxisIntercept)
        f.CloseButton.PerformClick()
    End Sub

    ' The shipped layout puts the panel with the ramp end, the sine choice and Start on the screen,
    ' and the info, bar and D-info panels clear of each other and of the active parameters.
    <Fact>
    Public Sub ShippedLayoutShowsTheStartPanel()
        ConfigTests.LoadShipped()
        Dim f = OpenPidTest()
        ' Within the form and within a screen's width from the form's left edge (Mono without a
        ' window manager moves each new window further right).
        Assert.InRange(f.Panel1.Right, 0, Math.Min(f.ClientSize.Width, Screen.PrimaryScreen.Bounds.Width))
        Dim Info = f.RegInfoPanel.Bounds
        Assert.False(Info.IntersectsWith(f.Label_aktiva_paramvärden_values.Bounds) Or Info.IntersectsWith(f.StapelPanel.Bounds))
        Assert.False(f.Panel1.Bounds.IntersectsWith(f.StapelPanel.Bounds) Or f.DInfoPanel.Bounds.IntersectsWith(f.StapelPanel.Bounds))
        ' The D-info panel holds its four values and the line under them.
        Assert.True(f.DInfoPanel.Controls.Cast(Of Control)().All(Function(c) f.DInfoPanel.ClientRectangle.Contains(c.Bounds)))
        f.CloseButton.PerformClick()
    End Sub

    <Fact>
    Public Sub PanelLabelsAreHighEnoughForTheirText()
        ' The compiler's Sub Main sets GDI text rendering before it makes My.Application.
        Application.SetCompatibleTextRenderingDefault(False)
        Dim App As New Global.Regul5.My.MyApplication()
        Dim f = OpenPidTest()
        Assert.InRange(f.PLabel.Height, f.PLabel.Font.Height + 2, 100)
        ' Setup -> Egenskaper för trend: each one-line caption holds its text (X min ... Antal punkter i kurvan).
        Dim s As New PIDTrendSetupFormulär
        s.Show()
        For Each t In s.Controls.OfType(Of Label)().Where(Function(x) x.Visible AndAlso x.Text <> "" AndAlso x.Height < 25)
            Assert.InRange(t.ClientSize.Height, CInt(Math.Ceiling(t.CreateGraphics().MeasureString(t.Text, t.Font, t.ClientSize.Width).Height)), 100)
        Next
        s.Dispose()
        f.CloseButton.PerformClick()
        ' Egenskaper -> Färger: a caption holds its whole line (Mono draws none it can't hold whole).
        Dim c As New FärgEgenskaperFormulär
        c.Show()
        Dim l = c.Controls.OfType(Of Label)().First(Function(x) x.Text = "Bakgrund")
        Assert.InRange(l.ClientSize.Height, CInt(Math.Ceiling(l.CreateGraphics().MeasureString(l.Text, l.Font).Height)), 100)
        c.Dispose()
    End Sub

    <Fact>
    Public Sub DInfoOpensForAnyRegulator()
        LoadDefaultKfg()
        RegModul.Reg.RegInfoSettings.TrendCreated(5) = False
        Dim d As New DInfoTrendChartFormulär(5)
        d.Show()
        Application.DoEvents()
        Assert.True(RegModul.Reg.RegInfoSettings.TrendCreated(5))   ' the chart was set up
        Assert.StartsWith("Information om D-värdet", d.Text)         ' and Load ran to its end
        d.Close()
    End Sub

    ' From a regulator's values window (a PID with a D time): D-Info's window keeps its check boxes
    ' and Stäng clear of the chart, shows each value label whole, and Stäng closes it.
    <Fact>
    Public Sub DInfoFromTheRegulatorValuesShowsItsControlsAndClosesWithStäng()
        ConfigTests.LoadShipped()
        Dim Dtid As Single = RegModul.Reg.Regulator(3).Dtid, Clear, Whole As Boolean
        RegModul.Reg.Regulator(3).Dtid = 10
        Dim r As New RegSignalInfoFormulär(3)
        Try
            r.Show()
            Application.DoEvents()
            StartMenuTests.Dialogs(Sub() r.D_InfoButton.PerformClick(),
                Sub(f)
                    Dim d As DInfoTrendChartFormulär = CType(f, DInfoTrendChartFormulär), Chart As Rectangle = d.DInfoTrendUserChartControl1.Bounds
                    Clear = Not Chart.IntersectsWith(d.CloseButton.Bounds) And d.Controls.OfType(Of CheckBox)().All(Function(c) Not Chart.IntersectsWith(c.Bounds))
                    Dim Labels = d.Panel1.Controls.OfType(Of Label)().ToList()
                    Whole = Labels.All(Function(l) d.Panel1.ClientRectangle.Contains(l.Bounds) And Labels.All(Function(o) o Is l OrElse Not o.Bounds.IntersectsWith(l.Bounds)))
                    d.CloseButton.PerformClick()
                End Sub)
            Assert.True(Clear)
            Assert.True(Whole)
            Assert.True(RegModul.DInfoTrendChartForm.IsDisposed)
        Finally
            RegModul.Reg.Regulator(3).Dtid = Dtid
            r.Dispose()
        End Try
    End Sub

    ' A regulator's values window with Min 0 (zero at the bottom of the scale) and a P part of 0:
    ' it opens and draws its bars.
    <Fact>
    Public Sub RegulatorValuesOpenWithMinLimitZero()
        ConfigTests.LoadShipped()
        Dim MinLimit As Single = RegModul.Reg.RegInfoSettings.MinLimit
        RegModul.Reg.RegInfoSettings.MinLimit = 0
        RegModul.Reg.Regulator(3).pdu = 0
        Dim r As New RegSignalInfoFormulär(3)
        Try
            r.Show()
            Application.DoEvents()
            Assert.Equal("Öppnar fönster med detaljerad information om regulatorn.", r.ToolTip1.GetToolTip(r.InfoButton))   ' Load ran to its end
        Finally
            RegModul.Reg.RegInfoSettings.MinLimit = MinLimit
            r.Dispose()
        End Try
    End Sub

    ' D-info with the sine chosen as its input, closed otherwise than by Stäng (Alt+F4): the D input
    ' goes back to the measured value.
    <Fact>
    Public Sub DInfoClosedByAltF4GoesBackToTheMeasuredValue()
        LoadDefaultKfg()
        Dim d As New DInfoTrendChartFormulär(3)
        d.Show()
        Application.DoEvents()
        Dim Sinus As RadioButton = d.NyGroupBox1.Controls.OfType(Of RadioButton)().Single(Function(b) b.Text = "Sinus")
        Sinus.PerformClick()
        Assert.True(RegModul.Reg.RegInfoSettings.DMeasSinusSelection)
        d.Close()
        Assert.False(RegModul.Reg.RegInfoSettings.DMeasSinusSelection)
    End Sub

    ' D-info: once the chart scrolls on past its 120 s, the red D scale stays at the plot's right edge
    ' (after a resize and after ↑ too) and its zero line within the plot.
    <Fact>
    Public Sub DInfoScaleKeepsItsPlaceWhenTheChartScrolls()
        LoadDefaultKfg()
        Dim d As New DInfoTrendChartFormulär(3)
        d.Show()
        Dim c = d.DInfoTrendUserChartControl1
        For i = 1 To 400 : c.AddDataToTrendCurves(3) : Next
        c.Refresh()
        d.Width += 100
        c.UpButton.PerformClick()
        c.Refresh()
        Dim DScale As com.quinncurtis.chart2dnet.LinearAxis = c.GetType().GetField("yaxis3", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c)
        Assert.Equal(c.pTransform3.ScaleStopX, DScale.AxisIntercept)
        Assert.Equal(c.pTransform3.ScaleStartX, c.xaxis3.AxisMin)
        d.Close()
    End Sub

    <Fact>
    Public Sub PidTestRunFollowsASine()
        Dim f = OpenPidTest()
        f.RadioButtonSinus.Checked = True
        Assert.Equal(2, RegModul.PIDtest.SimSelection)
        Assert.True(f.SinusAmplitudeTextBox.Enabled)
        Assert.False(f.RampStartTextBox.Enabled)
        f.SinusOffsetTextBox.Text = "60" : f.SinusAmplitudeTextBox.Text = "10" : f.SinusWaveLengthTextBox.Text = "2"
        f.StartButton.PerformClick()
        Assert.Equal(60.0F, RegModul.Reg.Regulator(0).Ärvärde)
        Pump(1200)
        Dim v = RegModul.Reg.Regulator(0).Ärvärde
        Assert.InRange(v, 54.99F, 65.01F)
        Assert.NotEqual(60.0F, v)
        f.CloseButton.PerformClick()
    End Sub

    <Fact>
    Public Sub PidEditsTakeEffectOnVerkställ()
        Dim f = OpenPidTest()
        Dim r = RegModul.Reg.Regulator(0)
        Dim dr = r.DR_status
        Dim g As Integer = CInt(r.Gain) + 2
        Dim SavedPBand = RegModul.Reg.PBandUsed
        RegModul.Reg.PBandUsed = False
        Try
            f.ShowPIDSettings()
            f.P_TextBox.Text = CStr(g) : f.D_TextBox.Text = "1" : f.DmaxTextBox.Text = "4"
            f.DirRevButton.PerformClick()
            Assert.NotEqual(CSng(g), r.Gain)
            f.VerkställButton.PerformClick()
            Assert.Equal(CSng(g), r.Gain)
            Assert.Equal(1.0F, r.Dtid)
            Assert.Equal(0.25F, r.DFilter)           ' Dtid / Dmax
            Assert.Equal(If(dr = 1, -1.0F, 1.0F), r.DR_status)
            Assert.Contains("P= " & g, f.Label_aktiva_paramvärden_values.Text)
        Finally
            RegModul.Reg.PBandUsed = SavedPBand
            f.CloseButton.PerformClick()
        End Try
    End Sub

    <Fact>
    Public Sub DFilterBufferSizeTooLargeTurnsRedAndKeepsTheSize()
        LoadDefaultKfg()
        Dim r As New ClassRegulator(1)
        r.DBufferSize = 10
        Dim f As New DFilterFormulär(r)
        f.Show()
        f.DBufferSizeTextBox.Text = "99999999999"
        StartMenuTests.Raise(f.DBufferSizeTextBox, "OnLostFocus", EventArgs.Empty)
        Assert.Equal(Color.Red, f.DBufferSizeTextBox.BackColor)
        f.OKKnapp.PerformClick()
        Assert.Equal(10, r.DBufferSize)
    End Sub

    <Fact>
    Public Sub RegulatorPanelSetpointAndManualOutputChangeTheRegulator()
        LoadDefaultKfg()
        Const n As Integer = 1
        If RegModul.RegForm(n) Is Nothing Then RegModul.RegForm(n) = New RegulatorFormulär(n)
        Dim r = RegModul.Reg.Regulator(n)
        r.LE_Status = False
        RegModul.BasicInfo.DDummyCounter = 0     ' the demo allows five changes; this test makes one
        Dim bf As New BorFormulär(n)
        bf.Show()
        bf.BorText.Text = CStr(30 * r.Slope + r.Offset)
        bf.VerkställKnapp.PerformClick()
        Assert.Equal(30.0F, r.Börvärde, 3)
        Assert.Equal(r.Börvärde, r.Abörvärde)
        bf.Dispose()
        Dim uf As New UtFormulär(n)
        uf.Show()
        uf.UtTextBox.Text = "42"
        uf.VerkställKnapp.PerformClick()
        Assert.Equal(42.0F, r.Utsignal)
        uf.Dispose()
    End Sub

    ' A load (Min 20, Max 120) whose random step drives its percent value below 0 stops at 0 %.
    <Fact>
    Public Sub LoadStepBelowZeroStopsAtZeroPercent()
        LoadDefaultKfg()
        Const n As Integer = 20
        Dim saved = RegModul.LastInfo.Last(n), savedMode = RegModul.BasicInfo.PMode
        Dim l As New ClassLaster(n)
        l.Min = 20 : l.Max = 120 : l.Slope = 1 : l.Offset = 20
        l.Värde = 10 : l.VärdeExSinus = 10 : l.Startvärde = 0
        l.Minimiändring = 30 : l.Maximiändring = 30 : l.Fördelning = 0 : l.TimeLeft = -1 : l.UpdateTime = 1
        RegModul.LastInfo.Last(n) = l
        RegModul.BasicInfo.PMode = 1
        Try
            l.HandleAutoTimerTick()
            Assert.Equal(0.0F, l.Värde)
        Finally
            RegModul.LastInfo.Last(n) = saved
            RegModul.BasicInfo.PMode = savedMode
        End Try
    End Sub

    ' A PI/PID regulator (RegTyp 2) set up in code on slot 8, restored afterwards.
    Private Shared Function WithTestRegulator(ByVal body As Action(Of ClassRegulator)) As Boolean
        Const n As Integer = 8
        Dim saved = RegModul.Reg.Regulator(n)
        Dim savedPBand = RegModul.Reg.PBandUsed
        If RegModul.RegForm(n) Is Nothing Then RegModul.RegForm(n) = New RegulatorFormulär(n)
        Dim r As New ClassRegulator(n)
        r.RegTyp = RegulatorTypeEnum.PID_Reg : r.Gain = 2 : r.Itid = 0 : r.Dtid = 0 : r.DR_status = 1
        r.UtMin = 0 : r.UtMax = 100 : r.Börvärde = 50 : r.Ärvärde = 60
        RegModul.Reg.Regulator(n) = r
        RegModul.Reg.PBandUsed = False
        Try
            body(r)
        Finally
            RegModul.Reg.Regulator(n) = saved
            RegModul.Reg.PBandUsed = savedPBand
        End Try
        Return True
    End Function

    ' Lets Reglera see Seconds since its previous call.
    Private Shared Sub Elapse(ByVal r As ClassRegulator, ByVal Seconds As Single)
        r.TickLastTime = RegModul.BasicInfo.Watch.ElapsedMilliseconds - CLng(Seconds * 1000)
    End Sub

    <Fact>
    Public Sub PRuleFollowsTheDirectionAndManualTracksBumplessly()
        WithTestRegulator(
            Sub(r)
                r.Utsignal = 40 : r.MA_STATUS = False
                RegModul.Blocks.Reglera(8)
                Assert.Equal(20.0F, r.pdu)          ' direct: (60 - 50) * 2
                Assert.Equal(20.0F, r.idu)          ' manual: I holds output - P
                Assert.Equal(40.0F, r.Utsignal)
                r.DR_status = -1
                RegModul.Blocks.Reglera(8)
                Assert.Equal(-20.0F, r.pdu)         ' reverse
                r.MA_STATUS = True
                RegModul.Blocks.Reglera(8)
                Assert.Equal(40.0F, r.Utsignal)     ' to auto without a bump
                r.Ärvärde = 70
                RegModul.Blocks.Reglera(8)
                Assert.Equal(20.0F, r.Utsignal)     ' P: 60 - 40
            End Sub)
    End Sub

    <Fact>
    Public Sub IntegratesOverTimeFiltersDAndClampsWithAntiWindup()
        WithTestRegulator(
            Sub(r)
                r.Gain = 1 : r.Itid = 10 : r.MA_STATUS = True : r.idu = 50 : r.UtMax = 80
                Elapse(r, 2)
                RegModul.Blocks.Reglera(8)
                Assert.InRange(r.idu, 51.99F, 52.05F)   ' 50 + 10 / 10 * 2 s
                Assert.InRange(r.Utsignal, 61.99F, 62.05F)
                r.Dtid = 2 : r.DFilter = 0.5 : r.Lutning = 3 : r.Ärvärde = 50
                Elapse(r, 0.5)
                RegModul.Blocks.Reglera(8)
                Assert.Equal(6.0F, r.dduUnfiltered)      ' Dtid * Gain * slope
                Assert.InRange(r.dduFinal, 2.99F, 3.02F) ' 0.5 / (0.5 + 0.5) of the step
                r.Dtid = 0 : r.Ärvärde = 90
                RegModul.Blocks.Reglera(8)
                Assert.Equal(80.0F, r.Utsignal)          ' clamped to UtMax
                Assert.Equal(40.0F, r.idu)               ' I reset so P + I sits on the limit
                r.UseOwnDfilter = True : r.NewDBufferSize = 2 : r.CreateDBuffer(True)
                For Each t In {1000, 1000, 1000} : r.SaveToDBuffer(8, 5, t) : Next
                Assert.Equal(0.0F, r.Lutning)            ' samples at one time give no slope
                For Each t In {2000, 3000} : r.SaveToDBuffer(8, 5, t) : Next
                r.SaveToDBuffer(8, 8, 4000)
                Assert.Equal(1.5F, r.Lutning)            ' fitted over all three slots
            End Sub)
    End Sub

End Class
