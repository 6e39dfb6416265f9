Partial Public Class TR_VAL_GEM_EG
    ''' <summary>
    ''' Edits the settings of the trend numbered ATP on a private working copy, TrendSetup, and
    ''' copies it onto the live trend only when Verkställ is pressed. Load clones the live trend
    ''' into TrendSetup and then fills every control from it. Each TextChanged, CheckedChanged or
    ''' Click handler writes one validated value back into TrendSetup, and input that fails a check
    ''' is ignored so the copy keeps its last good value. Fonts, tick spacing, grid types, axis mode
    ''' and plot-area percentages are stored per picture, indexed by BasicInfo.VBild; colours,
    ''' ranges, units and curve count are shared across pictures. TrendSetup starts as a fresh
    ''' ClassTrender so designer-time events have an object to write to; Load replaces it.
    ''' </summary>
    Private TrendSetup As New ClassTrender(ATP)
    Private MyFont As Font
    ''' <summary>
    ''' Closes the dialog without applying, so TrendSetup and all unapplied edits are dropped;
    ''' anything already applied stays on the live trend.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Populating the controls fires their change handlers, which write the shown values back into
    ''' TrendSetup. The clone must therefore come first, or those writes would land on the
    ''' placeholder object.
    ''' </summary>
    Private Sub TR_VAL_GEM_EG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A serialized deep copy, so edits here cannot reach Trend(ATP) or its arrays until Apply
        ' copies the other way.
        TrendSetup = CType(BasicMethod.CloneViaSerialization(Trend(ATP)), ClassTrender)
        ' The header labels read the live module state, not the copy. Str puts a leading space
        ' before non-negative numbers, so ATP 3 shows as " 3 " followed by the heading.
        Me.Atp_Label.Text = Str(RegModul.ATP) & " " & RegModul.Trend(RegModul.ATP).Överskrift
        Me.Bild_Label.Text = Str(RegModul.BasicInfo.VBild) & "  " & RegModul.BildEgenskaper(RegModul.BasicInfo.VBild).ÖverskriftText

        '----------------------------Texteffekter------------------
        Font_text_label.Text = BasicMethod.CreateFontInfo(TrendSetup.FontTextrutor(BasicInfo.VBild))
        ' The preview label keeps its designer font unless the stored font has a name; the
        ' describing text is set in every case.
        If TrendSetup.FontTextrutor(BasicInfo.VBild).Name > "" Then
            Font_text_label.Font = TrendSetup.FontTextrutor(BasicInfo.VBild)
        End If
        '-----------------------------Skalinfo------------
        Font_skal_label.Text = BasicMethod.CreateFontInfo(TrendSetup.FontSkalor_Labels(BasicInfo.VBild))
        If TrendSetup.FontSkalor_Labels(BasicInfo.VBild).Name > "" Then
            Font_skal_label.Font = TrendSetup.FontSkalor_Labels(BasicInfo.VBild)
        End If
        '------------------------ytitel
        Font_Y_titel_label.Text = BasicMethod.CreateFontInfo(TrendSetup.Font_ti(BasicInfo.VBild))
        If TrendSetup.Font_ti(BasicInfo.VBild).Name > "" Then
            Font_Y_titel_label.Font = TrendSetup.Font_ti(BasicInfo.VBild)
        End If

        '-----------------Autosize fontlabel
        If TrendSetup.FontAutoSize_t = True Then
            ' Changing Checked here fires FontLabelAutoScaleCheckBox_checkedChanged, which stores
            ' the same value back into TrendSetup.
            FontLabelAutoScaleCheckBox.Checked = True
        Else
            FontLabelAutoScaleCheckBox.Checked = False
        End If
        ' Ant_kurv_text_TextChanged fires and clamps the value to 1..8 in TrendSetup as a side
        ' effect.
        Ant_kurv_text.Text = Str(TrendSetup.AntalKurvor)

        ' The colour swatches are display-only labels whose BackColor carries the chosen colour;
        ' clicking them opens ColorDialog1.
        plotarea_Farg_label.BackColor = TrendSetup.plotarea_bgcolor
        trendarea_Farg_label.BackColor = TrendSetup.BgColor
        grid_color_label.BackColor = TrendSetup.gridcolor
        Skalor_Farg_label.BackColor = TrendSetup.SkalColor
        Linjal_Farg_label.BackColor = TrendSetup.Linjalcolor

        ' X_enhet is a Boolean: True shows minutes, False shows seconds.
        Populate_X_enh_label(TrendSetup.X_enhet)

        ' Str yields text such as " 5"; the numeric handlers accept the leading space, so the
        ' value round-trips unchanged.
        MinorTicksPerMajor_Y_text.Text = Str(TrendSetup.MinorTicksPerMajor_y(BasicInfo.VBild))
        Tickspace_Y_text.Text = Str(TrendSetup.tickspace_y(BasicInfo.VBild))
        MinorTicksPerMajor_X_text.Text = Str(TrendSetup.MinorTicksPerMajor_x(BasicInfo.VBild))
        Tickspace_X_text.Text = Str(TrendSetup.tickspace_x(BasicInfo.VBild))

        ' Shown with three decimals, e.g. 0.05 becomes 0.050. The handler accepts only values
        ' strictly between 0 and 1.
        ScrollRescaleMargin_text.Text = FormatNumber(TrendSetup.ScrollRescaleMargin, 3)

        Overskrift_text.Text = TrendSetup.Överskrift
        Y_axel_text.Text = TrendSetup.Ytext
        X_omr_text.Text = TrendSetup.XRange
        Y_min_text.Text = TrendSetup.YMin
        Y_max_text.Text = TrendSetup.YMax

        XDecTextBox.Text = Str(TrendSetup.XDecimaler)
        YDecTextBox.Text = Str(TrendSetup.YDecimaler)

        ' Plota_h_text carries WidthProc and Plota_b_text carries HeightProc. All four are
        ' percentages for the current picture.
        Plota_v_text.Text = Str(TrendSetup.PlotAreaPosAndSize.LeftProc(RegModul.BasicInfo.VBild))
        Plota_h_text.Text = Str(TrendSetup.PlotAreaPosAndSize.WidthProc(RegModul.BasicInfo.VBild))
        Plota_t_text.Text = Str(TrendSetup.PlotAreaPosAndSize.TopProc(RegModul.BasicInfo.VBild))
        Plota_b_text.Text = Str(TrendSetup.PlotAreaPosAndSize.HeightProc(RegModul.BasicInfo.VBild))

        ' Only element 1 of NumPoints is shown and edited.
        Numpoints_text.Text = TrendSetup.NumPoints(1)

        ' Grid types are codes 1..3; any other stored value leaves the label empty.
        PopulateGridTypeLabel_x(TrendSetup.GridType_x(RegModul.BasicInfo.VBild))
        PopulateGridTypeLabel_y(TrendSetup.GridType_y(RegModul.BasicInfo.VBild))

        ' Both lines set the same checkbox from the live trend. CheckedChanged fires only if the
        ' state actually changes, so an unchecked result leaves the tick boxes at their default
        ' enabled state, which matches manual axes.
        SetScalePropertiesOnOff(Trend(ATP).AutoAxis(RegModul.BasicInfo.VBild))
        Me.AutoScaleCheckBox.Checked = Trend(ATP).AutoAxis(RegModul.BasicInfo.VBild)

        ToolTip1.SetToolTip(Font_text_label, "Font för textrutorna under trenden")
        ToolTip1.SetToolTip(Font_skal_label, "Font för skalorna i trenden")
        ToolTip1.SetToolTip(GridTypeLabel_x, "Vågräta linjer i rutnätet. Endast " & _
                            "småfnuttarna/endast de större fnuttarna/båda")
        ToolTip1.SetToolTip(GridTypeLabel_y, "Lodräta linjer i rutnätet. Endast " & _
                                   "småfnuttarna/endast de större fnuttarna/båda")
        ToolTip1.SetToolTip(Ant_kurv_text, "Ändring av antalet kurvor kräver" & _
                                    " återgång till huvudmenyn")
        ' Must run after TrendSetup is cloned, since visibility is read from the copy.
        PopulateTextSettings()
        ' Lets NetResize1 rescale the controls after their texts and fonts have changed.
        Me.NetResize1.Refresh()
    End Sub

    ''' <summary>
    ''' Refreshes the four caption rows. Text and colour come from the live trend, while the
    ''' checkbox and enabled state come from TrendSetup's Synlig flags.
    ''' </summary>
    Private Sub PopulateTextSettings()
        Me.TrendTextLabel_1.Text = Trend(ATP).TrendText.Text(1)
        TrendTextLabel_1.ForeColor = Trend(ATP).TrendText.TextColor(1)
        ' Setting Checked can fire the checkbox handler, which calls this method again. The
        ' nesting ends because each box changes state at most once and a repeated assignment
        ' raises no event.
        If TrendSetup.TrendText.Synlig(1) = True Then
            Me.TrendTextCheckBox_1.Checked = True
            Me.TrendTextLabel_1.Enabled = True
        Else
            Me.TrendTextCheckBox_1.Checked = False
            TrendTextLabel_1.Enabled = False
        End If

        Me.TrendTextLabel_2.Text = Trend(ATP).TrendText.Text(2)
        TrendTextLabel_2.ForeColor = Trend(ATP).TrendText.TextColor(2)
        If TrendSetup.TrendText.Synlig(2) = True Then
            Me.TrendTextCheckBox_2.Checked = True
            Me.TrendTextLabel_2.Enabled = True
        Else
            Me.TrendTextCheckBox_2.Checked = False
            Me.TrendTextLabel_2.Enabled = False
        End If

        Me.TrendTextLabel_3.Text = Trend(ATP).TrendText.Text(3)
        TrendTextLabel_3.ForeColor = Trend(ATP).TrendText.TextColor(3)
        If TrendSetup.TrendText.Synlig(3) = True Then
            Me.TrendTextCheckBox_3.Checked = True
            Me.TrendTextLabel_3.Enabled = True
        Else
            Me.TrendTextCheckBox_3.Checked = False
            Me.TrendTextLabel_3.Enabled = False
        End If

        Me.TrendTextLabel_4.Text = Trend(ATP).TrendText.Text(4)
        TrendTextLabel_4.ForeColor = Trend(ATP).TrendText.TextColor(4)
        If TrendSetup.TrendText.Synlig(4) = True Then
            Me.TrendTextCheckBox_4.Checked = True
            Me.TrendTextLabel_4.Enabled = True
        Else
            Me.TrendTextCheckBox_4.Checked = False
            Me.TrendTextLabel_4.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Only sets the checkbox; the enabling of the tick boxes happens through
    ''' AutoScaleCheckBox_checkedChanged when the state changes.
    ''' </summary>
    Private Sub SetScalePropertiesOnOff(ByVal Status As Boolean)
        Me.AutoScaleCheckBox.Checked = Status
    End Sub
    ''' <summary>
    ''' Maps grid code 1, 2 or 3 to Minor, Major or Max; other values give an empty label.
    ''' </summary>
    Private Sub PopulateGridTypeLabel_x(ByVal Dummy As Integer)
        Select Case Dummy
            Case 1
                Me.GridTypeLabel_x.Text = "Minor"
            Case 2
                Me.GridTypeLabel_x.Text = "Major"
            Case 3
                Me.GridTypeLabel_x.Text = "Max"
            Case Else
                Me.GridTypeLabel_x.Text = ""
        End Select
    End Sub
    Private Sub PopulateGridTypeLabel_y(ByVal Dummy As Integer)
        Select Case Dummy
            Case 1
                Me.GridTypeLabel_y.Text = "Minor"
            Case 2
                Me.GridTypeLabel_y.Text = "Major"
            Case 3
                Me.GridTypeLabel_y.Text = "Max"
            Case Else
                Me.GridTypeLabel_y.Text = ""
        End Select
    End Sub
    '=========Populera X_enh_label=========
    Private Sub Populate_X_enh_label(ByVal Status As Boolean)
        ' True selects minutes and False selects seconds, matching the toggle in
        ' X_enh_Label_Click.
        If Status = True Then
            X_enh_Label.Text = "Minuter"
        Else
            X_enh_Label.Text = "Sekunder"
        End If
    End Sub


    Private Sub knapp_kurv_eg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub

    End Sub
    Private Sub Font_text_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Font_text_label.Click
        valj_trend_text_font()
    End Sub
    ''' <summary>
    ''' Opens the font dialog on the current Y-title font. Only a non-Cancel result is stored into
    ''' TrendSetup and shown on the preview label; Cancel leaves both untouched.
    ''' </summary>
    Private Sub Välj_Trend_Y_titel_font()
        Dim MyDialogResult As New DialogResult()
        Dim Avbrytet As Boolean = False
        Me.FontDialog1.ShowEffects = False
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.ScriptsOnly = False
        ' NewFont starts as the stored font so the dialog opens preselected, and it is replaced
        ' only when the user confirms.
        Dim NewFont As System.Drawing.Font = TrendSetup.Font_ti(BasicInfo.VBild)
        Me.FontDialog1.Font = NewFont
        MyDialogResult = Me.FontDialog1.ShowDialog
        If MyDialogResult <> Windows.Forms.DialogResult.Cancel Then
            NewFont = Me.FontDialog1.Font
        Else
            Avbrytet = True
        End If
        If Avbrytet = False Then
            TrendSetup.Font_ti(BasicInfo.VBild) = NewFont
            Me.Font_Y_titel_label.Text = BasicMethod.CreateFontInfo(TrendSetup.Font_ti(BasicInfo.VBild))
            Font_Y_titel_label.Font = NewFont
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the other font pickers, except the confirmed font is written into TrendSetup at
    ''' once and the preview is then read back from it.
    ''' </summary>
    Private Sub valj_trend_skal_font()
        Dim MyDialogResult As New DialogResult()
        Dim Avbrytet As Boolean = False
        Me.FontDialog1.ShowEffects = False
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.ScriptsOnly = False
        Me.FontDialog1.Font = TrendSetup.FontSkalor_Labels(BasicInfo.VBild)

        MyDialogResult = Me.FontDialog1.ShowDialog
        If MyDialogResult <> Windows.Forms.DialogResult.Cancel Then
            TrendSetup.FontSkalor_Labels(BasicInfo.VBild) = Me.FontDialog1.Font         'Retur från dialog0x0

        Else
            Avbrytet = True
        End If
        If Avbrytet = False Then
            Me.Font_skal_label.Text = BasicMethod.CreateFontInfo(TrendSetup.FontSkalor_Labels(BasicInfo.VBild))
            Font_skal_label.Font = TrendSetup.FontSkalor_Labels(BasicInfo.VBild)
        End If
    End Sub
    ''' <summary>
    ''' Picks the text-box font for the current picture. Any result other than Cancel counts as a
    ''' confirmation.
    ''' </summary>
    Private Sub valj_trend_text_font()
        Dim MyDialogResult As New DialogResult()
        Dim Avbrytet As Boolean = False
        Me.FontDialog1.ShowEffects = False
        Me.FontDialog1.AllowScriptChange = False
        Me.FontDialog1.ScriptsOnly = False
        Dim NewFont As Font = TrendSetup.FontTextrutor(BasicInfo.VBild)
        Me.FontDialog1.Font = NewFont
        MyDialogResult = Me.FontDialog1.ShowDialog
        If MyDialogResult <> Windows.Forms.DialogResult.Cancel Then
            NewFont = Me.FontDialog1.Font
        Else
            Avbrytet = True
        End If
        If Avbrytet = False Then
            TrendSetup.FontTextrutor(BasicInfo.VBild) = NewFont
            Me.Font_text_label.Text = BasicMethod.CreateFontInfo(TrendSetup.FontTextrutor(BasicInfo.VBild))
            Font_text_label.Font = NewFont
        End If

    End Sub
    ''' <summary>
    ''' Pushes the working copy to the live trend and asks the chart window, if one exists, to apply
    ''' it for the current picture.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' TrendTexterSetup edits the live trend's texts, so those are carried over, with the
        ' visibility the check boxes wrote into the copy. The curve count is compared before the
        ' apply, while Trend(ATP) still holds the old one.
        Trend(ATP).TrendText.Synlig = TrendSetup.TrendText.Synlig
        TrendSetup.TrendText = Trend(ATP).TrendText
        If TrendSetup.AntalKurvor <> Trend(ATP).AntalKurvor Then
            TrendChartForm(ATP).ReCreateTrendLabels()
        End If
        ' Cloning again keeps TrendSetup separate from the live trend, so the dialog can go on
        ' editing and apply again later.
        Trend(ATP) = CType(BasicMethod.CloneViaSerialization(TrendSetup), ClassTrender)
        ' The dialog caption takes the applied heading.
        Me.Text = Trend(ATP).Överskrift
        ' ApplyTrendConfiguration receives VBild so the chart reads the per-picture entries being
        ' edited here.
        If IsNothing(TrendChartForm(ATP)) = False Then
            TrendChartForm(ATP).ApplyTrendConfiguration(BasicInfo.VBild)
        End If
    End Sub
    ''' <summary>
    ''' Each colour picker opens ColorDialog1 preset from the live trend. Only OK stores the colour
    ''' into TrendSetup and paints the swatch.
    ''' </summary>
    Private Sub valj_Trend_bg_farg()

        Me.ColorDialog1.Color = Trend(ATP).BgColor

        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TrendSetup.BgColor = Me.ColorDialog1.Color
            Me.trendarea_Farg_label.BackColor = Me.ColorDialog1.Color
        End If
    End Sub
    Private Sub valj_Trend_Rutnät_Farg()
        Me.ColorDialog1.Color = Trend(ATP).gridcolor
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TrendSetup.gridcolor = Me.ColorDialog1.Color
            Me.grid_color_label.BackColor = Me.ColorDialog1.Color
        End If
    End Sub
    Private Sub valj_Trend_bg_plotarea_farg()
        Me.ColorDialog1.Color = Trend(ATP).plotarea_bgcolor
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TrendSetup.plotarea_bgcolor = Me.ColorDialog1.Color
            Me.plotarea_Farg_label.BackColor = Me.ColorDialog1.Color
        End If
    End Sub
    Private Sub valj_Trend_skalor_farg()

        Me.ColorDialog1.Color = Trend(ATP).SkalColor
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TrendSetup.SkalColor = Me.ColorDialog1.Color
            Me.Skalor_Farg_label.BackColor = Me.ColorDialog1.Color
        End If
    End Sub
    Private Sub valj_Trend_linjaler_farg()
        Me.ColorDialog1.Color = Trend(ATP).Linjalcolor
        If Me.ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TrendSetup.Linjalcolor = Me.ColorDialog1.Color
            Me.Linjal_Farg_label.BackColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub Font_skal_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Font_skal_label.Click
        valj_trend_skal_font()
    End Sub
    Private Sub Font_Y_titel_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Font_Y_titel_label.Click
        Välj_Trend_Y_titel_font()
    End Sub


    ''' <summary>
    ''' Val reads the leading number and gives 0 for text with none, so partial input such as "12a"
    ''' counts as 12. Left must lie strictly between 0 and 99.
    ''' </summary>
    Private Sub Plota_v_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_v_text.TextChanged
        Dim Temp As Single = Val(Plota_v_text.Text)
        ' The designer text "Plotarea vänster" parses to 0 and is rejected here.
        If Temp > 0.0 And Temp < 99.0 Then
            TrendSetup.PlotAreaPosAndSize.LeftProc(RegModul.BasicInfo.VBild) = Temp
        End If

    End Sub

    ''' <summary>
    ''' Width is accepted only when strictly between 10 and 99 percent; e.g. 8 is ignored and the
    ''' previous width kept.
    ''' </summary>
    Private Sub Plota_h_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_h_text.TextChanged
        Dim Temp As Single = Val(Plota_h_text.Text)
        If Temp < 99.0 And Temp > 10 Then
            TrendSetup.PlotAreaPosAndSize.WidthProc(RegModul.BasicInfo.VBild) = Temp
        End If

    End Sub

    ''' <summary>
    ''' Top is accepted strictly between 1 and 99 percent.
    ''' </summary>
    Private Sub Plota_t_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_t_text.TextChanged
        Dim Temp As Single = Val(Plota_t_text.Text)
        If Temp > 1.0 And Temp < 99.0 Then
            TrendSetup.PlotAreaPosAndSize.TopProc(RegModul.BasicInfo.VBild) = Temp
        End If

    End Sub

    ''' <summary>
    ''' Height is accepted strictly between 20 and 99 percent.
    ''' </summary>
    Private Sub Plota_b_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_b_text.TextChanged
        Dim Temp As Single = Val(Plota_b_text.Text)
        If Temp < 99.0 And Temp > 20.0 Then
            TrendSetup.PlotAreaPosAndSize.HeightProc(RegModul.BasicInfo.VBild) = Temp
        End If
    End Sub

  
    Private Sub plotarea_Farg_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotarea_Farg_label.Click
        valj_Trend_bg_plotarea_farg()

    End Sub

    Private Sub Texter_Farg_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skalor_Farg_label.Click
        valj_Trend_skalor_farg()
    End Sub

    Private Sub trendarea_Farg_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trendarea_Farg_label.Click
        valj_Trend_bg_farg()
    End Sub

    Private Sub Ant_mfnutt_Y_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If IsNumeric(Tickspace_Y_text.Text) = True Then
            Dim Temp As Integer = Val(Tickspace_Y_text.Text)
            If Temp > 0 And Temp < 11 Then
                TrendSetup.tickspace_y(BasicInfo.VBild) = Temp
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any numeric text is accepted, with no range limits; non-numeric text leaves YMax unchanged.
    ''' </summary>
    Private Sub Y_max_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_max_text.TextChanged
       
        If IsNumeric(Y_max_text.Text) = True Then
            ' Convert.ToSingle parses with the current culture's number format.
            TrendSetup.YMax = Convert.ToSingle(Y_max_text.Text)

        End If


    End Sub


    Private Sub Y_min_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_min_text.TextChanged

        If IsNumeric(Y_min_text.Text) = True Then
            TrendSetup.YMin = Convert.ToSingle(Y_min_text.Text)

        End If

    End Sub

    ''' <summary>
    ''' Val also accepts decimals. Assigning to Integer rounds, so "12.7" stores 13.
    ''' </summary>
    Private Sub X_omr_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X_omr_text.TextChanged

        If IsNumeric(X_omr_text.Text) = True Then
            Dim Temp As Integer = (Val(X_omr_text.Text))
            TrendSetup.XRange = Temp

        End If

    End Sub


    Private Sub grid_color_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grid_color_label.Click
        valj_Trend_Rutnät_Farg()
    End Sub

    ''' <summary>
    ''' Cycles the X grid type 1→2→3→1. A stored value below 1 is treated as 1, so 0 becomes 2 on
    ''' the first click.
    ''' </summary>
    Private Sub GridTypeLabel_x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridTypeLabel_x.Click
        Dim DummyInt As Integer
        DummyInt = TrendSetup.GridType_x(RegModul.BasicInfo.VBild)
        If DummyInt < 1 Then DummyInt = 1
        DummyInt = DummyInt + 1
        If DummyInt > 3 Then DummyInt = 1
        TrendSetup.GridType_x(RegModul.BasicInfo.VBild) = DummyInt
        PopulateGridTypeLabel_x(DummyInt)
    End Sub

    ''' <summary>
    ''' Same cycle as the X grid type, applied to the Y grid for the current picture.
    ''' </summary>
    Private Sub GridTypeLabel_y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridTypeLabel_y.Click
        Dim DummyInt As Integer
        DummyInt = TrendSetup.GridType_y(RegModul.BasicInfo.VBild)
        If DummyInt < 1 Then DummyInt = 1
        DummyInt = DummyInt + 1
        If DummyInt > 3 Then DummyInt = 1
        TrendSetup.GridType_y(RegModul.BasicInfo.VBild) = DummyInt
        PopulateGridTypeLabel_y(DummyInt)
    End Sub

    ''' <summary>
    ''' Stores the auto-axis flag for the current picture and disables the four tick boxes while
    ''' auto scaling is on.
    ''' </summary>
    Private Sub AutoScaleCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoScaleCheckBox.CheckedChanged
        TrendSetup.AutoAxis(RegModul.BasicInfo.VBild) = Me.AutoScaleCheckBox.Checked
        SetAutoAxisControlStatus(TrendSetup.AutoAxis(RegModul.BasicInfo.VBild))
    End Sub
    ''' <summary>
    ''' The tick boxes keep their contents when disabled, so turning auto scaling off shows the last
    ''' stored values again.
    ''' </summary>
    Private Sub SetAutoAxisControlStatus(ByVal Status As Boolean)
        If Status = True Then
            MinorTicksPerMajor_X_text.Enabled = False
            Tickspace_X_text.Enabled = False
            MinorTicksPerMajor_Y_text.Enabled = False
            Tickspace_Y_text.Enabled = False
        Else
            MinorTicksPerMajor_X_text.Enabled = True
            Tickspace_X_text.Enabled = True
            MinorTicksPerMajor_Y_text.Enabled = True
            Tickspace_Y_text.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' The implicit string-to-Integer conversion rounds, so "2.6" becomes 3. Values 1 through 10
    ''' are accepted.
    ''' </summary>
    Private Sub MinorTicksPerMajor_X_text_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinorTicksPerMajor_X_text.TextChanged
        If IsNumeric(MinorTicksPerMajor_X_text.Text) = True Then
            Dim Temp As Integer = MinorTicksPerMajor_X_text.Text
            If Temp > 0 And Temp < 11 Then
                TrendSetup.MinorTicksPerMajor_x(BasicInfo.VBild) = Temp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the X box: an integer from 1 to 10 after rounding.
    ''' </summary>
    Private Sub MinorTicksPerMajor_Y_text_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinorTicksPerMajor_Y_text.TextChanged
        If IsNumeric(MinorTicksPerMajor_Y_text.Text) = True Then
            Dim Temp As Integer = MinorTicksPerMajor_Y_text.Text
            If Temp > 0 And Temp < 11 Then
                TrendSetup.MinorTicksPerMajor_y(BasicInfo.VBild) = Temp
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any positive spacing is accepted as a Single; zero or negative input is ignored.
    ''' </summary>
    Private Sub Tickspace_Y_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tickspace_Y_text.TextChanged
        If IsNumeric(Tickspace_Y_text.Text) = True Then
            Dim Temp As Single = Tickspace_Y_text.Text
            If Temp > 0.0F Then
                TrendSetup.tickspace_y(BasicInfo.VBild) = Temp
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same rule for the X axis: the spacing must be above zero.
    ''' </summary>
    Private Sub Tickspace_X_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tickspace_X_text.TextChanged
        If IsNumeric(Tickspace_X_text.Text) = True Then
            Dim Temp As Single = Tickspace_X_text.Text
            If Temp > 0.0F Then
                TrendSetup.tickspace_x(BasicInfo.VBild) = Temp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each click flips between minutes and seconds and relabels the box.
    ''' </summary>
    Private Sub X_enh_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X_enh_Label.Click
        TrendSetup.X_enhet = Not (TrendSetup.X_enhet)
        Populate_X_enh_label(TrendSetup.X_enhet)
    End Sub

  
    Private Sub Linjal_Farg_label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Linjal_Farg_label.Click
        valj_Trend_linjaler_farg()
    End Sub

    ''' <summary>
    ''' Stored unvalidated; Apply also copies this heading into the dialog caption.
    ''' </summary>
    Private Sub Overskrift_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Overskrift_text.TextChanged
        TrendSetup.Överskrift = Overskrift_text.Text
    End Sub

    ''' <summary>
    ''' Opens the caption editor for text 1 of this trend and picture, modally; the result is not
    ''' read back here.
    ''' </summary>
    Private Sub TrendTextLabel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_1.Click
        Dim TrendTextForm As New TrendTexterSetup(RegModul.ATP, RegModul.BasicInfo.VBild, 1)
        TrendTextForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' A numeric entry is stored first, then the count is clamped to 1..8 even when the entry was
    ''' rejected. For example, 12 becomes 8 and 0 becomes 1.
    ''' </summary>
    Private Sub Ant_kurv_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ant_kurv_text.TextChanged
        If IsNumeric(Ant_kurv_text.Text) = True Then
            ' CInt rounds a decimal entry, so "2.5" stores 2 (round half to even).
            TrendSetup.AntalKurvor = CInt(Ant_kurv_text.Text)
        End If
        If TrendSetup.AntalKurvor < 1 Then TrendSetup.AntalKurvor = 1
        If TrendSetup.AntalKurvor > 8 Then TrendSetup.AntalKurvor = 8

    End Sub
    ''' <summary>
    ''' Stores visibility of caption 1 in the copy, then refreshes all rows so the label's enabled
    ''' state follows the box.
    ''' </summary>
    Private Sub TrendTextCheckBox_1_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_1.CheckedChanged
        If Me.TrendTextCheckBox_1.Checked = True Then
            TrendSetup.TrendText.Synlig(1) = True


        Else
            TrendSetup.TrendText.Synlig(1) = False

        End If
        PopulateTextSettings()
    End Sub
    ''' <summary>
    ''' Same flow for caption 2.
    ''' </summary>
    Private Sub TrendTextCheckBox_2_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_2.CheckedChanged
        If Me.TrendTextCheckBox_2.Checked = True Then
            TrendSetup.TrendText.Synlig(2) = True
        Else
            TrendSetup.TrendText.Synlig(2) = False
        End If
        PopulateTextSettings()
    End Sub
    ''' <summary>
    ''' Same flow for caption 3.
    ''' </summary>
    Private Sub TrendTextCheckBox_3_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_3.CheckedChanged
        If Me.TrendTextCheckBox_3.Checked = True Then
            TrendSetup.TrendText.Synlig(3) = True
        Else
            TrendSetup.TrendText.Synlig(3) = False
        End If
        PopulateTextSettings()
    End Sub
    ''' <summary>
    ''' Same flow for caption 4.
    ''' </summary>
    Private Sub TrendTextCheckBox_4_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_4.CheckedChanged
        If Me.TrendTextCheckBox_4.Checked = True Then
            TrendSetup.TrendText.Synlig(4) = True
        Else
            TrendSetup.TrendText.Synlig(4) = False
        End If
        PopulateTextSettings()
    End Sub


    ''' <summary>
    ''' Opens the caption editor for text 2, modally.
    ''' </summary>
    Private Sub TrendTextLabel_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_2.Click
        Dim TrendTextForm As New TrendTexterSetup(RegModul.ATP, RegModul.BasicInfo.VBild, 2)
        TrendTextForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the caption editor for text 3, modally.
    ''' </summary>
    Private Sub TrendTextLabel_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_3.Click

        Dim TrendTextForm As New TrendTexterSetup(RegModul.ATP, RegModul.BasicInfo.VBild, 3)
        TrendTextForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Opens the caption editor for text 4, modally.
    ''' </summary>
    Private Sub TrendTextLabel_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextLabel_4.Click
        Dim TrendTextForm As New TrendTexterSetup(RegModul.ATP, RegModul.BasicInfo.VBild, 4)
        TrendTextForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Stored per trend, not per picture.
    ''' </summary>
    Private Sub FontLabelAutoScaleCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontLabelAutoScaleCheckBox.CheckedChanged
        TrendSetup.FontAutoSize_t = Me.FontLabelAutoScaleCheckBox.Checked
    End Sub
    
    ''' <summary>
    ''' Values strictly between 1 and 10000 are accepted into NumPoints(1), so 1 itself is rejected.
    ''' </summary>
    Private Sub Numpoints_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Numpoints_text.TextChanged
        If IsNumeric(Numpoints_text.Text) = True Then
            Dim Temp As Double = CDbl(Numpoints_text.Text)
            If Temp > 1.0# And Temp < 10000.0# Then
                ' CInt rounds to the nearest integer, half to even: 2.5 gives 2 and 3.5 gives 4.
                TrendSetup.NumPoints(1) = CInt(Temp)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both the raw text and the text after BasicMethod.ConvertToCorrectDecimalSeparator must pass
    ''' IsNumeric before the value is parsed.
    ''' </summary>
    Private Sub ScrollRescaleMargin_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollRescaleMargin_text.TextChanged

        If IsNumeric(ScrollRescaleMargin_text.Text) = True Then
            Dim TempText As String = BasicMethod.ConvertToCorrectDecimalSeparator(ScrollRescaleMargin_text.Text)
            If IsNumeric(TempText) Then
                Dim Temp As Double = CDbl(TempText)
                ' The margin must lie strictly between 0 and 1; e.g. 0.05 is kept and 1 is
                ' ignored.
                If Temp > 0.0 And Temp < 1 Then
                    TrendSetup.ScrollRescaleMargin = Temp
                End If

            End If

        End If
    End Sub


    ''' <summary>
    ''' X-scale decimals from 0 to 4 are accepted; CInt rounds decimal input first.
    ''' </summary>
    Private Sub XDecTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XDecTextBox.TextChanged
        If IsNumeric(Me.XDecTextBox.Text) Then
            Dim Temp As Integer = CInt(XDecTextBox.Text)
            If Temp >= 0 And Temp < 5 Then
                TrendSetup.XDecimaler = Temp
            End If

        End If

    End Sub

    ''' <summary>
    ''' Y-scale decimals follow the same 0 to 4 rule as the X scale.
    ''' </summary>
    Private Sub YDecTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YDecTextBox.TextChanged
        If IsNumeric(Me.YDecTextBox.Text) Then
            Dim Temp As Integer = CInt(YDecTextBox.Text)
            If Temp >= 0 And Temp < 5 Then
                TrendSetup.YDecimaler = Temp
            End If

        End If
    End Sub
End Class
