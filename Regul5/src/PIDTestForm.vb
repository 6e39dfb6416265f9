Option Strict Off
Option Explicit On

Imports com.quinncurtis.rtgraphnet
Imports System.Drawing.Printing

Partial Public Class PIDTestFormulär
    Inherits System.Windows.Forms.Form

    Friend WithEvents SinusAmplitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SinusOffsetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DLineCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DInfoPanel As System.Windows.Forms.Panel
    Friend WithEvents DduFinalLabel As System.Windows.Forms.Label
    Friend WithEvents DFltTidLabel As System.Windows.Forms.Label
    Friend WithEvents DDUnfilteredLabel As System.Windows.Forms.Label
    Friend WithEvents DduAfterGainLabel As System.Windows.Forms.Label
    Friend WithEvents DTidLabel As System.Windows.Forms.Label
    Friend WithEvents GainLabel As System.Windows.Forms.Label
    Friend WithEvents LutLabel As System.Windows.Forms.Label
    Friend WithEvents DInfoPanelTimer As System.Windows.Forms.Timer
    Friend WithEvents ScooterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PIDSettingsPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents UtLabel As System.Windows.Forms.Label
    Friend WithEvents Label_aktiva_parametrar As System.Windows.Forms.Label
    Friend WithEvents Label_aktiva_paramvärden_values As System.Windows.Forms.Label
    Friend WithEvents PidUserChartControl11 As PIDUserChartControl1
    Public WithEvents m_PrintDocument As PrintDocument

    ''' <summary>
    ''' The load order matters: the trend chart is initialized before its plot area and
    ''' configuration are applied, and the regulator form exists before it is placed and drawn.
    ''' PopulateForm places Panel1 beside RegInfoPanel, so it runs after ApplyRegInfoPanelposition
    ''' and SetRegInfoPanelSize.
    ''' </summary>
    Private Sub PIDTestForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Ctrl As Control

        Text = "PID-test"
        BackColor = Color.Azure

        PidUserChartControl11.Left = 1
        PidUserChartControl11.Top = 1
        PidUserChartControl11.Width = Me.ClientRectangle.Width
        PidUserChartControl11.Height = Me.ClientRectangle.Height

        ' Initialize decendants of ClassBasicInfoObject
        PIDTestInfoPanel = New ClassPIDtestInfoPanel

        TempRegulator = New ClassRegulator(0)
        ' TempRegulator is a serialized copy of Reg.Regulator(0), taken before the live
        ' regulator's DFilter, D buffer and RegTyp are changed below. Edits made through the text
        ' boxes therefore start from the values the regulator had before this form opened.
        TempRegulator = CType(BasicMethod.CloneViaSerialization(Reg.Regulator(0)), ClassRegulator)

        ' The live D filter time follows the rule shown in the Dfilter tooltip, e.g. Dtid 2 and
        ' Dmax 10 give DFilter 0.2. CreateDBuffer runs after it, so the buffer is built once the
        ' new DFilter is set.
        Reg.Regulator(0).DFilter = Reg.Regulator(0).Dtid / PIDtest.Dmax
        Reg.Regulator(0).CreateDBuffer(False)
        Reg.Regulator(0).RegTyp = 2

        ' Set trend curve colors
        SetCurveColors()

        ' Set size of QCChartControl
        SetChartControlPos()

        ' Initialize and style trend chart.
        PidUserChartControl11.InitializeGraph()

        ' Timer2 is not used in PIDUserChartControl1. Not until implementation of Level and Flow regulators (PID-version).
        PidUserChartControl11.Timer2.Enabled = False

        ApplyTrendPlotArea()

        ApplyTrendConfiguration()

        ApplyRegInfoPanelposition()

        SetRegInfoPanelSize()

        SetDInfoPanelVisible(PIDtest.DLineVisible)

        ' Any earlier RegForm(0) is replaced with a new instance tied to this form. It is shown
        ' before MdiParent is assigned.
        RegForm(0) = New RegulatorFormulär(0) ' Each PIDTestForm has its own regulator form
        RegForm(0).FormBorderStyle = FormBorderStyle.FixedDialog
        RegForm(0).Show()
        If Not IsNothing(RegForm(0)) Then
            ' An exception from setting MdiParent is swallowed, so loading goes on and the
            ' regulator form stays shown as a separate window.
            Try
                RegForm(0).MdiParent = Me 'get an error if RegForm(0) == nothing here if the form for some reason has been closed
            Catch Ex As Exception
            End Try
        End If
        PIDtest.PlaceRegulator()

        ' The regulator form's scale, placement and drawing methods are called in this order,
        ' after PIDtest.PlaceRegulator has run.
        RegForm(0).BeräknaSkalor()
        RegForm(0).PlaceraRegObjekt()
        RegForm(0).RitaRegObjekt(True)

        Place_Labels_Aktiva_Parametrar()

        PIDtest.BeräknaSlope()

        ' The MDI client is a background area. Changing it's color is like changing the form's background
        For Each Ctrl In Controls
            ' An MdiClient child exists only when the form is an MDI container, so without one
            ' this loop changes no colour. Only the first MdiClient found is recoloured.
            If TypeOf Ctrl Is MdiClient Then
                Ctrl.BackColor = PIDtest.FormBGColor
                Exit For
            End If
        Next
        Ctrl = Nothing

        ' Set colors of the curve check boxes and reset the D info labels.
        SetFormControlsProperties()

        ' The flag is cleared here, and RitaSkalor is the last call of the load, made once the
        ' settings, panels and check boxes are in place.
        RegForm(0).SkalorRitade = False

        ' ShowPIDSettings fills the text boxes from TempRegulator, so it relies on the clone made
        ' above.
        ShowPIDSettings()

        SetToolTips()

        SelectDisplayMode()
        UpdateInfoLabels(True)

        ' PopulateForm sets the back colours of all six curve check boxes from PIDtest.CurveColor.
        ' This overrides the colours that SetFormControlsProperties just gave boxes 1 to 3. It
        ' also always switches the input back to ramp mode.
        PopulateForm()

        ' The up and down buttons are positioned but start hidden.
        PlaceUpDownButtonsAndRegstartTextBoxes(False)

        ' Only set Checkmarks to tools and menu items when all stuff is initialized.
        SetContextMenuToolCheckmarks()

        ' Both the check boxes and the chart's curves are taken from PIDtest.CurveVisible, so the
        ' two agree once loading ends.
        UpdateKurvaCheckBoxes()

        RegForm(0).RitaSkalor()
    End Sub

    ''' <summary>
    ''' Labels that already exist are reused, so repeated calls only reposition and reshow them;
    ''' labels disposed with an earlier, closed test form are made anew.
    ''' PIDtest.ScooterLabel must accept indexes 1 to 6.
    ''' </summary>
    Public Sub CreateAndPlaceScooterLabels()
        ' Is included in level regulator form
        Dim Index As Integer

        For Index = 1 To 6
            If PIDtest.ScooterLabel(Index) Is Nothing OrElse PIDtest.ScooterLabel(Index).IsDisposed Then
                PIDtest.ScooterLabel(Index) = New Label
            End If
            PIDtest.ScooterLabel(Index).BorderStyle = BorderStyle.FixedSingle
            PIDtest.ScooterLabel(Index).Visible = True
            Controls.Add(PIDtest.ScooterLabel(Index))
            ' Also set left and top gänserna on the label
            Select Case Index
                Case 1
                    PIDtest.ScooterLabel(Index).Left = GroupBox1.Left + Kurva_1_Visible_CheckBox.Left
                    PIDtest.ScooterLabel(Index).Top = Kurva_1_Visible_CheckBox.Bottom + 35
                Case 2
                    PIDtest.ScooterLabel(Index).Left = GroupBox1.Left + Kurva_2_Visible_CheckBox.Left
                    PIDtest.ScooterLabel(Index).Top = Kurva_2_Visible_CheckBox.Bottom + 35
                Case 3
                    PIDtest.ScooterLabel(Index).Left = GroupBox1.Left + Kurva_3_Visible_CheckBox.Left
                    PIDtest.ScooterLabel(Index).Top = Kurva_3_Visible_CheckBox.Bottom + 35
                Case 4
                    PIDtest.ScooterLabel(Index).Left = GroupBox2.Left + Kurva_4_Visible_CheckBox.Left
                    PIDtest.ScooterLabel(Index).Top = Kurva_4_Visible_CheckBox.Bottom + 35
                Case 5
                    PIDtest.ScooterLabel(Index).Left = GroupBox2.Left + Kurva_5_Visible_CheckBox.Left
                    PIDtest.ScooterLabel(Index).Top = Kurva_5_Visible_CheckBox.Bottom + 35
                Case 6
                    PIDtest.ScooterLabel(Index).Left = GroupBox2.Left + Kurva_6_Visible_CheckBox.Left
                    PIDtest.ScooterLabel(Index).Top = Kurva_6_Visible_CheckBox.Bottom + 35
            End Select
            PIDtest.ScooterLabel(Index).TextAlign = ContentAlignment.MiddleCenter
            PIDtest.ScooterLabel(Index).AutoSize = True
            ' Str puts a leading space before non-negative numbers, so label 3 reads " 3".
            PIDtest.ScooterLabel(Index).Text = Str(Index)
        Next Index

        ' This overrides the Visible = True set above, hiding the labels of curves that are
        ' switched off.
        SetScooterLabelsOnOff()

    End Sub
    ''' <summary>
    ''' All six ScooterLabel entries must exist before this runs, or the loop fails on a missing
    ''' label. CreateAndPlaceScooterLabels ensures that.
    ''' </summary>
    Public Sub SetScooterLabelsOnOff()
        Dim Index As Integer

        For Index = 1 To 6
            PIDtest.ScooterLabel(Index).Visible = PIDtest.CurveVisible(Index)
        Next Index

    End Sub
    Public Sub SetDInfoPanelVisible(ByVal status As Boolean)
        If status Then
            DInfoPanel.Visible = True
        Else
            DInfoPanel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The buttons go 15 pixels right of the chart, a quarter of the chart height above its bottom.
    ''' For example, Right 800, Bottom 600 and Height 400 give Left 815 and Top 500, with DownButton
    ''' 5 pixels below UpButton.
    ''' </summary>
    Public Sub PlaceUpDownButtonsAndRegstartTextBoxes(ByVal Visible As Boolean)
        ' Place them to the right of the chart, near its bottom
        Dim Left_Position As Integer
        Dim Top_Position As Integer

        ' Define the position, right of the chart, where the buttons will be placed
        Left_Position = PidUserChartControl11.Right + 15
        ' CInt rounds halves to even. Height 402 gives 600 - 100.5 = 499.5, which becomes 500.
        Top_Position = CInt(PidUserChartControl11.Bottom - PidUserChartControl11.Height / 4)

        ' Place UpButton and DownButton to the right of the chart
        UpButton.Left = Left_Position
        UpButton.Top = Top_Position
        DownButton.Top = UpButton.Top + UpButton.Height + 5
        DownButton.Left = Left_Position

        If Visible Then
            UpButton.Visible = True
            DownButton.Visible = True
        Else
            UpButton.Visible = False
            DownButton.Visible = False
        End If

        UpButton.Text = "↑"
        DownButton.Text = "↓"
    End Sub

    ''' <summary>
    ''' The chart's curves are switched directly from PIDtest.CurveVisible rather than through the
    ''' check boxes, so curves and boxes match whatever the boxes' own event handling does.
    ''' </summary>
    Public Sub UpdateKurvaCheckBoxes()
        Dim Index As Integer

        Kurva_1_Visible_CheckBox.Checked = PIDtest.CurveVisible(1)
        Kurva_2_Visible_CheckBox.Checked = PIDtest.CurveVisible(2)
        Kurva_3_Visible_CheckBox.Checked = PIDtest.CurveVisible(3)
        Kurva_4_Visible_CheckBox.Checked = PIDtest.CurveVisible(4)
        Kurva_5_Visible_CheckBox.Checked = PIDtest.CurveVisible(5)
        Kurva_6_Visible_CheckBox.Checked = PIDtest.CurveVisible(6)

        For Index = 1 To 6
            PidUserChartControl11.SetCurveOnOff(Index, PIDtest.CurveVisible(Index))
        Next

    End Sub
    Public Sub SetCurveColors()
        Trend(0).Kurva(1).Kurvfarg = Reg.RegRutEgenskaper.Bor_farg
        Trend(0).Kurva(2).Kurvfarg = Reg.RegRutEgenskaper.Arv_farg
        Trend(0).Kurva(3).Kurvfarg = Reg.RegRutEgenskaper.Uts_farg
        Trend(0).Kurva(4).Kurvfarg = Color.AliceBlue
        Trend(0).Kurva(5).Kurvfarg = Color.DarkCyan
        Trend(0).Kurva(6).Kurvfarg = Color.DarkOliveGreen
    End Sub
    Public Sub SetToolTips()
        ' The formula in this tooltip is the one applied to the live regulator when the form
        ' loads.
        ToolTip1.SetToolTip(Label2, "Dfilter = Dtid/Dmax")
        ToolTip1.SetToolTip(DfilterLabel, "Dfilter = Dtid/Dmax")
        ToolTip1.SetToolTip(UpButton, "Öka området på den högra Y-skalan för PID-värden")
        ToolTip1.SetToolTip(DownButton, "Minska området på den högra Y-skalan för PID-värden")
        ToolTip1.SetToolTip(Kurva_1_Visible_CheckBox, "Kurva för börvärde AV/PÅ")
        ToolTip1.SetToolTip(Kurva_2_Visible_CheckBox, "Kurva för ärvärde AV/PÅ")
        ToolTip1.SetToolTip(Kurva_3_Visible_CheckBox, "Kurva för utsignal AV/PÅ")
        ToolTip1.SetToolTip(Kurva_4_Visible_CheckBox, "Kurva för regulatorns P-signal AV/PÅ")
        ToolTip1.SetToolTip(Kurva_5_Visible_CheckBox, "Kurva för regulatorns I-signal AV/PÅ")
        ToolTip1.SetToolTip(Kurva_6_Visible_CheckBox, "Kurva för regulatorns D-signal AV/PÅ")
        ToolTip1.SetToolTip(ScooterCheckBox, "Visar en linjal som man kan flytta. Värden visas uppe till vänster.")
        ToolTip1.SetToolTip(Label4, "Amplitud för sinuskurvan")
        ToolTip1.SetToolTip(SinusAmplitudeTextBox, "Amplitud för sinuskurvan")
        ToolTip1.SetToolTip(Label3, "Våglängd för sinuskurvan")
        ToolTip1.SetToolTip(SinusWaveLengthTextBox, "Våglängd för sinuskurvan")
        ToolTip1.SetToolTip(Label5, "Offset för sinuskurvan")
        ToolTip1.SetToolTip(SinusOffsetTextBox, "Offset för sinuskurvan")

    End Sub

    ''' <summary>
    ''' Panel1 is aligned with the top of RegInfoPanel and placed 20 pixels to its right.
    ''' </summary>
    Public Sub PopulateForm()
        Panel1.Left = RegInfoPanel.Right + 20
        Panel1.Top = RegInfoPanel.Top

        StartButton.Top = RampStartTextBox.Bottom + 10
        ' StartButton is centred under the span from RampStartTextBox's left edge to
        ' RampSlutTextBox's right edge. Left 100, Right 300 and width 80 give 100 + 100 - 40 =
        ' 160.
        StartButton.Left = CInt(RampStartTextBox.Left + (RampSlutTextBox.Right - RampStartTextBox.Left) / 2 - StartButton.Width / 2)

        Kurva_1_Visible_CheckBox.BackColor = PIDtest.CurveColor(1)
        Kurva_2_Visible_CheckBox.BackColor = PIDtest.CurveColor(2)
        Kurva_3_Visible_CheckBox.BackColor = PIDtest.CurveColor(3)
        Kurva_4_Visible_CheckBox.BackColor = PIDtest.CurveColor(4)
        Kurva_5_Visible_CheckBox.BackColor = PIDtest.CurveColor(5)
        Kurva_6_Visible_CheckBox.BackColor = PIDtest.CurveColor(6)

        StapelPanel.BackColor = PIDtest.StapelPanelBGColor
        RegInfoPanel.BackColor = PIDtest.RegInfoPanelBGColor
        DInfoPanel.BackColor = PIDtest.DInfoPanelBGColor

        PStapelLabel.BackColor = PIDtest.StapelColor
        IStapelLabel.BackColor = PIDtest.StapelColor
        DStapelLabel.BackColor = PIDtest.StapelColor
        SummaStapelLabel.BackColor = PIDtest.StapelColor


        ' Ramp is always the starting input. SetSimulationType is called explicitly, so the
        ' enabled state is right even if the radio button was already checked.
        RadioButtonRamp.Checked = True
        SetSimulationType(1)
        ' The sine fields are filled even while they are disabled, so switching to sine shows the
        ' stored values. These values pass through Str without decimal-separator conversion,
        ' unlike the fields in ShowPIDSettings.
        SinusAmplitudeTextBox.Text = Str(PIDtest.SinusAmplitude)
        SinusWaveLengthTextBox.Text = Str(PIDtest.SinusWaveLength)
        SinusOffsetTextBox.Text = Str(PIDtest.SinusOffset)
        DLineCheckBox.Checked = PIDtest.DLineVisible
    End Sub
    ''' <summary>
    ''' Only 1 selects ramp. Every other value selects sine.
    ''' </summary>
    Public Sub SetSimulationType(ByVal Type As Integer)
        If Type = 1 Then
            SelectRamp(True)
        Else
            SelectRamp(False)
        End If

    End Sub
    ''' <summary>
    ''' The ramp and sine control groups are always switched oppositely, so only one input type is
    ''' editable at a time.
    ''' </summary>
    Public Sub SelectRamp(ByVal Status As Boolean)
        ' Enable controls for Ramp or for Sine
        If Status = True Then ' Ramp
            Label11.Enabled = True
            Label12.Enabled = True
            RampStartTextBox.Enabled = True
            RampSlutTextBox.Enabled = True
            Label3.Enabled = False
            Label4.Enabled = False
            Label5.Enabled = False
            SinusAmplitudeTextBox.Enabled = False
            SinusWaveLengthTextBox.Enabled = False
            SinusOffsetTextBox.Enabled = False
        Else ' Sine
            Label11.Enabled = False
            Label12.Enabled = False
            RampStartTextBox.Enabled = False
            RampSlutTextBox.Enabled = False
            Label3.Enabled = True
            Label4.Enabled = True
            Label5.Enabled = True
            SinusAmplitudeTextBox.Enabled = True
            SinusWaveLengthTextBox.Enabled = True
            SinusOffsetTextBox.Enabled = True
        End If

    End Sub

    Public Sub ShowPIDSettings()
        If Reg.PBandUsed Then
            ' Str always writes a period as the decimal mark, so the result passes through
            ' ConvertToCorrectDecimalSeparator. For example, Gain 1.23456 rounds to 1.235 and
            ' becomes " 1.235" before conversion.
            P_TextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(TempRegulator.PBand, 3)))
        Else
            P_TextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(TempRegulator.Gain, 3)))
        End If
        If TempRegulator.BiasStatus Then
            BiasSelectLabel.Text = "Bias"
            I_TextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(TempRegulator.Bias, 2)))
        Else
            BiasSelectLabel.Text = "I"
            I_TextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(TempRegulator.Itid, 2)))
        End If

        D_TextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(TempRegulator.Dtid, 2)))

        DmaxTextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(PIDtest.Dmax, 1)))
        ' DfilterLabel and the D info labels below read the live Reg.Regulator(0), whose DFilter
        ' was set at load. The text boxes instead show TempRegulator.
        DfilterLabel.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(Reg.Regulator(0).DFilter, 2)))

        ' Dmax only feeds the D filter time, so its box is editable only while TempRegulator has a
        ' positive D time.
        If TempRegulator.Dtid > 0 Then
            DmaxTextBox.Enabled = True
        Else
            DmaxTextBox.Enabled = False
        End If

        RampStartTextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(PIDtest.Ramp_start, 1)))
        RampSlutTextBox.Text = BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(PIDtest.Ramp_slut, 1)))
        ' Only a DR_status of exactly 1.0 shows the direct text. Any other value shows reverse.
        If TempRegulator.DR_status = 1.0# Then
            DirRevButton.Text = Reg.RegParamText.Dir
        Else
            DirRevButton.Text = Reg.RegParamText.Rev
        End If

        RegBörStartTextBox.Text = PIDtest.RegBörStart
        RegOutStartTextBox.Text = PIDtest.RegOutStart

        GainLabel.Text = Reg.RegParamText.Förstärkning + "= " & BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(Reg.Regulator(0).Gain, 3)))
        DTidLabel.Text = "D-Tid = " & BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(Reg.Regulator(0).Dtid, 3)))
        DFltTidLabel.Text = "D-Filtertid = " & BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(Reg.Regulator(0).DFilter, 3)))

        Populate_Label_aktiva_paramvärden_values()


    End Sub
    Public Sub SetFormControlsProperties()

        Kurva_1_Visible_CheckBox.BackColor = Reg.RegRutEgenskaper.Bor_farg
        Kurva_2_Visible_CheckBox.BackColor = Reg.RegRutEgenskaper.Arv_farg
        Kurva_3_Visible_CheckBox.BackColor = Reg.RegRutEgenskaper.Uts_farg

        ' The D info labels start as "--" placeholders until values are written to them.
        LutLabel.Text = "--"
        DduAfterGainLabel.Text = "--"
        DDUnfilteredLabel.Text = "--"
        DduFinalLabel.Text = "--"

    End Sub

End Class
