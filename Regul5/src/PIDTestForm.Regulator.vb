Partial Public Class PIDTestFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label does not follow the regulator by itself; its text changes only when this method
    ''' runs.
    ''' </summary>
    Sub Populate_Label_aktiva_paramvärden_values()
        ' Str always uses a period as decimal mark and puts a leading space before non-negative
        ' numbers, so a gain of 2.34567 shows as "P= 2.346"; Math.Round here rounds exact
        ' midpoints to even.
        Label_aktiva_paramvärden_values.Text = "P=" & Str(Math.Round(CDbl(TempRegulator.Gain), 3)) & "   I=" & Str(Math.Round(CDbl(TempRegulator.Itid), 3)) & "   D=" & Str(Math.Round(CDbl(TempRegulator.Dtid), 3))
    End Sub

    Private Sub RegInfoPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles RegInfoPanel.Paint

    End Sub

    Private Sub PidUserChartControl11_Load(sender As System.Object, e As System.EventArgs) Handles PidUserChartControl11.Load

    End Sub

    Private Sub DInfoPanel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles DInfoPanel.Paint

    End Sub
    ''' <summary>
    ''' Puts the caption of the active parameters to the right of the chart, with the values label
    ''' (filled by Populate_Label_aktiva_paramvärden_values) right under it.
    ''' </summary>
    Sub Place_Labels_Aktiva_Parametrar()
        Label_aktiva_parametrar.Text = "Aktiva parametrar"
        Label_aktiva_parametrar.Left = PidUserChartControl11.Right + 10
        Label_aktiva_parametrar.Top = PidUserChartControl11.Top
        Label_aktiva_paramvärden_values.Left = Label_aktiva_parametrar.Left
        Label_aktiva_paramvärden_values.Top = Label_aktiva_parametrar.Bottom
    End Sub

    ''' <summary>
    ''' Draws the bar panel's scale on StapelPanel's shape layer (or on g), as
    ''' RegSignalInfoFormulär.RitaSkala does on its form: a vertical line at the zero line's X1 from
    ''' the middle of the max label to the middle of the min label, with 11 ticks pointing left (the
    ''' ends and the middle one 10 px long).
    ''' </summary>
    Sub RitaStapelPanelSkala(Optional ByVal g As System.Drawing.Graphics = Nothing)
        Const NumTicks As Integer = 10
        Dim MyTick(NumTicks) As Single
        Dim Xaxis, Ticky, TickStep, TickTop, P, MySize As Single
        Dim MyPen As New System.Drawing.Pen(Color.Black)
        Dim OwnGraphics As Boolean = g Is Nothing
        If OwnGraphics Then g = ShapeContainer2.CreateGraphics
        Dim I As Integer

        Xaxis = ZeroLineShape.X1
        TickTop = StapelMaxLabel.Top + StapelMaxLabel.Height / 2
        Ticky = StapelMinLabel.Bottom - StapelMinLabel.Height / 2
        TickStep = (Ticky - TickTop) / NumTicks
        P = TickTop
        For I = 0 To NumTicks
            MyTick(I) = P
            P += TickStep
        Next
        g.DrawLine(MyPen, Xaxis, TickTop, Xaxis, Ticky)
        For I = 0 To NumTicks
            If I = 0 Or I = 5 Or I = 10 Then
                MySize = Xaxis - 10
            Else
                MySize = Xaxis - 5
            End If
            g.DrawLine(MyPen, Xaxis, MyTick(I), MySize, MyTick(I))
        Next
        MyPen.Dispose()
        If OwnGraphics Then g.Dispose()
    End Sub

    ''' <summary>
    ''' Redraws the bar scale whenever the panel's shape layer (which covers StapelPanel) repaints,
    ''' once Shown has placed the bar objects.
    ''' </summary>
    Private Sub ShapeContainer2_Paint(sender As Object, e As PaintEventArgs) Handles ShapeContainer2.Paint
        If IsShown Then RitaStapelPanelSkala(e.Graphics)
    End Sub

    ''' <summary>
    ''' Starts a test: regulator 0 gets the start set value and output (in manual until the
    ''' controller starts), the process value the ramp start or the sine offset, and the chart starts
    ''' over. The chart tick calls StartController when it reaches time 0 (XZeroCount ticks, the
    ''' part of the window left of 0), and the ramp then moves from Ramp_start to Ramp_slut over Xmax.
    ''' </summary>
    Private Sub StartButton_Click(sender As Object, e As EventArgs) Handles StartButton.Click
        RegPIDTimer.Enabled = False
        With Reg.Regulator(0)
            .Börvärde = PIDtest.RegBörStart
            .Abörvärde = PIDtest.RegBörStart
            .Utsignal = PIDtest.RegOutStart
            .idu = PIDtest.RegOutStart
            .pdu = 0
            .dduFinal = 0
            .MA_STATUS = False
            .CreateDBuffer(False)
            If PIDtest.SimSelection = 1 Then
                .Ärvärde = PIDtest.Ramp_start
            Else
                .Ärvärde = PIDtest.SinusOffset
            End If
            .RequestUpdateBörvärde = True
            .RequestUpdateUtsignal = True
            .RequestUpdateÄrvärde = True
        End With
        PIDtest.SinusLastTick = 0
        PIDtest.SinusAngle = 0
        RegForm(0).Show_MA_status()

        With PidUserChartControl11
            .x = 0
            .cntr = 0
            .InitializeData()
            PIDtest.XCount = 0
            PIDtest.XZeroCount = Math.Max(1, CLng(-PIDtest.Xmin / .samplepoint))
            PIDtest.RampDelta = (PIDtest.Ramp_slut - PIDtest.Ramp_start) * .samplepoint / PIDtest.Xmax
            .Timer2.Enabled = True
        End With

        RegPIDTimer.Interval = Reg.Regulator(0).GetRegleringUpdateInterval
        RegInfoTimer.Interval = 1 / PIDtest.InfoPanelUpdRate * 1000
        StapelPanelTimer.Interval = 1 / PIDtest.StapelPanelUpdRate * 1000
        DInfoPanelTimer.Interval = 1 / PIDtest.DInfoPanelUpdRate * 1000
        RegInfoTimer.Enabled = True
        StapelPanelTimer.Enabled = True
        DInfoPanelTimer.Enabled = True
        RegForm(0).RegBildUpdateTimer.Interval = Reg.Regulator(0).GetBildUpdateInterval
        RegForm(0).RegBildUpdateTimer.Enabled = True

        ScooterCheckBox.Checked = False
        ScooterCheckBox.Enabled = False
        PIDtest.Running = True
    End Sub

    ''' <summary>
    ''' Called by the chart tick once the start delay has run: regulator 0 goes to auto and the
    ''' regulator timer starts, which also lets the chart drive the process value. The regulator's
    ''' tick time is reset so that the first integration step is one timer interval.
    ''' </summary>
    Public Sub StartController()
        Reg.Regulator(0).TickLastTime = BasicInfo.Watch.ElapsedMilliseconds
        Reg.Regulator(0).MA_STATUS = True
        RegForm(0).Show_MA_status()
        RegPIDTimer.Enabled = True
        ApplyDLineAndTextOnOff(PIDtest.DLineVisible)
        If PIDtest.BeepSound Then Beep()
    End Sub

    Private Sub RegPIDTimer_Tick(sender As Object, e As EventArgs) Handles RegPIDTimer.Tick
        Blocks.Reglera(0)
    End Sub

    ''' <summary>
    ''' Refreshes the regulator info panel from the live regulator, and the ruler labels while a test
    ''' runs.
    ''' </summary>
    Private Sub RegInfoTimer_Tick(sender As Object, e As EventArgs) Handles RegInfoTimer.Tick
        UpdateInfoLabels(False)
        If PIDtest.Running Then UpdateScooterLabels()
    End Sub

    Private Sub StapelPanelTimer_Tick(sender As Object, e As EventArgs) Handles StapelPanelTimer.Tick
        StapelPanelInfo.UpdateStapelPanel()
    End Sub

    Private Sub DInfoPanelTimer_Tick(sender As Object, e As EventArgs) Handles DInfoPanelTimer.Tick, DInfoPanel.Resize
        UpdateDInfoPanelLabels()
    End Sub

    ''' <summary>
    ''' Applies the P, I/Bias, D and direction edited in TempRegulator to the live regulator 0,
    ''' with the D filter time Dtid/Dmax as at load, and redraws the settings and info panels.
    ''' </summary>
    Private Sub VerkställButton_Click(sender As Object, e As EventArgs) Handles VerkställButton.Click
        With Reg.Regulator(0)
            .Gain = TempRegulator.Gain
            .PBand = TempRegulator.PBand
            .BiasStatus = TempRegulator.BiasStatus
            .Bias = TempRegulator.Bias
            .Itid = TempRegulator.Itid
            .Dtid = TempRegulator.Dtid
            .DR_status = TempRegulator.DR_status
            .DFilter = .Dtid / PIDtest.Dmax
            .CreateDBuffer(False)
        End With
        ShowPIDSettings()
        SelectDisplayMode()
        PIDTestInfoPanel.SelectDisplayMode()
        StapelPanelInfo.CalcStapelLimits()
    End Sub

    ''' <summary>
    ''' Switches the I box between integral time and bias.
    ''' </summary>
    Private Sub BiasSelectLabel_Click(sender As Object, e As EventArgs) Handles BiasSelectLabel.Click
        TempRegulator.BiasStatus = Not TempRegulator.BiasStatus
        ShowPIDSettings()
    End Sub

    ''' <summary>
    ''' The P, I, D and Dmax boxes store into TempRegulator (PIDtest for Dmax) under the rules of the
    ''' PID settings panel: P-band and Itid above 0, gain and Dtid from 0, any bias. Other text is
    ''' ignored. The values take effect on Verkställ.
    ''' </summary>
    Private Sub P_TextBox_TextChanged(sender As Object, e As EventArgs) Handles P_TextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(P_TextBox.Text)
        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)
            If Reg.PBandUsed Then
                If TheValue > 0 Then TempRegulator.PBand = TheValue
            Else
                If TheValue >= 0 Then TempRegulator.Gain = TheValue
            End If
        End If
    End Sub

    Private Sub I_TextBox_TextChanged(sender As Object, e As EventArgs) Handles I_TextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(I_TextBox.Text)
        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)
            If TempRegulator.BiasStatus Then
                TempRegulator.Bias = TheValue
            ElseIf TheValue > 0 Then
                TempRegulator.Itid = TheValue
            End If
        End If
    End Sub

    Private Sub D_TextBox_TextChanged(sender As Object, e As EventArgs) Handles D_TextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(D_TextBox.Text)
        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)
            If TheValue >= 0 Then TempRegulator.Dtid = TheValue
            DmaxTextBox.Enabled = TempRegulator.Dtid > 0
        End If
    End Sub

    Private Sub DmaxTextBox_TextChanged(sender As Object, e As EventArgs) Handles DmaxTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(DmaxTextBox.Text)
        If IsNumeric(Value) Then
            If Convert.ToSingle(Value) > 0 Then PIDtest.Dmax = Convert.ToSingle(Value)
        End If
    End Sub

    ''' <summary>
    ''' Start values of the regulator's set value and output, in percent (0 to 100).
    ''' </summary>
    Private Sub RegBörStartTextBox_TextChanged(sender As Object, e As EventArgs) Handles RegBörStartTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(RegBörStartTextBox.Text)
        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)
            If TheValue >= 0 And TheValue <= 100 Then PIDtest.RegBörStart = TheValue
        End If
    End Sub

    Private Sub RegOutStartTextBox_TextChanged(sender As Object, e As EventArgs) Handles RegOutStartTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(RegOutStartTextBox.Text)
        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)
            If TheValue >= 0 And TheValue <= 100 Then PIDtest.RegOutStart = TheValue
        End If
    End Sub

    ''' <summary>
    ''' Sine input: amplitude (peak to peak) from 0, wavelength in seconds above 0, offset 0 to 100.
    ''' </summary>
    Private Sub SinusAmplitudeTextBox_TextChanged(sender As Object, e As EventArgs) Handles SinusAmplitudeTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(SinusAmplitudeTextBox.Text)
        If IsNumeric(Value) Then
            If Convert.ToSingle(Value) >= 0 Then PIDtest.SinusAmplitude = Convert.ToSingle(Value)
        End If
    End Sub

    Private Sub SinusWaveLengthTextBox_TextChanged(sender As Object, e As EventArgs) Handles SinusWaveLengthTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(SinusWaveLengthTextBox.Text)
        If IsNumeric(Value) Then
            If Convert.ToSingle(Value) > 0 Then PIDtest.SinusWaveLength = Convert.ToSingle(Value)
        End If
    End Sub

    Private Sub SinusOffsetTextBox_TextChanged(sender As Object, e As EventArgs) Handles SinusOffsetTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(SinusOffsetTextBox.Text)
        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)
            If TheValue >= 0 And TheValue <= 100 Then PIDtest.SinusOffset = TheValue
        End If
    End Sub

    Private Sub RadioButtonRamp_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonRamp.CheckedChanged, RadioButtonSinus.CheckedChanged
        If RadioButtonRamp.Checked Then
            PIDtest.SimSelection = 1
        Else
            PIDtest.SimSelection = 2
        End If
        SetSimulationType(PIDtest.SimSelection)
    End Sub

    ''' <summary>
    ''' Curve check box N (1 to 6, the digit in its name) switches curve N and its ruler label.
    ''' </summary>
    Private Sub Kurva_Visible_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Kurva_1_Visible_CheckBox.CheckedChanged,
            Kurva_2_Visible_CheckBox.CheckedChanged, Kurva_3_Visible_CheckBox.CheckedChanged, Kurva_4_Visible_CheckBox.CheckedChanged,
            Kurva_5_Visible_CheckBox.CheckedChanged, Kurva_6_Visible_CheckBox.CheckedChanged
        Dim Box As CheckBox = CType(sender, CheckBox)
        Dim Index As Integer = CInt(Box.Name.Substring(6, 1))
        PIDtest.CurveVisible(Index) = Box.Checked
        PidUserChartControl11.SetCurveOnOff(Index, Box.Checked)
        SetScooterLabelsOnOff()
    End Sub

    Private Sub DLineCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles DLineCheckBox.CheckedChanged
        PIDtest.DLineVisible = DLineCheckBox.Checked
        SetDInfoPanelVisible(PIDtest.DLineVisible)
        ApplyDLineAndTextOnOff(PIDtest.DLineVisible)
        PidUserChartControl11.UpdateDraw()
    End Sub

    Private Sub ScooterCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ScooterCheckBox.CheckedChanged
        PIDtest.ScooterOn = ScooterCheckBox.Checked
        ApplyScooterOnOff(PIDtest.ScooterOn)
        If PIDtest.ScooterOn Then UpdateScooterLabels()
    End Sub

    ''' <summary>
    ''' The ruler is dragged with the left button; the labels follow it and are set again on release.
    ''' </summary>
    Private Sub PidUserChartControl11_MouseMove(sender As Object, e As MouseEventArgs) Handles PidUserChartControl11.MouseMove
        If PIDtest.ScooterOn And e.Button = MouseButtons.Left Then UpdateScooterLabels()
    End Sub

    Private Sub PidUserChartControl11_MouseUp(sender As Object, e As MouseEventArgs) Handles PidUserChartControl11.MouseUp
        If PIDtest.ScooterOn Then UpdateScooterLabels()
    End Sub

    ''' <summary>
    ''' Widen or narrow the right Y scale (P, I and D curves) by Yaxis3RangeStep at each end;
    ''' narrowing stops while |YminD| is not above the step.
    ''' </summary>
    Private Sub UpButton_Click(sender As Object, e As EventArgs) Handles UpButton.Click
        PIDtest.YminD -= PIDtest.Yaxis3RangeStep
        PIDtest.YmaxD += PIDtest.Yaxis3RangeStep
        ApplyYaxis3Range()
    End Sub

    Private Sub DownButton_Click(sender As Object, e As EventArgs) Handles DownButton.Click
        If Math.Abs(PIDtest.YminD) > PIDtest.Yaxis3RangeStep Then
            PIDtest.YminD += PIDtest.Yaxis3RangeStep
            PIDtest.YmaxD -= PIDtest.Yaxis3RangeStep
        End If
        ApplyYaxis3Range()
    End Sub

    Sub ApplyYaxis3Range()
        PidUserChartControl11.pTransform3.ScaleStartY = PIDtest.YminD
        PidUserChartControl11.pTransform3.ScaleStopY = PIDtest.YmaxD
        PidUserChartControl11.yaxis3.AxisMin = PIDtest.YminD
        PidUserChartControl11.yaxis3.AxisMax = PIDtest.YmaxD
        PidUserChartControl11.UpdateDraw()
    End Sub

    ''' <summary>
    ''' Screen print: the form's image is printed landscape on the default printer, as the main
    ''' window's Bildskärmskopia does.
    ''' </summary>
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        m_PrintBitmap = GetFormImage()
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        m_PrintDocument.DefaultPageSettings.Landscape = True
        m_PrintDocument.Print()
    End Sub

    ''' <summary>
    ''' Scales m_PrintBitmap into the margins, keeping its aspect ratio, centred vertically.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim limit As New Size(e.MarginBounds.Width, e.MarginBounds.Height)
        Dim resizedimg As Image = HuvudFormulär.ResizeImage(m_PrintBitmap, limit, True)
        e.Graphics.DrawImage(resizedimg, CInt(e.MarginBounds.X / 2), e.MarginBounds.Y + (e.MarginBounds.Height - resizedimg.Height) \ 2)
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Copies the form's client area with BitBlt from me_gr into a new bitmap.
    ''' </summary>
    Public Function GetFormImage() As Bitmap
        ' A Graphics covers the window at the size it had when it was made, so it is made anew.
        me_gr = Me.CreateGraphics()
        Dim bm As New Bitmap(ClientSize.Width, ClientSize.Height, me_gr)
        Dim bm_gr As Graphics = Graphics.FromImage(bm)
        Dim bm_dc As IntPtr = bm_gr.GetHdc()
        Dim me_dc As IntPtr = me_gr.GetHdc
        BitBlt(bm_dc, 0, 0, ClientSize.Width, ClientSize.Height, me_dc, 0, 0, SRCCOPY)
        me_gr.ReleaseHdc(me_dc)
        bm_gr.ReleaseHdc(bm_dc)
        Return bm
    End Function
End Class
