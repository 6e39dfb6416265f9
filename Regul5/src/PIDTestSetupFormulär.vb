''' <summary>
''' Lets the user edit settings for the PID test view and then pushes them onto the running display.
''' On load, PopulateFormControls and then PopulateStapelPanel fill the controls, and each Text
''' assignment fires the matching TextChanged handler, which parses the text, checks its range and
''' stores it. Most handlers write into the working object PIDtestTemp. The regulator area and the
''' regulator update rate are written straight into the shared Reg settings instead. The display changes only when ApplyButton clones PIDtestTemp into the global
''' PIDtest and reapplies layout, colours and timer intervals on PidTestForm. Text that is not
''' numeric or is out of range is ignored, and the previous value stays.
''' </summary>
Public Class PIDTestSetupFormulär
    ''' <summary>
    ''' Working settings object that almost every handler writes into. ApplyButton_Click clones it
    ''' into PIDtest but never replaces it, so later edits keep building on it.
    ''' </summary>
    Public PIDtestTemp As ClassPIDTest
    Public RegulatorForm As RegulatorFormulär

    ''' <summary>
    ''' Only disposes the form. Nothing here reverts values the TextChanged handlers have already
    ''' written into PIDtestTemp or Reg.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so typing 25 stores 2 and then 25. Only 0 &lt; value &lt; 100 is
    ''' accepted: 0, 100 or non-numeric text leave the stored value alone. The value goes straight
    ''' into Reg.Regulator(0) at index Me.Tag, which VB turns into 0 if Tag is Nothing, and it does
    ''' not wait for Apply.
    ''' </summary>
    Private Sub Rega_l_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rega_l_text.TextChanged
        If IsNumeric(Rega_l_text.Text) Then
            Dim myFloat As Single
            myFloat = CSng(Rega_l_text.Text)
            If myFloat > 0 And myFloat < 100 Then
                Reg.Regulator(0).RegAreaPosAndSize.LeftProc(Me.Tag) = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent sets designer texts such as "Infopanel_l_TextBox" and "TextBox3", which
    ''' fire the TextChanged handlers before PIDtestTemp is assigned. None of those texts is
    ''' numeric, so the handlers return without touching the still-empty fields.
    ''' </summary>
    Public Sub New(ByRef MyPIDtestTemp As ClassPIDTest, ByRef MyRegulatorForm As RegulatorFormulär)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        PIDtestTemp = MyPIDtestTemp
        RegulatorForm = MyRegulatorForm

    End Sub
    ''' <summary>
    ''' The order matters. PopulateStapelPanel runs second, so its value for RegInfoPanelDecTextBox,
    ''' which comes from the global PIDtest, replaces the one PopulateFormControls took from
    ''' PIDtestTemp. The handler then stores that value into PIDtestTemp.
    ''' </summary>
    Private Sub PIDTestSetupFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateFormControls()
        PopulateStapelPanel()
        SetToolTips()
    End Sub
    Sub SetToolTips()
        ToolTip1.SetToolTip(BeepCheckBox, "Ljudsignal när simuleringen startar")
    End Sub
    ''' <summary>
    ''' Reads from the global PIDtest and from Reg.RegInfoSettings rather than from PIDtestTemp.
    ''' Each Text assignment fires its handler, so values that pass the range checks are copied into
    ''' PIDtestTemp or Reg. The colour labels only get BackColor, and no shown handler reacts to
    ''' that, so these colours are not copied into PIDtestTemp here.
    ''' </summary>
    Sub PopulateStapelPanel()
        RegInfoPanelDecTextBox.Text = PIDtest.ReginfoPanelDecimaler
        MaxTextBox.Text = PIDtest.MaxLimit
        MinTextBox.Text = PIDtest.MinLimit
        StapelPanelUpdRateTextBox.Text = Reg.RegInfoSettings.UpdateTime
        Stapel_t_TextBox.Text = PIDtest.StapelPanelArea.TopProc(0)
        Stapel_l_TextBox.Text = PIDtest.StapelPanelArea.LeftProc(0)
        Stapel_w_TextBox.Text = PIDtest.StapelPanelArea.WidthProc(0)
        Stapel_h_TextBox.Text = PIDtest.StapelPanelArea.HeightProc(0)
        StapelPanelColorLabel.BackColor = PIDtest.StapelPanelBGColor
        StapelColorLabel.BackColor = PIDtest.StapelColor
        RegInfoPanelColorLabel.BackColor = PIDtest.RegInfoPanelBGColor
        DInfoPanelColorLabel.BackColor = PIDtest.DInfoPanelBGColor
        ' Overwrites the value set from Reg.RegInfoSettings.UpdateTime above, so this is the last
        ' value the rate handler stores. Str puts a leading space before positive numbers, so
        ' Str(10) gives " 10", and IsNumeric still accepts that.
        StapelPanelUpdRateTextBox.Text = Str(PIDtest.StapelPanelUpdRate)

    End Sub
    ''' <summary>
    ''' Same rule as the left-edge handler: 0 &lt; value &lt; 100, written into TopProc at index
    ''' Me.Tag of the shared regulator settings.
    ''' </summary>
    Private Sub Rega_t_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rega_t_text.TextChanged
        If IsNumeric(Rega_t_text.Text) Then
            Dim myFloat As Single
            myFloat = CSng(Rega_t_text.Text)
            If myFloat > 0 And myFloat < 100 Then
                Reg.Regulator(0).RegAreaPosAndSize.TopProc(Me.Tag) = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' Width of the regulator area, with the same 0 &lt; value &lt; 100 rule, written directly into
    ''' Reg without waiting for Apply.
    ''' </summary>
    Private Sub Rega_w_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rega_w_text.TextChanged
        If IsNumeric(Rega_w_text.Text) Then
            Dim myFloat As Single
            myFloat = CSng(Rega_w_text.Text)
            If myFloat > 0 And myFloat < 100 Then
                Reg.Regulator(0).RegAreaPosAndSize.WidthProc(Me.Tag) = myFloat

            End If
        End If
    End Sub

    ''' <summary>
    ''' Height of the regulator area, with the same rule and the same direct write into Reg.
    ''' </summary>
    Private Sub Rega_h_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rega_h_text.TextChanged

        If IsNumeric(Rega_h_text.Text) Then
            Dim myFloat As Single
            myFloat = CSng(Rega_h_text.Text)
            If myFloat > 0 And myFloat < 100 Then
                Reg.Regulator(0).RegAreaPosAndSize.HeightProc(Me.Tag) = myFloat

            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the working copy into the live settings and then reapplies position, size, colour and
    ''' timer settings to PidTestForm.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Dim TempRegForm As RegulatorFormulär
        Dim TempScooterLabel(6) As Label
        Dim i As Integer

        'Backup old values
        TempRegForm = RegForm(0)
        ' Saves the six label references at indices 1 to 6 held by PIDtestTemp. Index 0 of the new
        ' array is never filled and stays Nothing.
        For i = 1 To 6
            TempScooterLabel(i) = PIDtestTemp.ScooterLabel(i)
        Next

        ' Load new values
        ' From here the global PIDtest refers to the serialized clone, not to PIDtestTemp. Later
        ' edits in this form therefore reach the display only on the next Apply.
        PIDtest = BasicMethod.CloneViaSerialization(PIDtestTemp)

        ' Restore old values
        RegForm(0) = TempRegForm
        ' Swaps the clone's ScooterLabel array for the saved references, so PIDtest uses the same
        ' label objects PIDtestTemp held before the clone.
        PIDtest.ScooterLabel = TempScooterLabel

        PIDtest.PlaceRegulator()
        PidTestForm.ApplyRegInfoPanelposition()
        PidTestForm.SetRegInfoPanelSize()
        PidTestForm.SetStapelPanelPosAndSize()
        PidTestForm.SetDInfoPanelPosAndSize()
        PidTestForm.StapelPanel.BackColor = PIDtest.StapelPanelBGColor
        PidTestForm.RegInfoPanel.BackColor = PIDtest.RegInfoPanelBGColor
        PidTestForm.DInfoPanel.BackColor = PIDtest.DInfoPanelBGColor
        RegForm(0).SkalorRitade = False
        PidTestForm.StapelPanelInfo.CalcPix() 'Calculate line Cordinates 
        PidTestForm.StapelPanelInfo.PlaceObjects() : PidTestForm.StapelPanelInfo.CalcStapelLimits()

        ' Rates are updates per second and Interval is in milliseconds. A rate of 20 gives 1 / 20
        ' * 1000 = 50 ms, and a rate of 3 gives 333.33, which is stored as 333. The handlers only
        ' store rates between 0 and 99, both excluded.
        PidTestForm.RegPIDTimer.Interval = 1 / Reg.Regulator(0).UpdateRateRegleringSetpoint * 1000
        PidTestForm.RegInfoTimer.Interval = 1 / PIDtest.InfoPanelUpdRate * 1000
        PidTestForm.StapelPanelTimer.Interval = 1 / PIDtest.StapelPanelUpdRate * 1000
        PidTestForm.DInfoPanelTimer.Interval = 1 / PIDtest.DInfoPanelUpdRate * 1000

        ' All four bars share the single StapelColor.
        PidTestForm.PStapelLabel.BackColor = PIDtest.StapelColor
        PidTestForm.IStapelLabel.BackColor = PIDtest.StapelColor
        PidTestForm.DStapelLabel.BackColor = PIDtest.StapelColor
        PidTestForm.SummaStapelLabel.BackColor = PIDtest.StapelColor
        PidTestForm.PidUserChartControl11.UpdateDraw() 'Else after return from Regulator Change is show

    End Sub

    ''' <summary>
    ''' Each Text assignment fires its handler, so every value is written back where it passes the
    ''' range checks. The RegInfoPanel height and width boxes are hidden by the designer but are
    ''' still filled and still handled.
    ''' </summary>
    Private Sub PopulateFormControls()

        ' Reads index 0 of the regulator area arrays, while the Rega handlers write at index
        ' Me.Tag. The two are the same slot when Tag is 0 or Nothing.
        Rega_l_text.Text = Str(Reg.Regulator(0).RegAreaPosAndSize.LeftProc(0))
        Rega_t_text.Text = Str(Reg.Regulator(0).RegAreaPosAndSize.TopProc(0))
        Rega_w_text.Text = Str(Reg.Regulator(0).RegAreaPosAndSize.WidthProc(0))
        Rega_h_text.Text = Str(Reg.Regulator(0).RegAreaPosAndSize.HeightProc(0))

        Infopanel_l_TextBox.Text = Str(PIDtestTemp.RegInfoPanelArea.LeftProc(0))
        Infopanel_t_TextBox.Text = Str(PIDtestTemp.RegInfoPanelArea.TopProc(0))
        Infopanel_w_TextBox.Text = Str(PIDtestTemp.RegInfoPanelArea.WidthProc(0))
        Infopanel_h_TextBox.Text = Str(PIDtestTemp.RegInfoPanelArea.HeightProc(0))

        'DERIVATAPANELEN
        DInfopanel_l_TextBox.Text = Str(PIDtestTemp.DInfoPanelArea.LeftProc(0))
        DInfopanel_t_TextBox.Text = Str(PIDtestTemp.DInfoPanelArea.TopProc(0))
        DInfopanel_w_TextBox.Text = Str(PIDtestTemp.DInfoPanelArea.WidthProc(0))
        DInfopanel_h_TextBox.Text = Str(PIDtestTemp.DInfoPanelArea.HeightProc(0))

        RegUpdRateTextBox.Text = Str(Reg.Regulator(0).UpdateRateRegleringSetpoint)
        InfoPanelUpdRateTextBox.Text = Str(PIDtestTemp.InfoPanelUpdRate)
        DInfoPanelUpdRateTextBox.Text = Str(PIDtestTemp.DInfoPanelUpdRate)
        RegInfoPanelDecTextBox.Text = PIDtestTemp.ReginfoPanelDecimaler
        StapelDecTextBox.Text = PIDtestTemp.StapelPanelDecimaler
        DInfoPanelDecTextBox.Text = PIDtestTemp.DInfoPanelDecimaler
        BeepCheckBox.Checked = PIDtestTemp.BeepSound

        DLineLengthTextBox.Text = PIDtestTemp.DLineLength
        DLineColorLabel.BackColor = PIDtestTemp.DLineColor
        DLineThicknessTextBox.Text = PIDtestTemp.DLineThickness
        DLineFontLabel.Font = PIDtestTemp.DLineFont
        ' The label shows the font itself along with the text from BasicMethod.CreateFontInfo,
        ' giving a preview of the current choice.
        DLineFontLabel.Text = BasicMethod.CreateFontInfo(PIDtestTemp.DLineFont)
        DlineDecTextBox.Text = PIDtestTemp.DLineDecimaler

    End Sub

    ''' <summary>
    ''' The panel boxes accept 0 &lt; value &lt; 99, a lower upper bound than the regulator area's
    ''' 100. For example, 98.5 is stored and 99 is ignored.
    ''' </summary>
    Private Sub Infopanel_l_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Infopanel_l_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Infopanel_l_TextBox.Text) Then
            myFloat = CSng(Infopanel_l_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.RegInfoPanelArea.LeftProc(0) = myFloat
            End If
        End If

    End Sub

    Private Sub Infopanel_t_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Infopanel_t_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Infopanel_t_TextBox.Text) Then
            myFloat = CSng(Infopanel_t_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.RegInfoPanelArea.TopProc(0) = myFloat
            End If
        End If
    End Sub

    Private Sub Infopanel_w_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Infopanel_w_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Infopanel_w_TextBox.Text) Then
            myFloat = CSng(Infopanel_w_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.RegInfoPanelArea.WidthProc(0) = myFloat
            End If
        End If
    End Sub

    Private Sub Infopanel_h_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Infopanel_h_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Infopanel_h_TextBox.Text) Then
            myFloat = CSng(Infopanel_h_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.RegInfoPanelArea.HeightProc(0) = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' CInt rounds before the range check, using banker's rounding: 2.6 becomes 3, 2.5 becomes 2,
    ''' and 0.4 becomes 0 and is rejected. The result goes directly into Reg.Regulator(0), which
    ''' Apply uses for the RegPIDTimer interval.
    ''' </summary>
    Private Sub RegUpdRateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegUpdRateTextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(RegUpdRateTextBox.Text) Then
            myFloat = CInt(RegUpdRateTextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                Reg.Regulator(0).UpdateRateRegleringSetpoint = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each limit must be 0 &lt; value &lt; 99 and is checked on its own, without comparing it to
    ''' the other limit. The result is held in PIDtestTemp until Apply.
    ''' </summary>
    Private Sub MinTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinTextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(MinTextBox.Text) Then
            myFloat = CSng(MinTextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.MinLimit = myFloat
            End If
        End If
    End Sub

    Private Sub MaxTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxTextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(MaxTextBox.Text) Then
            myFloat = CSng(MaxTextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.MaxLimit = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left edge of the bar panel, with the same 0 &lt; value &lt; 99 rule. It is held in
    ''' PIDtestTemp until Apply.
    ''' </summary>
    Private Sub Stapel_l_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stapel_l_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Stapel_l_TextBox.Text) Then
            myFloat = CSng(Stapel_l_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.StapelPanelArea.LeftProc(0) = myFloat
            End If
        End If
    End Sub

    Private Sub Stapel_w_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stapel_w_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Stapel_w_TextBox.Text) Then
            myFloat = CSng(Stapel_w_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.StapelPanelArea.WidthProc(0) = myFloat
            End If
        End If
    End Sub

    Private Sub Stapel_t_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stapel_t_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Stapel_t_TextBox.Text) Then
            myFloat = CSng(Stapel_t_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.StapelPanelArea.TopProc(0) = myFloat
            End If
        End If
    End Sub

    Private Sub Stapel_h_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stapel_h_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(Stapel_h_TextBox.Text) Then
            myFloat = CSng(Stapel_h_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.StapelPanelArea.HeightProc(0) = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' ColorDialog1 is shared by all the colour labels, so it opens on whatever colour was last
    ''' picked for any of them. Only OK updates both the swatch and PIDtestTemp; Cancel leaves both
    ''' as they were.
    ''' </summary>
    Private Sub StapelPanelColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StapelPanelColorLabel.Click
        Dim ColorLabel As Label

        ColorLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorLabel.BackColor = ColorDialog1.Color
            PIDtestTemp.StapelPanelBGColor = ColorLabel.BackColor
        End If

    End Sub

    ''' <summary>
    ''' Updates per second for the regulator info panel. Apply turns it into RegInfoTimer.Interval
    ''' as 1000 divided by the rate.
    ''' </summary>
    Private Sub InfoPanelUpdRateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoPanelUpdRateTextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(InfoPanelUpdRateTextBox.Text) Then
            myFloat = CSng(InfoPanelUpdRateTextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.InfoPanelUpdRate = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates per second for the bar panel, with the 0 &lt; value &lt; 99 rule. Apply uses it for
    ''' StapelPanelTimer.
    ''' </summary>
    Private Sub StapelPanelUpdRateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StapelPanelUpdRateTextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(StapelPanelUpdRateTextBox.Text) Then
            myFloat = CSng(StapelPanelUpdRateTextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.StapelPanelUpdRate = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' The number of decimals must be a whole number from 0 to 4. CInt rounds first, so 2.7 becomes
    ''' 3.
    ''' </summary>
    Private Sub RegInfoPanelDecTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegInfoPanelDecTextBox.TextChanged
        Dim myInteger As Integer

        If IsNumeric(RegInfoPanelDecTextBox.Text) Then
            myInteger = CInt(RegInfoPanelDecTextBox.Text)
            If myInteger >= 0 And myInteger < 5 Then
                PIDtestTemp.ReginfoPanelDecimaler = myInteger
            End If
        End If
    End Sub

    Private Sub StapelColorLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StapelColorLabel.Click
        Dim ColorLabel As Label

        ColorLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorLabel.BackColor = ColorDialog1.Color
            PIDtestTemp.StapelColor = ColorLabel.BackColor
        End If

    End Sub

    ''' <summary>
    ''' Stores on every change, including when PopulateFormControls sets Checked to True.
    ''' </summary>
    Private Sub BeepCheckBox_checkedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BeepCheckBox.CheckedChanged
        PIDtestTemp.BeepSound = BeepCheckBox.Checked
    End Sub

    ''' <summary>
    ''' The length must be 1 to 499 after CInt rounding.
    ''' </summary>
    Private Sub DLineLengthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DLineLengthTextBox.TextChanged
        Dim myInteger As Integer

        If IsNumeric(DLineLengthTextBox.Text) Then
            myInteger = CInt(DLineLengthTextBox.Text)
            If myInteger > 0 And myInteger < 500 Then
                PIDtestTemp.DLineLength = myInteger
            End If
        End If
    End Sub

    Private Sub DLineColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DLineColorLabel.Click
        Dim ColorLabel As Label

        ColorLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorLabel.BackColor = ColorDialog1.Color
            PIDtestTemp.DLineColor = ColorLabel.BackColor
        End If

    End Sub

    ''' <summary>
    ''' The thickness must be 0 to 9; unlike the length, 0 is accepted.
    ''' </summary>
    Private Sub DLineThicknessTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DLineThicknessTextBox.TextChanged
        Dim myInteger As Integer

        If IsNumeric(DLineThicknessTextBox.Text) Then
            myInteger = CInt(DLineThicknessTextBox.Text)
            If myInteger >= 0 And myInteger < 10 Then
                PIDtestTemp.DLineThickness = myInteger
            End If
        End If

    End Sub

    ''' <summary>
    ''' FontDialog1 opens on the current DLineFont. Any result other than Cancel counts as accepted,
    ''' and only then are the font stored and the preview label updated.
    ''' </summary>
    Private Sub DLineFontLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DLineFontLabel.Click

        Dim Cancel As Boolean = False
        FontDialog1.ShowEffects = False 'Talaren bestämmer färgen (prova)
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = PIDtestTemp.DLineFont
        If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            PIDtestTemp.DLineFont = FontDialog1.Font
        Else
            Cancel = True
        End If
        If Cancel = False Then
            DLineFontLabel.Text = BasicMethod.CreateFontInfo(PIDtestTemp.DLineFont)
            DLineFontLabel.Font = PIDtestTemp.DLineFont
        End If

    End Sub

    Private Sub StapelDecTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StapelDecTextBox.TextChanged
        Dim myInteger As Integer

        If IsNumeric(StapelDecTextBox.Text) Then
            myInteger = CInt(StapelDecTextBox.Text)
            If myInteger >= 0 And myInteger < 5 Then
                PIDtestTemp.StapelPanelDecimaler = myInteger
            End If
        End If
    End Sub

    ''' <summary>
    ''' Derivative-line decimals accept 0 to 9, a wider range than the 0 to 4 allowed for the
    ''' panels.
    ''' </summary>
    Private Sub DlineDecTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DlineDecTextBox.TextChanged
        Dim myInteger As Integer

        If IsNumeric(DlineDecTextBox.Text) Then
            myInteger = CInt(DlineDecTextBox.Text)
            If myInteger >= 0 And myInteger < 10 Then
                PIDtestTemp.DLineDecimaler = myInteger
            End If
        End If
    End Sub


    ''' <summary>
    ''' Derivative info panel area, with the same 0 &lt; value &lt; 99 rule, stored in PIDtestTemp.
    ''' </summary>
    Private Sub DInfopanel_l_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfopanel_l_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(DInfopanel_l_TextBox.Text) Then
            myFloat = CSng(DInfopanel_l_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.DInfoPanelArea.LeftProc(0) = myFloat
            End If
        End If
    End Sub

    Private Sub DInfopanel_t_TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfopanel_t_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(DInfopanel_t_TextBox.Text) Then
            myFloat = CSng(DInfopanel_t_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.DInfoPanelArea.TopProc(0) = myFloat
            End If
        End If

    End Sub

    Private Sub DInfopanel_w_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfopanel_w_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(DInfopanel_w_TextBox.Text) Then
            myFloat = CSng(DInfopanel_w_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.DInfoPanelArea.WidthProc(0) = myFloat
            End If
        End If
    End Sub

    Private Sub DInfopanel_h_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfopanel_h_TextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(DInfopanel_h_TextBox.Text) Then
            myFloat = CSng(DInfopanel_h_TextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.DInfoPanelArea.HeightProc(0) = myFloat
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same shared-dialog rule as the other colour labels, storing into DInfoPanelBGColor.
    ''' </summary>
    Private Sub DInfoPanelColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfoPanelColorLabel.Click
        Dim ColorLabel As Label

        ColorLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorLabel.BackColor = ColorDialog1.Color
            PIDtestTemp.DInfoPanelBGColor = ColorLabel.BackColor
        End If
    End Sub

    Private Sub DInfoPanelDecTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfoPanelDecTextBox.TextChanged
        Dim myInteger As Integer

        If IsNumeric(DInfoPanelDecTextBox.Text) Then
            myInteger = CInt(DInfoPanelDecTextBox.Text)
            If myInteger >= 0 And myInteger < 5 Then
                PIDtestTemp.DInfoPanelDecimaler = myInteger
            End If
        End If
    End Sub

    ''' <summary>
    ''' Apply turns this rate into DInfoPanelTimer.Interval, so 10 updates per second gives 100 ms.
    ''' </summary>
    Private Sub DInfoPanelUpdRateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfoPanelUpdRateTextBox.TextChanged
        Dim myFloat As Single

        If IsNumeric(DInfoPanelUpdRateTextBox.Text) Then
            myFloat = CSng(DInfoPanelUpdRateTextBox.Text)
            If myFloat > 0 And myFloat < 99 Then
                PIDtestTemp.DInfoPanelUpdRate = myFloat
            End If
        End If
    End Sub

    Private Sub RegInfoPanelColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegInfoPanelColorLabel.Click
        Dim ColorLabel As Label

        ColorLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ColorLabel.BackColor = ColorDialog1.Color
            PIDtestTemp.RegInfoPanelBGColor = ColorLabel.BackColor
        End If

    End Sub

    Private Sub RectangleShape4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape4.Click

    End Sub

    ''' <summary>
    ''' Opens RutEgenskaperFormulär modally with argument 0, so this form waits until that window
    ''' closes.
    ''' </summary>
    Private Sub RegButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegButton.Click
        Dim RegSetupForm As RutEgenskaperFormulär
        RegSetupForm = New RutEgenskaperFormulär(0)
        RegSetupForm.ShowDialog()

    End Sub

    Private Sub RectangleShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RectangleShape1.Click

    End Sub
End Class
