''' <summary>
''' Shows one controller's derivative action for RegNr. Load builds the chart, five curve checkboxes
''' and two input radio buttons in code. Each Paint then redoes the whole layout, sizing the panel,
''' its value labels, the checkboxes and the radio buttons from whatever height Resize gave the
''' chart. A 200 ms timer copies live values from RegModul.Reg.Regulator(RegNr) into the labels, but
''' only while the module-level DInfoUpDateFlag is on. The control handlers write straight into
''' RegModul.Reg.RegInfoSettings, and the form reads those settings back to set its controls.
''' </summary>
Public Class DInfoTrendChartFormulär
    ''' <summary>
    ''' Filled from index 1 to 5, and index 0 stays Nothing. Index 1 is the measured-value curve and
    ''' 2 to 5 are the D curves, matching the curve numbers passed to the chart.
    ''' </summary>
    Dim DCurveCheckbox() As CheckBox
    ''' <summary>
    ''' PlaceCheckboxes exits while this is False, so layout never indexes the array before
    ''' CreateDCurveCheckboxes has filled it.
    ''' </summary>
    Private DCurveCheckboxesCreated As Boolean
    ''' <summary>
    ''' Index 1 selects the measured value and index 2 the sine signal, and index 0 is unused.
    ''' </summary>
    Dim DRadioButton() As RadioButton

    Public RegNr As Integer
    Dim AntalKurvor As Integer
    ''' <summary>
    ''' Width divided by height of the panel's background image, fixed at Load, so the panel keeps
    ''' the image's proportions when resized.
    ''' </summary>
    Dim BackgroundImageWHRatio As Single
    Private Sub DInfoTrendChartFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' The chart is initialized before the checkboxes are created, because setting their
        ' Checked state fires handlers that call SetCurveOnOff on the chart.
        DInfoTrendUserChartControl1.InitializeGraph(RegNr)
        DInfoTrendLabelsSetup(RegNr)
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        ' Single division, e.g. an image 400 by 80 gives 5.0.
        BackgroundImageWHRatio = Panel1.BackgroundImage.Width / Panel1.BackgroundImage.Height
        DCurveCheckboxesCreated = False
        CreateDCurveCheckboxes()
        Me.Text = "Information om D-värdet för Regulator" & " " & RegModul.Reg.Regulator(RegNr).KretsNamn
        SetUpdateButtonText()
        ' The radio buttons must exist before UpdateDMeasValueSettings checks one of them.
        CreateMValueSelectRadioButtons()
        UpdateDMeasValueSettings()
        ' The first layout, which Paint alone would otherwise give only once the form is drawn.
        ResizePanel1()

    End Sub
    ''' <summary>
    ''' Puts the chart at the top-left, spanning the full client width, with a height that is the
    ''' fraction pty of the client height. For example, pty 0.4 and client height 546 give 218.4,
    ''' which is stored in the Integer as 218.
    ''' </summary>
    Public Sub SetChartControlPos()


        DInfoTrendUserChartControl1.Top = 0
        DInfoTrendUserChartControl1.Left = 0
        DInfoTrendUserChartControl1.Width = ClientRectangle.Width
        DInfoTrendUserChartControl1.Height = RegModul.Reg.RegInfoSettings.pty * ClientRectangle.Height

    End Sub
    ''' <summary>
    ''' The same per-controller DX_enhet flag makes the timer multiply the slope by 60, so the
    ''' caption and the value change together.
    ''' </summary>
    Private Sub DInfoTrendLabelsSetup(ByVal RegNr As Integer)
        Dim DEnhet_ärPerMinut As Boolean = RegModul.Reg.RegInfoSettings.DX_enhet(RegNr)
        If DEnhet_ärPerMinut Then
            LutningTextLabel.Text = "Lutning %/minut"
        Else
            LutningTextLabel.Text = "Lutning %/Sekund"
        End If

    End Sub
    ''' <summary>
    ''' The panel takes 81% of the space below the chart and starts 15% into it, leaving a 15% gap
    ''' that PlaceCheckboxes fills. Each label is centred on a fraction of the panel size: the top
    ''' row at height/2.1 and the bottom row at height/1.2. For example, 300 px below the chart
    ''' gives a panel height of 243, a top 45 px under the chart, and a label height of 0.14*243, or
    ''' about 34.
    ''' </summary>
    Private Sub ResizePanel1()
        Dim PanelHeight, TopPartiHeight, ClientRectHeight As Integer, DFilterToolTipText As String
        Dim Textx2size As Single


        ClientRectHeight = Me.ClientRectangle.Height
        TopPartiHeight = DInfoTrendUserChartControl1.Height
        PanelHeight = ClientRectHeight - TopPartiHeight

        Panel1.Height = (PanelHeight * 0.81) 'BackgroundImage används på Panelen
        Panel1.Width = (Panel1.Height * BackgroundImageWHRatio)
        Panel1.Top = (DInfoTrendUserChartControl1.Bottom + PanelHeight * 0.15)
        Panel1.Left = 5


        Textx2size = Panel1.Height * 0.14
        LutLabel.Height = Textx2size
        LutLabel.Top = (Panel1.Height / 2.1) - LutLabel.Height / 2
        LutLabel.Left = (Panel1.Width * 0.053) - LutLabel.Width / 2

        GainLabel.Height = Textx2size
        GainLabel.Top = (Panel1.Height / 1.2) - GainLabel.Height / 2
        GainLabel.Left = Panel1.Width * 0.19 - GainLabel.Width / 2
        ' The gain, D-time and filter texts are set here, so they follow parameter changes only on
        ' the next repaint and not on the timer.
        GainLabel.Text = RegModul.Reg.RegParamText.Förstärkning & "= " & FormatNumber(RegModul.Reg.Regulator(RegNr).Gain, 2)


        DTidLabel.Height = Textx2size
        DTidLabel.Top = (Panel1.Height / 1.2) - DTidLabel.Height / 2
        ' A digit count of -1 makes FormatNumber use the regional default number of decimals.
        DTidLabel.Text = "D-Tid " & FormatNumber(RegModul.Reg.Regulator(RegNr).Dtid, -1) & " S"
        DTidLabel.Refresh()
        DTidLabel.Left = Panel1.Width * 0.48 - DTidLabel.Width / 2 'räkna på textbredden! görs efter ändring av texten.

        DduAfterGainLabel.Height = Textx2size
        DduAfterGainLabel.Top = (Panel1.Height / 2.1) - DduAfterGainLabel.Height / 2
        DduAfterGainLabel.Left = Panel1.Width * 0.32 - DduAfterGainLabel.Width / 2

        DDUnfilteredLabel.Height = Textx2size
        DDUnfilteredLabel.Top = (Panel1.Height / 2.1) - DDUnfilteredLabel.Height / 2
        DDUnfilteredLabel.Left = Panel1.Width * 0.6 - DDUnfilteredLabel.Width / 2

        DFltTidLabel.Height = Textx2size
        DFltTidLabel.Top = (Panel1.Height / 1.2) - DFltTidLabel.Height / 2
        DFltTidLabel.Text = "D-Filtertid " & FormatNumber(RegModul.Reg.Regulator(RegNr).DFilter, 2) & " S"
        DFltTidLabel.Refresh()
        DFltTidLabel.Left = Panel1.Width * 0.75 - DFltTidLabel.Width / 2 'räkna på textbredden! görs efter ändring av texten.

        DduFinalLabel.Height = Textx2size
        DduFinalLabel.Top = (Panel1.Height / 2.1) - DduFinalLabel.Height / 2
        DduFinalLabel.Left = Panel1.Width * 0.91 - DduFinalLabel.Width / 2

        ' The tooltip only formats the stored Dtid, DMax and DFilter values. DFilter is read, not
        ' computed, here.
        DFilterToolTipText = "D-Filter = DTid/DMax " & FormatNumber(RegModul.Reg.Regulator(RegNr).Dtid, 1) & "/" & FormatNumber(RegModul.Reg.DMax, 1) & " = " & FormatNumber(RegModul.Reg.Regulator(RegNr).DFilter, 2)
        ToolTip1.SetToolTip(DFltTidLabel, DFilterToolTipText)

        ' These come after the panel is sized, because they read Panel1.Top, Width and Right.
        PlaceCheckboxes()
        PlaceRadioButtons()

        'Lutning Label
        LutningLabel.Left = Panel1.Right + 5
        ' The slope value sits flush with the panel bottom, just right of it, and its caption sits
        ' 8 px above it.
        LutningLabel.Top = Panel1.Bottom - LutningLabel.Height
        LutningTextLabel.Left = LutningLabel.Left
        LutningTextLabel.Top = LutningLabel.Top - LutningTextLabel.Height - 8


    End Sub
    ''' <summary>
    ''' Running the full layout on each repaint keeps the labels proportional to the current size
    ''' and refreshes the parameter texts.
    ''' </summary>
    Private Sub DInfoTrendChartFormulär_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ResizePanel1()
    End Sub
    Private Sub TrendChartFormulär_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' The chart is moved here, and once Load has built the check boxes the panel, check boxes
        ' and radio buttons follow at once, not only on the Paint that comes after.
        SetChartControlPos()
        If DCurveCheckboxesCreated Then ResizePanel1()
    End Sub
    Private Sub CreateDCurveCheckboxes()
        ' ReDim(5) gives indices 0 to 5, and only 1 to 5 are used.
        ReDim DCurveCheckbox(5)
        For i = 1 To 5
            DCurveCheckbox(i) = New CheckBox
            ' Str puts a leading space before positive numbers, and CInt in the handler still
            ' parses it.
            DCurveCheckbox(i).Tag = Str(i)
            Me.Controls.Add(DCurveCheckbox(i))
            ' The handler is attached before Checked is set, so a stored True fires CheckedChanged
            ' and switches that curve on in the chart and in the settings.
            AddHandler DCurveCheckbox(i).CheckedChanged, AddressOf Me.HandleDynamicCheckBoxCheckedChanged
            DCurveCheckbox(i).Checked = RegModul.Reg.RegInfoSettings.DCurveVisible(i)
        Next
        ' Only checkbox 1 gets text. Boxes 2 to 5 act as coloured swatches, see
        ' SetLabelAndCheckboxColors.
        DCurveCheckbox(1).Text = "Ärvärde"
        DCurveCheckboxesCreated = True
    End Sub
    Private Sub PlaceCheckboxes()
        Dim i As Integer
        Dim RutHöjd, RutYplacering, boxSize, PanelWidth As Single

        If Not DCurveCheckboxesCreated Then Exit Sub

        ' The boxes fill 90% of the gap, centred vertically. For example, a 45 px gap gives a 40.5
        ' height, stored as 40, placed 2.25 below the chart.
        RutHöjd = Panel1.Top - DInfoTrendUserChartControl1.Bottom 'Plats mellan chart och panel1
        boxSize = RutHöjd * 0.9
        RutYplacering = DInfoTrendUserChartControl1.Bottom + (RutHöjd - boxSize) / 2
        PanelWidth = Panel1.Width
        For i = 1 To 5
            DCurveCheckbox(i).Height = boxSize
            DCurveCheckbox(i).Top = RutYplacering

        Next
        DCurveCheckbox(1).Left = Panel1.Right + 5 'Ärvärde.
        ' These fractions of the panel width roughly line up with the label columns at 0.053,
        ' 0.32, 0.6 and 0.91.
        DCurveCheckbox(2).Left = PanelWidth * 0.05
        DCurveCheckbox(3).Left = PanelWidth * 0.32
        DCurveCheckbox(4).Left = PanelWidth * 0.6
        DCurveCheckbox(5).Left = PanelWidth * 0.9
        ' The measured value is shown under its checkbox, right of the panel, at the slope label's
        ' height.
        MeasValueLabel.Height = LutLabel.Height
        MeasValueLabel.Top = DCurveCheckbox(1).Bottom
        MeasValueLabel.Left = DCurveCheckbox(1).Left
        SetLabelAndCheckboxColors()
    End Sub
    Private Sub CreateMValueSelectRadioButtons()
        ReDim DRadioButton(2)
        For i = 1 To 2
            DRadioButton(i) = New RadioButton
            DRadioButton(i).Tag = Str(i)
            ' Click is used rather than CheckedChanged, so setting Checked in
            ' UpdateDMeasValueSettings never writes the selection back to the settings.
            AddHandler DRadioButton(i).Click, AddressOf Me.HandleDynamicRadioButtonClicked
            NyGroupBox1.Controls.Add(DRadioButton(i))
        Next


        DRadioButton(1).Text = "Ärvärde"
        DRadioButton(2).Text = "Sinus"
        PlaceRadioButtons()
    End Sub
    ''' <summary>
    ''' Lays out the two buttons inside the group box's client area, one above and one below its
    ''' middle. For example, font height 13 and client height 50 give padding 6.5, Yspace 28.25
    ''' and BoxSize about 15.5, so the tops are about 11.6 and 29.4.
    ''' </summary>
    Private Sub PlaceRadioButtons()
        Dim BoxSize, padding As Single, ybox, xbox, Yspace As Single
        Dim BoxHeight, NyBoxWidth As Single

        padding = NyGroupBox1.Font.Height / 2
        xbox = NyGroupBox1.Left
        ybox = NyGroupBox1.Top
        BoxHeight = NyGroupBox1.ClientRectangle.Height - padding
        NyBoxWidth = NyGroupBox1.ClientRectangle.Width
        Yspace = BoxHeight / 2 + padding
        BoxSize = Yspace * 0.55

        DRadioButton(1).Height = BoxSize
        DRadioButton(2).Height = BoxSize
        DRadioButton(1).Left = NyBoxWidth * 0.05
        DRadioButton(2).Left = NyBoxWidth * 0.05
        DRadioButton(1).Width = NyBoxWidth * 0.8
        DRadioButton(2).Width = NyBoxWidth * 0.8
        DRadioButton(1).Top = Yspace - BoxSize - Yspace * 0.04
        DRadioButton(2).Top = Yspace + Yspace * 0.04
    End Sub

    Private Sub SetLabelAndCheckboxColors()

        LutLabel.ForeColor = RegModul.Reg.RegInfoSettings.DCurveProperties.DLutningColor
        DduAfterGainLabel.ForeColor = RegModul.Reg.RegInfoSettings.DCurveProperties.DduGainColor
        DDUnfilteredLabel.ForeColor = RegModul.Reg.RegInfoSettings.DCurveProperties.DduUnfilteredColor
        DduFinalLabel.ForeColor = RegModul.Reg.RegInfoSettings.DCurveProperties.DduFinalColor
        DCurveCheckbox(1).ForeColor = RegModul.Reg.RegRutEgenskaper.Arv_farg
        ' Each swatch checkbox is made 20 px wide and given its label's text colour, which ties
        ' each box to its curve.
        DCurveCheckbox(2).Width = 20
        DCurveCheckbox(2).BackColor = LutLabel.ForeColor
        DCurveCheckbox(3).Width = 20
        DCurveCheckbox(3).BackColor = DduAfterGainLabel.ForeColor
        DCurveCheckbox(4).Width = 20
        DCurveCheckbox(4).BackColor = DDUnfilteredLabel.ForeColor
        DCurveCheckbox(5).Width = 20
        DCurveCheckbox(5).BackColor = DduFinalLabel.ForeColor
    End Sub
    Private Sub SetUpdateButtonText()
        If RegModul.DInfoUpDateFlag = False Then
            UpdateButton.Text = "Uppdatering är AV"
        Else
            UpdateButton.Text = "Uppdatering är PÅ"
        End If
    End Sub
    ''' <summary>
    ''' Sine mode shows the wavelength and amplitude boxes, filled from this controller's stored
    ''' values with no decimals. Measured mode hides them.
    ''' </summary>
    Private Sub UpdateDMeasValueSettings()
        If RegModul.Reg.RegInfoSettings.DMeasSinusSelection = False Then
            DRadioButton(1).Checked = True
            WaveLengthLabel.Visible = False
            WaveLengthTextBox.Visible = False
            AmplitudeLabel.Visible = False
            AmplitudeTextBox.Visible = False
        Else
            DRadioButton(2).Checked = True
            WaveLengthLabel.Visible = True
            WaveLengthTextBox.Visible = True
            WaveLengthTextBox.Text = FormatNumber(RegModul.Reg.RegInfoSettings.DSinusWaveLength(RegNr), 0)
            AmplitudeLabel.Visible = True
            AmplitudeTextBox.Visible = True
            AmplitudeTextBox.Text = FormatNumber(RegModul.Reg.RegInfoSettings.DSinusAmplitude(RegNr), 0)
        End If
    End Sub
    ''' <summary>
    ''' The checked state is mirrored both into DCurveVisible and into the chart, for the curve
    ''' number taken from the Tag.
    ''' </summary>
    Private Sub HandleDynamicCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'The curve number is the control's tag
        Dim KurvNr As Integer
        Dim Cb As CheckBox = CType(sender, CheckBox)
        KurvNr = CInt(Cb.Tag)

        If Cb.Checked Then
            RegModul.Reg.RegInfoSettings.DCurveVisible(KurvNr) = True
            DInfoTrendUserChartControl1.SetCurveOnOff(KurvNr, True)
        Else
            RegModul.Reg.RegInfoSettings.DCurveVisible(KurvNr) = False
            DInfoTrendUserChartControl1.SetCurveOnOff(KurvNr, False)
        End If
    End Sub
    ''' <summary>
    ''' Tag 1 selects the measured value and tag 2 the sine, and the visible fields are refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        'The selection number is the control's tag
        Dim MeasSelection As Integer
        Dim RadioButton1 As RadioButton = CType(sender, RadioButton)
        MeasSelection = CInt(RadioButton1.Tag)

        If MeasSelection = 1 Then
            RegModul.Reg.RegInfoSettings.DMeasSinusSelection = False

        End If
        If MeasSelection = 2 Then
            RegModul.Reg.RegInfoSettings.DMeasSinusSelection = True

        End If
        UpdateDMeasValueSettings()
    End Sub
    Private Sub EgenskaperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TR_VAL_GEM_EG.ShowDialog()
    End Sub
    Sub New(ByVal ThisRegNr As Integer)
        InitializeComponent()
        ' RegNr is set here because Load needs it. The form Tag keeps the Integer, and the chart
        ' Tag keeps the Str form with a leading space.
        Me.Tag = ThisRegNr
        RegNr = ThisRegNr
        DInfoTrendUserChartControl1.Tag = Str(RegNr)


    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub DInfoTrendChartFormulär_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' However the form is closed, the D input goes back to the measured value.
        RegModul.Reg.RegInfoSettings.DMeasSinusSelection = False
    End Sub

    Private Sub LabelsUpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelsUpdateTimer.Tick
        Dim Lutning As Single
        Dim DEnhet_ärPerMinut As Boolean

        ' With the flag off the labels keep their last values, which pauses the display.
        If RegModul.DInfoUpDateFlag = False Then Exit Sub
        Lutning = RegModul.Reg.Regulator(RegNr).Lutning
        DEnhet_ärPerMinut = RegModul.Reg.RegInfoSettings.DX_enhet(RegNr)
        If DEnhet_ärPerMinut = False Then


            LutningLabel.Text = FormatNumber(Lutning, 2)
        Else
            ' The slope is rounded to two decimals as a string, then converted back to a number
            ' and multiplied by 60. For example, 0.123 gives "0.12", then 7.2.
            LutningLabel.Text = ((FormatNumber(Lutning, 2)) * 60)
        End If
        ' The panel's slope label always shows the unscaled value, whatever the unit setting.
        LutLabel.Text = FormatNumber(Lutning, 2)
        DduAfterGainLabel.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).dduAfterGain, 1)
        DDUnfilteredLabel.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).dduUnfiltered, 1)
        DduFinalLabel.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).dduFinal, 1)
        MeasValueLabel.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).Ärvärde, 1)
    End Sub

    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click


        ' The flag lives in RegModul, so its state outlives this form, and the next form reads it
        ' in Load.
        RegModul.DInfoUpDateFlag = Not (RegModul.DInfoUpDateFlag)
        SetUpdateButtonText()

    End Sub

    Private Sub WaveLengthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveLengthTextBox.TextChanged
        ' Editing clears the red mark that a failed validation set.
        WaveLengthTextBox.BackColor = Color.White
    End Sub

    Private Sub AmplitudeTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmplitudeTextBox.TextChanged
        AmplitudeTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Numeric text is rounded by CLng and clamped to at least 2. For example, "1" is stored as 2
    ''' and "7.6" as 8. Non-numeric text turns the box red and leaves the stored wavelength
    ''' unchanged.
    ''' </summary>
    Private Sub WaveLengthTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveLengthTextBox.Validated
        Dim myInt As Long, myString As String
        myString = WaveLengthTextBox.Text
        If IsNumeric(myString) Then
            myInt = CLng(myString)
            If myInt < 2 Then
                myInt = 2
                WaveLengthTextBox.Text = Str(myInt)
            End If
            RegModul.Reg.RegInfoSettings.DSinusWaveLength(RegNr) = myInt
        Else
            WaveLengthTextBox.BackColor = Color.Red


        End If
    End Sub

    ''' <summary>
    ''' Same as the wavelength check but with no lower bound, so zero or negative amplitudes are
    ''' stored as typed.
    ''' </summary>
    Private Sub AmplitudeTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmplitudeTextBox.Validated
        Dim myInt As Long, myString As String
        myString = AmplitudeTextBox.Text
        If IsNumeric(myString) Then
            myInt = CLng(myString)
            RegModul.Reg.RegInfoSettings.DSinusAmplitude(RegNr) = myInt
        Else
            AmplitudeTextBox.BackColor = Color.Red
        End If
    End Sub

    Private Sub SetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupButton.Click
        ' A modal setup dialog for the same controller number.
        Dim SetupForm As New DInfoTrendSetupFormulär(RegNr)
        SetupForm.ShowDialog()
    End Sub

    Private Sub DInfoTrendUserChartControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInfoTrendUserChartControl1.Load

    End Sub
End Class
