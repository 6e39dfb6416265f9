''' <summary>
''' Edits the derivative-information trend settings for the controller numbered RegNr through a
''' private deep copy of Reg.RegInfoSettings, so the live settings stay unchanged until Apply is
''' clicked. On load the copy is made first and the controls are then filled from it. Filling the
''' controls raises their TextChanged and CheckedChanged handlers, which parse the text and write it
''' back into the copy, so the copy must exist before PopulateFormControls runs. Each later click or
''' edit validates its input and updates only the copy. ApplyNewSettings clones the copy back into
''' Reg, asks an open chart form to reload its configuration, and recomputes DFilter for controllers
''' 1 to 12 from the pending DMax; Close discards whatever has not been applied.
''' </summary>
Public Class DInfoTrendSetupFormulär

    ''' <summary>
    ''' Index of the controller being edited, set by the constructor before Load runs; every
    ''' per-controller array in the settings is read and written at this index.
    ''' </summary>
    Public RegNr As Int32
    ''' <summary>
    ''' Working copy that all handlers edit; it is replaced on load and cloned again on apply, so
    ''' the live settings never share its objects.
    ''' </summary>
    Public DInfoSettingsTemp As RegulatorInfoFormulärClass

    ''' <summary>
    ''' Pending maximum used as the divisor for every controller's DFilter; it reaches Reg only in
    ''' ApplyNewSettings.
    ''' </summary>
    Public DMax As Single

    ''' <summary>
    ''' Disposing closes the form without writing anything to Reg, so only edits made before an
    ''' earlier Apply survive.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The order matters: RegNr must already be set for the title and the indexing, and the clone
    ''' must exist before the controls are filled.
    ''' </summary>
    Private Sub TR_VAL_GEM_EG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Setup av trend för information om D-Värdet för regulator " & Reg.Regulator(RegNr).KretsNamn

        CreateCopyOfDTrendSetup()

        PopulateFormControls()

        ' Runs after all controls have their final text and fonts, so the resize component sees
        ' the filled layout.
        NetResize1.Refresh()

    End Sub

    ''' <summary>
    ''' Copies every value for RegNr from the working copy into the controls. Each Text assignment
    ''' raises the matching TextChanged handler, which parses the shown text back into the copy, so
    ''' a value the display rounds is stored in its rounded form.
    ''' </summary>
    Private Sub PopulateFormControls()

        Me.trendarea_Farg_label.BackColor = Me.DInfoSettingsTemp.DInfoChartBgColor(RegNr)
        Me.plotarea_Farg_label.BackColor = Me.DInfoSettingsTemp.plotarea_bgcolor(RegNr)
        Me.Skalor_Farg_label.BackColor = Me.DInfoSettingsTemp.SkalColor(RegNr)
        Me.grid_color_label.BackColor = Me.DInfoSettingsTemp.gridcolor(RegNr)
        Me.DSkala_Farg_label.BackColor = Me.DInfoSettingsTemp.DSkalColor(RegNr)

        ' Str puts a leading space before positive numbers, for example " 25"; Val in the
        ' TextChanged handler skips that space, so 25 is read back.
        Me.Plota_v_text.Text = Str(Me.DInfoSettingsTemp.DPlotArea.LeftProc(RegNr))
        Me.Plota_h_text.Text = Str(Me.DInfoSettingsTemp.DPlotArea.WidthProc(RegNr))
        Me.Plota_t_text.Text = Str(Me.DInfoSettingsTemp.DPlotArea.TopProc(RegNr))
        Me.Plota_b_text.Text = Str(Me.DInfoSettingsTemp.DPlotArea.HeightProc(RegNr))

        Me.Font_skal_label.Text = BasicMethod.CreateFontInfo(Me.DInfoSettingsTemp.Font_g(RegNr))

        ' The font is applied to the label only when the stored font has a name; otherwise the
        ' label keeps its designer font and shows only the description text.
        If (Me.DInfoSettingsTemp.Font_g(RegNr).Name > "") Then
            Me.Font_skal_label.Font = Me.DInfoSettingsTemp.Font_g(RegNr)
        End If

        Me.Numpoints_text.Text = Me.DInfoSettingsTemp.NumPoints(RegNr)

        ' Three decimals are shown, so a margin of 0.1 appears as 0.100 with the current culture's
        ' decimal separator.
        Me.ScrollRescaleMargin_text.Text = FormatNumber(Me.DInfoSettingsTemp.ScrollRescaleMargin(RegNr), 3)

        Me.PopulateGridTypeLabel_x(Me.DInfoSettingsTemp.GridType_x(RegNr))

        Me.PopulateGridTypeLabel_y(Me.DInfoSettingsTemp.GridType_y(RegNr))

        Me.Y_min_text.Text = Me.DInfoSettingsTemp.Ymin(RegNr)
        Me.Y_max_text.Text = Me.DInfoSettingsTemp.Ymax(RegNr)

        ' This enables or disables the tick fields, and the checkbox is then set to match.
        Me.SetAutoAxisControlStatus(Me.DInfoSettingsTemp.AutoAxis(RegNr))
        Me.SetScalePropertiesOnOff(Me.DInfoSettingsTemp.AutoAxis(RegNr))

        Me.MinorTicksPerMajor_X_text.Text = Me.DInfoSettingsTemp.MinorTicksPerMajor_x(RegNr)
        Me.Tickspace_X_text.Text = Me.DInfoSettingsTemp.tickspace_x(RegNr)
        Me.MinorTicksPerMajor_Y_text.Text = Me.DInfoSettingsTemp.MinorTicksPerMajor_y(RegNr)
        Me.Tickspace_Y_text.Text = Me.DInfoSettingsTemp.tickspace_y(RegNr)

        Me.X_omr_text.Text = Me.DInfoSettingsTemp.DX_Range(RegNr)

        Me.Populate_X_enh_label(Me.DInfoSettingsTemp.DX_enhet(RegNr))

        Me.PopulateTextSettings()

        Me.Kurva_1_CLabel.BackColor = Me.DInfoSettingsTemp.DCurveProperties.DLutningColor
        Me.Kurva_2_CLabel.BackColor = Me.DInfoSettingsTemp.DCurveProperties.DduGainColor
        Me.Kurva_3_CLabel.BackColor = Me.DInfoSettingsTemp.DCurveProperties.DduUnfilteredColor
        Me.Kurva_4_CLabel.BackColor = Me.DInfoSettingsTemp.DCurveProperties.DduFinalColor
        Me.Kurva_Mätvärde_CLabel.BackColor = Me.DInfoSettingsTemp.DCurveProperties.DMeasColor
        Me.Kurva_D_Linje_CLabel.BackColor = Me.DInfoSettingsTemp.DCurveProperties.DLineColor
        Me.kurva_1_ThickTextBox.Text = Str(Me.DInfoSettingsTemp.DCurveProperties.DLutningThickness)
        Me.kurva_2_ThickTextBox.Text = Str(Me.DInfoSettingsTemp.DCurveProperties.DduGainThickness)
        Me.kurva_3_ThickTextBox.Text = Str(Me.DInfoSettingsTemp.DCurveProperties.DduUnfilteredThickness)
        Me.kurva_4_ThickTextBox.Text = Str(Me.DInfoSettingsTemp.DCurveProperties.DduFinalThickness)
        Me.kurva_Meas_ThickTextBox.Text = Str(Me.DInfoSettingsTemp.DCurveProperties.DMeasThickness)
        Me.kurva_D_Line_ThickTextBox.Text = Str(Me.DInfoSettingsTemp.DCurveProperties.DLineThickness)
        ' This value is read from the live Reg settings rather than from the copy; right after the
        ' clone in Load both hold the same value.
        Me.kurva_D_Line_LengthTextBox.Text = RegModul.Reg.RegInfoSettings.DCurveProperties.DLineLength(RegNr)

        ' CStr keeps all decimals, and the TextChanged handler parses that text back into
        ' DMax, so a stored 12.34 stays 12.34 on Apply.
        Me.DMax = Reg.DMax
        Me.DMaxTextBox.Text = CStr(DMax)

    End Sub

    ''' <summary>
    ''' Deep-copies through serialization, so the objects and arrays in the copy are separate from
    ''' the live settings and edits here do not show in the chart before Apply.
    ''' </summary>
    Public Sub CreateCopyOfDTrendSetup()

        Me.DInfoSettingsTemp = BasicMethod.CloneViaSerialization(Reg.RegInfoSettings)

    End Sub

    ''' <summary>
    ''' Maps the grid type code to its label: 1 gives Minor, 2 gives Major, 3 gives Max, and any
    ''' other value leaves the label blank.
    ''' </summary>
    Private Sub PopulateGridTypeLabel_x(ByVal GridType As Int32)

        Select Case GridType
            Case 1
                Me.GridTypeLabel_x.Text = "Minor"
            Case 2
                Me.GridTypeLabel_x.Text = "Major"
            Case 3
                Me.GridTypeLabel_x.Text = "Max"
            Case Else : Me.GridTypeLabel_x.Text = ""
        End Select

    End Sub

    Private Sub PopulateGridTypeLabel_y(ByVal GridType As Int32)

        Select Case GridType
            Case 1
                Me.GridTypeLabel_y.Text = "Minor"
            Case 2
                Me.GridTypeLabel_y.Text = "Major"
            Case 3
                Me.GridTypeLabel_y.Text = "Max"
            Case Else : Me.GridTypeLabel_y.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' The five colour handlers follow the same pattern: the swatch label and the array entry for
    ''' RegNr change only when the dialog returns OK, and Cancel leaves both unchanged.
    ''' </summary>
    Private Sub trendarea_Farg_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trendarea_Farg_label.Click

        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DInfoChartBgColor(RegNr) = MyLabel.BackColor

        End If

    End Sub


    Private Sub plotarea_Farg_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles plotarea_Farg_label.Click

        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.plotarea_bgcolor(RegNr) = MyLabel.BackColor

        End If

    End Sub

    Private Sub Skalor_Farg_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Skalor_Farg_label.Click

        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.SkalColor(RegNr) = MyLabel.BackColor

        End If

    End Sub

    Private Sub grid_color_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid_color_label.Click

        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.gridcolor(RegNr) = MyLabel.BackColor

        End If

    End Sub

    Private Sub DSkala_Farg_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DSkala_Farg_label.Click

        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DSkalColor(RegNr) = MyLabel.BackColor

        End If

    End Sub

    Private Sub GridTypeLabel_x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridTypeLabel_x.Click

        ' Clicking cycles the code 1→2→3→1. A stored 3 becomes 4, wraps to 1 and shows Minor; a
        ' stored 0 is first raised to 1 and then becomes 2 (Major).
        Dim GridType As Int32 = Me.DInfoSettingsTemp.GridType_x(RegNr)

        If (GridType < 1) Then GridType = 1 ' Osäkerhet i samband med inför genomkörning av program
        GridType = GridType + 1
        If (GridType > 3) Then GridType = 1
        Me.DInfoSettingsTemp.GridType_x(RegNr) = GridType
        Me.PopulateGridTypeLabel_x(GridType)

    End Sub

    Private Sub GridTypeLabel_y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridTypeLabel_y.Click

        ' Same cycle as the X grid type, applied to the Y-axis array.
        Dim GridType As Int32 = Me.DInfoSettingsTemp.GridType_y(RegNr)

        If (GridType < 1) Then GridType = 1 ' Osäkerhet i samband med inför genomkörning av program
        GridType = GridType + 1
        If (GridType > 3) Then GridType = 1
        Me.DInfoSettingsTemp.GridType_y(RegNr) = GridType
        Me.PopulateGridTypeLabel_y(GridType)

    End Sub

    ''' <summary>
    ''' Refreshes all four text rows from the copy. A hidden text gets a disabled label, and a
    ''' disabled label raises no Click, so its text cannot be edited until its checkbox is ticked.
    ''' </summary>
    Private Sub PopulateTextSettings()

        Me.TrendTextLabel_1.Text = Me.DInfoSettingsTemp.TrendText(RegNr).Text(1)
        Me.TrendTextLabel_1.ForeColor = Me.DInfoSettingsTemp.TrendText(RegNr).TextColor(1)
        If (Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(1) = True) Then
            ' Setting Checked to the value it already has raises no CheckedChanged, so calling
            ' this method from the checkbox handlers does not loop.
            Me.TrendTextCheckBox_1.Checked = True
            Me.TrendTextLabel_1.Enabled = True
        Else
            Me.TrendTextCheckBox_1.Checked = False
            Me.TrendTextLabel_1.Enabled = False
        End If

        Me.TrendTextLabel_2.Text = Me.DInfoSettingsTemp.TrendText(RegNr).Text(2)
        Me.TrendTextLabel_2.ForeColor = Me.DInfoSettingsTemp.TrendText(RegNr).TextColor(2)
        If (Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(2) = True) Then
            Me.TrendTextCheckBox_2.Checked = True
            Me.TrendTextLabel_2.Enabled = True
        Else
            Me.TrendTextCheckBox_2.Checked = False
            Me.TrendTextLabel_2.Enabled = False
        End If

        Me.TrendTextLabel_3.Text = Me.DInfoSettingsTemp.TrendText(RegNr).Text(3)
        Me.TrendTextLabel_3.ForeColor = Me.DInfoSettingsTemp.TrendText(RegNr).TextColor(3)
        If (Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(3) = True) Then
            Me.TrendTextCheckBox_3.Checked = True
            Me.TrendTextLabel_3.Enabled = True
        Else
            Me.TrendTextCheckBox_3.Checked = False
            Me.TrendTextLabel_3.Enabled = False
        End If

        Me.TrendTextLabel_4.Text = Me.DInfoSettingsTemp.TrendText(RegNr).Text(4)
        Me.TrendTextLabel_4.ForeColor = Me.DInfoSettingsTemp.TrendText(RegNr).TextColor(4)
        If (Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(4) = True) Then
            Me.TrendTextCheckBox_4.Checked = True
            Me.TrendTextLabel_4.Enabled = True
        Else
            Me.TrendTextCheckBox_4.Checked = False
            Me.TrendTextLabel_4.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Setting Checked raises CheckedChanged when the value changes, and that handler stores
    ''' AutoAxis and toggles the tick fields.
    ''' </summary>
    Private Sub SetScalePropertiesOnOff(ByVal Status As Boolean)

        Me.AutoScaleCheckBox.Checked = Status

    End Sub

    ''' <summary>
    ''' True means minutes and False means seconds for the X range.
    ''' </summary>
    Private Sub Populate_X_enh_label(ByVal Status As Boolean)
        If (Status = True) Then
            Me.X_enh_Label.Text = "Minuter"
        Else
            Me.X_enh_Label.Text = "Sekunder"
        End If
    End Sub

    ''' <summary>
    ''' Holds the most recently chosen font; it is assigned only when the font dialog is not
    ''' cancelled.
    ''' </summary>
    Dim MyFont As Font

    ''' <summary>
    ''' Opens the font dialog preset to the stored scale font. Any result other than Cancel stores
    ''' the chosen font in the copy and shows its description and face on the label.
    ''' </summary>
    Private Sub valj_trend_skal_font()

        Dim avbryt As Boolean = False
        'Font kommer att initieras till det typsnitt och den teckensnittsstil 
        'som är tilldelade reglerarens text
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = Me.DInfoSettingsTemp.Font_g(RegNr)
        'Visar dialogfönstret och returnerar användarens val
        If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            'Inställning av namn och teckensnittsvärden för klickad Label
            MyFont = FontDialog1.Font
        Else
            avbryt = True
        End If
        If (avbryt = False) Then

            Me.DInfoSettingsTemp.Font_g(RegNr) = MyFont
            Me.Font_skal_label.Text = BasicMethod.CreateFontInfo(Me.DInfoSettingsTemp.Font_g(RegNr))
            Me.Font_skal_label.Font = Me.DInfoSettingsTemp.Font_g(RegNr)

        End If

    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        'För att regulatorens inställningar inte ska ändras innan inställningarna verkligen verkställts 
        'kloner vi inställningarna och applicerar dem först då verkställ-knappen klickas
        ApplyNewSettings()
    End Sub

    ''' <summary>
    ''' Clones the copy back into Reg, so this form can keep editing without changing the live
    ''' settings through shared references. It can be called repeatedly while the form stays open.
    ''' </summary>
    Public Sub ApplyNewSettings()

        Reg.RegInfoSettings = BasicMethod.CloneViaSerialization(Me.DInfoSettingsTemp)

        Dim fname As String = GetType(DInfoTrendChartFormulär).Name()

        ' Looks for an open chart form by type name; FirstOrDefault returns Nothing when none is
        ' open, and in that case only the stored settings change.
        Dim MyChartForm As DInfoTrendChartFormulär = _
        CType(Application.OpenForms.Cast(Of System.Object).Where(Function(w) (CType(w, Form).GetType.Name() = fname)).FirstOrDefault(), DInfoTrendChartFormulär)

        If Not MyChartForm Is Nothing Then
            MyChartForm.DInfoTrendUserChartControl1.ApplyDInfoTrendConfiguration(RegNr)
        End If

        ' The chart is reconfigured before DMax is updated. DMaxTextBox_TextChanged keeps DMax at
        ' 0.1 or above, so the divisor is never zero or negative.
        Reg.DMax = Me.DMax
        For r = 1 To RegulatorInfo.AntalRegulatorer

            ' Every controller is recomputed, not only RegNr: with Dtid 30 and DMax 10, DFilter
            ' becomes 3; with DMax 0.1, DFilter is 10 times Dtid.
            Reg.Regulator(r).DFilter = Reg.Regulator(r).Dtid / Reg.DMax

        Next r

    End Sub

    Private Sub Font_skal_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Font_skal_label.Click
        valj_trend_skal_font()
    End Sub

    Private Sub Plota_v_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_v_text.TextChanged

        ' Val reads the leading number and ignores the rest, so "12abc" gives 12, and empty text
        ' gives 0, which is rejected.
        Dim Dummy As Single = Val(Me.Plota_v_text.Text)

        ' Left and top accept values strictly between 0 and 99, width and height values strictly
        ' between 0 and 100. Text outside the range is ignored, and the copy keeps its last
        ' accepted value while the box still shows the rejected text.
        If (Dummy > 0 And Dummy < 99) Then
            Me.DInfoSettingsTemp.DPlotArea.LeftProc(RegNr) = Dummy
        End If

    End Sub

    Private Sub Plota_h_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_h_text.TextChanged

        Dim Dummy As Single = Val(Me.Plota_h_text.Text)

        If (Dummy < 100 And Dummy > 0) Then
            Me.DInfoSettingsTemp.DPlotArea.WidthProc(RegNr) = Dummy
        End If

    End Sub

    Private Sub Plota_t_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_t_text.TextChanged

        Dim Dummy As Single = Val(Me.Plota_t_text.Text)

        If (Dummy > 0 And Dummy < 99) Then
            Me.DInfoSettingsTemp.DPlotArea.TopProc(RegNr) = Dummy
        End If

    End Sub

    Private Sub Plota_b_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_b_text.TextChanged

        Dim Dummy As Single = Val(Me.Plota_b_text.Text)

        If (Dummy < 100 And Dummy > 0) Then
            Me.DInfoSettingsTemp.DPlotArea.HeightProc(RegNr) = Dummy
        End If

    End Sub

    Private Sub Y_max_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_max_text.TextChanged
        ' Convert.ToSingle parses with the current culture. No check keeps Ymin below Ymax, so
        ' each bound is stored on its own.
        If (IsNumeric(Me.Y_max_text.Text) = True) Then
            Dim Dummy = Convert.ToSingle(Me.Y_max_text.Text)
            Me.DInfoSettingsTemp.Ymax(RegNr) = Dummy
        End If
    End Sub

    Private Sub Y_min_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_min_text.TextChanged
        If (IsNumeric(Me.Y_min_text.Text) = True) Then
            Dim Dummy = Convert.ToSingle(Me.Y_min_text.Text)
            Me.DInfoSettingsTemp.Ymin(RegNr) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' With automatic axes the four tick fields are disabled, but their stored values are kept.
    ''' </summary>
    Private Sub SetAutoAxisControlStatus(ByVal Status As Boolean)

        If Status = True Then
            Me.MinorTicksPerMajor_X_text.Enabled = False
            Me.Tickspace_X_text.Enabled = False
            Me.MinorTicksPerMajor_Y_text.Enabled = False
            Me.Tickspace_Y_text.Enabled = False
        Else
            Me.MinorTicksPerMajor_X_text.Enabled = True
            Me.Tickspace_X_text.Enabled = True
            Me.MinorTicksPerMajor_Y_text.Enabled = True
            Me.Tickspace_Y_text.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Stores the checkbox state in the copy, then enables or disables the tick fields to match.
    ''' </summary>
    Private Sub AutoScaleCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoScaleCheckBox.CheckedChanged
        Me.DInfoSettingsTemp.AutoAxis(RegNr) = Me.AutoScaleCheckBox.Checked
        SetAutoAxisControlStatus(Me.DInfoSettingsTemp.AutoAxis(RegNr))
    End Sub

    Private Sub MinorTicksPerMajor_X_text_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinorTicksPerMajor_X_text.TextChanged
        If (IsNumeric(Me.MinorTicksPerMajor_X_text.Text) = True) Then
            ' CInt rounds half to even after Val, so "2.5" gives 2 and "3.5" gives 4; only results
            ' from 1 to 10 are stored.
            Dim Dummy As Int32 = CInt(Val(Me.MinorTicksPerMajor_X_text.Text))
            If (Dummy > 0 And Dummy < 11) Then Me.DInfoSettingsTemp.MinorTicksPerMajor_x(RegNr) = Dummy
        End If
    End Sub

    Private Sub MinorTicksPerMajor_Y_text_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinorTicksPerMajor_Y_text.TextChanged
        If (IsNumeric(Me.MinorTicksPerMajor_Y_text.Text) = True) Then
            Dim Dummy As Int32 = CInt(Val(Me.MinorTicksPerMajor_Y_text.Text))
            If (Dummy > 0 And Dummy < 11) Then Me.DInfoSettingsTemp.MinorTicksPerMajor_y(RegNr) = Dummy
        End If
    End Sub

    Private Sub Tickspace_Y_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tickspace_Y_text.TextChanged
        If (IsNumeric(Me.Tickspace_Y_text.Text) = True) Then
            Dim Dummy As Int32 = CInt(Val(Me.Tickspace_Y_text.Text))
            ' The Y tick spacing is limited to 1..10, like the minor tick counts.
            If (Dummy > 0 And Dummy < 11) Then Me.DInfoSettingsTemp.tickspace_y(RegNr) = Dummy
        End If
    End Sub

    Private Sub Tickspace_X_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tickspace_X_text.TextChanged
        If (IsNumeric(Me.Tickspace_X_text.Text) = True) Then
            Dim Dummy As Int32 = CInt(Val(Me.Tickspace_X_text.Text))
            ' Unlike the Y spacing, any integer is stored here, including 0 and negative values.
            Me.DInfoSettingsTemp.tickspace_x(RegNr) = Dummy
        End If
    End Sub

    Private Sub X_omr_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X_omr_text.TextChanged
        If (IsNumeric(Me.X_omr_text.Text) = True) Then
            Dim Dummy As Int32 = CInt(Val(Me.X_omr_text.Text))
            ' Any integer is stored; the unit is set separately by X_enh_Label.
            Me.DInfoSettingsTemp.DX_Range(RegNr) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' Each click flips the unit between minutes and seconds and redraws the label text.
    ''' </summary>
    Private Sub X_enh_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X_enh_Label.Click
        Me.DInfoSettingsTemp.DX_enhet(RegNr) = Not (Me.DInfoSettingsTemp.DX_enhet(RegNr))
        Me.Populate_X_enh_label(Me.DInfoSettingsTemp.DX_enhet(RegNr))
    End Sub

    ''' <summary>
    ''' Writes the visibility flag, then repopulates all four rows, which enables or disables the
    ''' label to match.
    ''' </summary>
    Private Sub TrendTextCheckBox_1_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_1.CheckedChanged

        If (Me.TrendTextCheckBox_1.Checked = True) Then
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(1) = True
        Else
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(1) = False
        End If
        Me.PopulateTextSettings()

    End Sub

    Private Sub TrendTextLabel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_1.Click

        ' The sub-dialog is modal and receives the working copy, not Reg.RegInfoSettings, together
        ' with the controller number, the text index and this form.
        Dim TR_val_TextFormulär As DtrendTexterSetupFormulär = New DtrendTexterSetupFormulär(RegNr, 1, Me, Me.DInfoSettingsTemp)
        TR_val_TextFormulär.ShowDialog()

    End Sub

    Private Sub TrendTextCheckBox_2_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_2.CheckedChanged

        If (Me.TrendTextCheckBox_2.Checked = True) Then
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(2) = True
        Else
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(2) = False
        End If
        Me.PopulateTextSettings()

    End Sub

    Private Sub TrendTextCheckBox_3_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_3.CheckedChanged

        If (Me.TrendTextCheckBox_3.Checked = True) Then
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(3) = True
        Else
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(3) = False
        End If
        Me.PopulateTextSettings()

    End Sub

    Private Sub TrendTextCheckBox_4_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_4.CheckedChanged

        If (Me.TrendTextCheckBox_4.Checked = True) Then
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(4) = True
        Else
            Me.DInfoSettingsTemp.TrendText(RegNr).Synlig(4) = False
        End If
        Me.PopulateTextSettings()

    End Sub

    Private Sub TrendTextLabel_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_2.Click

        Dim TR_val_TextFormulär As DtrendTexterSetupFormulär = New DtrendTexterSetupFormulär(RegNr, 2, Me, Me.DInfoSettingsTemp)
        TR_val_TextFormulär.ShowDialog()

    End Sub

    Private Sub TrendTextLabel_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_3.Click

        Dim TR_val_TextFormulär As DtrendTexterSetupFormulär = New DtrendTexterSetupFormulär(RegNr, 3, Me, Me.DInfoSettingsTemp)
        TR_val_TextFormulär.ShowDialog()

    End Sub

    Private Sub TrendTextLabel_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_4.Click

        Dim TR_val_TextFormulär As DtrendTexterSetupFormulär = New DtrendTexterSetupFormulär(RegNr, 4, Me, Me.DInfoSettingsTemp)
        TR_val_TextFormulär.ShowDialog()

    End Sub

    Private Sub Numpoints_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Numpoints_text.TextChanged

        If (IsNumeric(Me.Numpoints_text.Text) = True) Then

            ' The numeric string converts implicitly to Double; only values strictly between 1 and
            ' 2000 are stored, so whole counts from 2 to 1999.
            Dim Dummy As Double = Me.Numpoints_text.Text

            If (Dummy > 1 And Dummy < 2000) Then Me.DInfoSettingsTemp.NumPoints(RegNr) = Dummy

        End If

    End Sub

    Private Sub ScrollRescaleMargin_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollRescaleMargin_text.TextChanged

        Dim Dummy As Double
        Dim tempstring As String
        ' Rutinen ConvertToCorrectDecimalSeparator anropas för att säkerställa att användaren haft möjlighet att använda kommatecken eller trippelpunkter
        tempstring = BasicMethod.ConvertToCorrectDecimalSeparator(Me.ScrollRescaleMargin_text.Text)

        If (IsNumeric(tempstring) = True) Then

            Dummy = tempstring

            ' Only a margin strictly between 0 and 1 is stored, for example 0.25; 0 and 1
            ' themselves are rejected.
            If (Dummy > 0 And Dummy < 1) Then Me.DInfoSettingsTemp.ScrollRescaleMargin(RegNr) = Dummy

        End If

    End Sub


    ''' <summary>
    ''' The caller passes the controller number here; Load relies on it, so the form cannot be used
    ''' without this constructor.
    ''' </summary>
    Sub New(ByVal MyRegNr As Int32)

        MyBase.New()

        'Anrop krävs av den Windowsforminformationskonstruktör.
        InitializeComponent()

        RegNr = MyRegNr

    End Sub

    ''' <summary>
    ''' The curve colours and thicknesses are single values in DCurveProperties, not indexed by
    ''' RegNr, unlike the chart colours and DLineLength.
    ''' </summary>
    Private Sub Kurva_1_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_1_CLabel.Click

        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DCurveProperties.DLutningColor = MyLabel.BackColor

        End If

    End Sub

    Private Sub Kurva_2_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_2_CLabel.Click
        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DCurveProperties.DduGainColor = MyLabel.BackColor

        End If
    End Sub

    Private Sub Kurva_3_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_3_CLabel.Click
        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DCurveProperties.DduUnfilteredColor = MyLabel.BackColor

        End If
    End Sub

    Private Sub Kurva_4_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_4_CLabel.Click
        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DCurveProperties.DduFinalColor = MyLabel.BackColor

        End If
    End Sub

    Private Sub Kurva_Mätvärde_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_Mätvärde_CLabel.Click
        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DCurveProperties.DMeasColor = MyLabel.BackColor

        End If
    End Sub

    Private Sub Kurva_D_Linje_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_D_Linje_CLabel.Click
        Dim MyLabel As System.Windows.Forms.Label = TryCast(sender, System.Windows.Forms.Label)

        If (Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then

            MyLabel.BackColor = Me.ColorDialog1.Color
            Me.DInfoSettingsTemp.DCurveProperties.DLineColor = MyLabel.BackColor

        End If
    End Sub

    Private Sub kurva_1_ThickTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kurva_1_ThickTextBox.TextChanged
        Dim Dummy As Int32
        Dim myString As String
        myString = Me.kurva_1_ThickTextBox.Text
        If (IsNumeric(myString)) = True Then
            ' The numeric string converts implicitly to Int32 with rounding. The value is then
            ' clamped to 1..10 rather than rejected, so "15" stores 10 and "0" stores 1, while the
            ' box still shows what was typed.
            Dummy = myString
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            Me.DInfoSettingsTemp.DCurveProperties.DLutningThickness = Dummy
        End If
    End Sub

    Private Sub kurva_2_ThickTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kurva_2_ThickTextBox.TextChanged
        Dim Dummy As Int32
        Dim myString As String
        myString = Me.kurva_2_ThickTextBox.Text
        If (IsNumeric(myString)) = True Then
            ' Same conversion and 1..10 clamping as for curve 1.
            Dummy = myString
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            Me.DInfoSettingsTemp.DCurveProperties.DduGainThickness = Dummy
        End If
    End Sub

    Private Sub kurva_3_ThickTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kurva_3_ThickTextBox.TextChanged
        Dim Dummy As Int32
        Dim myString As String
        myString = Me.kurva_3_ThickTextBox.Text
        If (IsNumeric(myString)) = True Then
            ' Same conversion and 1..10 clamping as for curve 1.
            Dummy = myString
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            Me.DInfoSettingsTemp.DCurveProperties.DduUnfilteredThickness = Dummy
        End If
    End Sub

    Private Sub kurva_4_ThickTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kurva_4_ThickTextBox.TextChanged
        Dim Dummy As Int32
        Dim myString As String
        myString = Me.kurva_4_ThickTextBox.Text
        If (IsNumeric(myString)) = True Then
            ' Same conversion and 1..10 clamping as for curve 1.
            Dummy = myString
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            Me.DInfoSettingsTemp.DCurveProperties.DduFinalThickness = Dummy
        End If
    End Sub

    Private Sub kurva_Meas_ThickTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kurva_Meas_ThickTextBox.TextChanged
        Dim Dummy As Int32
        Dim myString As String
        myString = Me.kurva_Meas_ThickTextBox.Text
        If (IsNumeric(myString)) = True Then
            ' Same conversion and 1..10 clamping as for curve 1.
            Dummy = myString
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            Me.DInfoSettingsTemp.DCurveProperties.DMeasThickness = Dummy
        End If
    End Sub

    Private Sub kurva_D_Line_ThickTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kurva_D_Line_ThickTextBox.TextChanged
        Dim Dummy As Int32
        Dim myString As String
        myString = Me.kurva_D_Line_ThickTextBox.Text
        If (IsNumeric(myString)) = True Then
            ' Same conversion and 1..10 clamping as for curve 1.
            Dummy = myString
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            Me.DInfoSettingsTemp.DCurveProperties.DLineThickness = Dummy
        End If
    End Sub

    Private Sub kurva_D_Line_LengthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles kurva_D_Line_LengthTextBox.TextChanged
        Dim Dummy As Int32
        Dim myString As String
        myString = Me.kurva_D_Line_LengthTextBox.Text
        If (IsNumeric(myString)) = True Then
            ' The length is clamped to 3..10000, so "1" stores 3 and "20000" stores 10000. It is
            ' stored per controller at RegNr.
            Dummy = myString
            If Dummy < 3 Then Dummy = 3
            If Dummy > 10000 Then Dummy = 10000
            Me.DInfoSettingsTemp.DCurveProperties.DLineLength(Me.RegNr) = Dummy
        End If
    End Sub

    Private Sub DMaxTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DMaxTextBox.TextChanged
        Dim myString As String = Me.DMaxTextBox.Text

        If (IsNumeric(myString)) = True Then

            ' Only the pending field changes here; Reg.DMax and the DFilter values are updated on
            ' Apply.
            DMax = myString

            ' Values of 0.1 or below are raised to 0.1, so typing 0 stores 0.1 while the box still
            ' shows 0.
            If (DMax <= 0.1) Then DMax = 0.1

        End If

    End Sub

End Class
