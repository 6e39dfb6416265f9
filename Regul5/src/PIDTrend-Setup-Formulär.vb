''' <summary>
''' Lets the user edit a private working copy of the trend configuration, PIDtestTemp, and then push
''' it to the shared PIDtest that the test form draws from. The Load handler clones PIDtest into
''' PIDtestTemp and fills every control from it. Each control's event handler then writes its
''' validated value straight back into PIDtestTemp, so the copy is always current and no separate
''' read-back step exists. Apply and Save clone the copy into PIDtest, re-clone the working copy,
''' and ask the open test form to reposition and redraw. Scooter label references are carried across
''' each clone by hand. Closing without Apply or Save leaves PIDtest untouched.
''' </summary>
Public Class PIDTrendSetupFormulär
    ''' <summary>
    ''' Not read or written by any shown method of this form; callers set it when they open the
    ''' dialog.
    ''' </summary>
    Public RegNr As Integer 'detta register styr vilken regulator som avses när upp- eller utvecklingsverktyget anropat denna form
    ''' <summary>
    ''' Working copy that every handler edits; it is replaced by a fresh clone in Load and again in
    ''' ApplyNewSettings, so other code must not keep a reference to an old instance.
    ''' </summary>
    Public PIDtestTemp As New ClassPIDTest
    ''' <summary>
    ''' Holds Reg.DMax while the dialog is open; PopulateFormControls reads it and ApplyNewSettings
    ''' writes it back to reg.DMax.
    ''' </summary>
    Public DMax As Single
    Dim MyFont As Font

    ''' <summary>
    ''' Disposing the form discards PIDtestTemp, so any edits not yet applied or saved are lost and
    ''' PIDtest stays as it was.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub PIDTrendSetupFormulär_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

    End Sub

    ''' <summary>
    ''' Called from Load after PIDtestTemp has been cloned. Setting a TextBox's Text here fires its
    ''' TextChanged handler, which parses the value and writes it back into PIDtestTemp. A value
    ''' that the handler's range check rejects is shown but stays unchanged in the copy, while a
    ''' value the handler clamps is rewritten in the copy.
    ''' </summary>
    Sub PopulateFormControls() 'Skriver data till kontrollerna från PIDtestTemp
        BGColorLabel.BackColor = PIDtestTemp.FormBGColor
        trendarea_Farg_label.BackColor = PIDtestTemp.ChartBgColor
        plotarea_Farg_label.BackColor = PIDtestTemp.plotarea_bgcolor
        Skalor_Farg_label.BackColor = PIDtestTemp.SkalColor
        Yaxis3SkalaColorLabel.BackColor = PIDtestTemp.Yaxis3SkalColor
        grid_color_label.BackColor = PIDtestTemp.gridcolor
        DSkala_Farg_label.BackColor = PIDtestTemp.Yaxis3SkalColor

        ' Str puts a leading space before non-negative numbers, e.g. Str(12.5) gives " 12.5".
        ' IsNumeric still accepts it, so the TextChanged handlers parse it back to the same value.
        Plota_v_text.Text = Str(PIDtestTemp.PlotArea.LeftProc(0))           'Tabben
        Plota_h_text.Text = Str(PIDtestTemp.PlotArea.WidthProc(0))
        Plota_t_text.Text = Str(PIDtestTemp.PlotArea.TopProc(0))
        Plota_b_text.Text = Str(PIDtestTemp.PlotArea.HeightProc(0))

        Trenda_l_text.Text = Str(PIDtestTemp.TrendArea.LeftProc(0))           'Tabben
        Trenda_t_text.Text = Str(PIDtestTemp.TrendArea.TopProc(0))
        Trenda_w_text.Text = Str(PIDtestTemp.TrendArea.WidthProc(0))
        Trenda_h_text.Text = Str(PIDtestTemp.TrendArea.HeightProc(0))

        ' The label shows the font description as text and, when the stored font carries a name,
        ' also renders in that font as a preview.
        Font_skal_label.Text = BasicMethod.CreateFontInfo(PIDtestTemp.Font_g)
        If (PIDtestTemp.Font_g.Name > "") Then
            MyFont = regmodul.BasicMethod.CreateFont(PIDtestTemp.Font_g.Name, PIDtestTemp.Font_g.Size, PIDtestTemp.Font_g.Bold, PIDtestTemp.Font_g.Italic)
            Font_skal_label.Font = PIDtestTemp.Font_g
        End If

        Numpoints_text.Text = PIDtestTemp.NumPoints
        ' Shown with three decimals, e.g. 0.05 becomes "0.050" under a culture that uses a period.
        ScrollRescaleMargin_text.Text = FormatNumber(PIDtestTemp.ScrollRescaleMargin, 3)
        ' Grid types are stored as integers and translated to a display word by the two
        ' PopulateGridTypeLabel methods.
        PopulateGridTypeLabel_x(PIDtestTemp.GridType_x)
        PopulateGridTypeLabel_y(PIDtestTemp.GridType_y)
        Y_min_text.Text = Str(PIDtestTemp.Ymin)
        Y_max_text.Text = Str(PIDtestTemp.Ymax)
        MinorTicksPerMajor_X_text.Text = PIDtestTemp.MinorTicksPerMajor_x
        Tickspace_X_text.Text = PIDtestTemp.tickspace_x
        MinorTicksPerMajor_Y_text.Text = PIDtestTemp.MinorTicksPerMajor_y
        Tickspace_Y_text.Text = PIDtestTemp.tickspace_y
        Xmin_textbox.Text = PIDtestTemp.Xmin
        Xmax_textbox.Text = PIDtestTemp.Xmax
        Populate_X_enh_label(PIDtestTemp.X_enhet)

        ' These helpers run last because they depend on the copy already being complete.
        ' PopulateTextSettings also runs again from several event handlers.
        PopulateTextSettings()
        PopulateCurveColorAndThick()

        PopulateDashstyleLabels()
        ' DMax is taken from the live Reg here and only returned to reg in ApplyNewSettings.
        DMax = Reg.DMax
    End Sub

    ''' <summary>
    ''' Curves are indexed 1 to 6, matching the six colour and thickness control pairs; index 0 of
    ''' the arrays is not touched here. Writing a thickness text triggers its handler, which clamps
    ''' to 1..10. A stored 0 therefore displays " 0" but immediately becomes 1 in PIDtestTemp.
    ''' </summary>
    Private Sub PopulateCurveColorAndThick()
        Dim I1 As Integer
        For I1 = 1 To 6
            Select Case I1
                Case 1
                    Kurva_1_CLabel.BackColor = PIDtestTemp.CurveColor(I1)
                    kurva_1_ThickTextBox.Text = Str(PIDtestTemp.CurveThick(I1))
                Case 2
                    Kurva_2_CLabel.BackColor = PIDtestTemp.CurveColor(I1)
                    kurva_2_ThickTextBox.Text = Str(PIDtestTemp.CurveThick(I1))
                Case 3
                    Kurva_3_CLabel.BackColor = PIDtestTemp.CurveColor(I1)
                    kurva_3_ThickTextBox.Text = Str(PIDtestTemp.CurveThick(I1))
                Case 4
                    Kurva_4_CLabel.BackColor = PIDtestTemp.CurveColor(I1)
                    kurva_4_ThickTextBox.Text = Str(PIDtestTemp.CurveThick(I1))
                Case 5 'mätresultatkurva
                    Kurva_5_CLabel.BackColor = PIDtestTemp.CurveColor(I1)
                    kurva_5_ThickTextBox.Text = Str(PIDtestTemp.CurveThick(I1))
                Case 6 'deltaline
                    Kurva_6_CLabel.BackColor = PIDtestTemp.CurveColor(I1)
                    kurva_6_ThickTextBox.Text = Str(PIDtestTemp.CurveThick(I1))
            End Select
        Next I1
    End Sub

    ''' <summary>
    ''' Maps the stored X grid type to text: 1 is Minor, 2 is Major, 3 is Max, and any other value
    ''' shows an empty label.
    ''' </summary>
    Private Sub PopulateGridTypeLabel_x(ByVal Dummy As Integer)
        Select Case Dummy
            Case 1
                GridTypeLabel_x.Text = "Minor"
            Case 2
                GridTypeLabel_x.Text = "Major"
            Case 3
                GridTypeLabel_x.Text = "Max"
            Case Else
                GridTypeLabel_x.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Same mapping as the X variant, applied to the Y grid label.
    ''' </summary>
    Private Sub PopulateGridTypeLabel_y(ByVal Dummy As Integer)
        Select Case Dummy
            Case 1
                GridTypeLabel_y.Text = "Minor"
            Case 2
                GridTypeLabel_y.Text = "Major"
            Case 3
                GridTypeLabel_y.Text = "Max"
            Case Else
                GridTypeLabel_y.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Each colour label works the same way: the label itself is the preview, and only an OK from
    ''' ColorDialog1 updates both the preview and the matching field in PIDtestTemp. Cancel leaves
    ''' both unchanged.
    ''' </summary>
    Private Sub trendarea_Farg_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trendarea_Farg_label.Click
        Dim CurrentLabel As Label
        ' The sender is the clicked label, so the preview colour is set on whichever label raised
        ' the event.
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.ChartBgColor = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub plotarea_Farg_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles plotarea_Farg_label.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.plotarea_bgcolor = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub Skalor_Farg_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Skalor_Farg_label.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.SkalColor = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub grid_color_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grid_color_label.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.gridcolor = CurrentLabel.BackColor
        End If
    End Sub

    ''' <summary>
    ''' This label is hidden in the designer. Its handler writes the same Yaxis3SkalColor field that
    ''' Yaxis3SkalaColorLabel edits.
    ''' </summary>
    Private Sub DSkala_Farg_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DSkala_Farg_label.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.Yaxis3SkalColor = CurrentLabel.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Each click steps the X grid type through the cycle Minor(1) → Major(2) → Max(3) → Minor(1).
    ''' A stored value below 1 is first raised to 1, so an unset 0 moves to 2 (Major) on the first
    ''' click. A stored 3 becomes 4 and wraps to 1.
    ''' </summary>
    Private Sub GridTypeLabel_x_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridTypeLabel_x.Click
        Dim Dummy As Integer = PIDtestTemp.GridType_x

        If Dummy < 1 Then Dummy = 1
        Dummy = Dummy + 1
        If Dummy > 3 Then Dummy = 1
        PIDtestTemp.GridType_x = Dummy
        PopulateGridTypeLabel_x(Dummy)
    End Sub

    ''' <summary>
    ''' Same cycle as the X handler, applied to GridType_y.
    ''' </summary>
    Private Sub GridTypeLabel_y_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridTypeLabel_y.Click
        Dim Dummy As Integer = PIDtestTemp.GridType_y

        If Dummy < 1 Then Dummy = 1
        Dummy = Dummy + 1
        If Dummy > 3 Then Dummy = 1
        PIDtestTemp.GridType_y = Dummy
        PopulateGridTypeLabel_y(Dummy)
    End Sub

    ''' <summary>
    ''' Rebuilds all four caption labels. The text colour and visibility come from
    ''' PIDtestTemp.TrendText, and a hidden caption is shown as a disabled label. Assigning Checked
    ''' fires CheckedChanged only when the value actually changes, so the recursive call from those
    ''' handlers stops after one round.
    ''' </summary>
    Sub PopulateTextSettings()
        TrendTextLabel_1.Text = PIDtest.TrendText.Text(1) 'Skrives till label
        ' Refresh forces an immediate repaint of the label before the colour and enabled state are
        ' applied.
        TrendTextLabel_1.Refresh()
        TrendTextLabel_1.ForeColor = PIDtestTemp.TrendText.TextColor(1)
        If PIDtestTemp.TrendText.Synlig(1) Then  'Populate status
            TrendTextCheckBox_1.Checked = True
            TrendTextLabel_1.Enabled = True
        Else
            TrendTextCheckBox_1.Checked = False
            TrendTextLabel_1.Enabled = False
        End If

        TrendTextLabel_2.Text = PIDtest.TrendText.Text(2) 'Skrives till label
        TrendTextLabel_2.Refresh()
        TrendTextLabel_2.ForeColor = PIDtestTemp.TrendText.TextColor(2)
        If PIDtestTemp.TrendText.Synlig(2) Then  'Populate status
            TrendTextCheckBox_2.Checked = True
            TrendTextLabel_2.Enabled = True
        Else
            TrendTextCheckBox_2.Checked = False
            TrendTextLabel_2.Enabled = False
        End If

        TrendTextLabel_3.Text = PIDtest.TrendText.Text(3) 'Skrives till label
        TrendTextLabel_3.Refresh()
        TrendTextLabel_3.ForeColor = PIDtestTemp.TrendText.TextColor(3)
        If PIDtestTemp.TrendText.Synlig(3) Then  'Populate status
            TrendTextCheckBox_3.Checked = True
            TrendTextLabel_3.Enabled = True
        Else
            TrendTextCheckBox_3.Checked = False
            TrendTextLabel_3.Enabled = False
        End If

        TrendTextLabel_4.Text = PIDtest.TrendText.Text(4) 'Skrives till label
        TrendTextLabel_4.Refresh()
        TrendTextLabel_4.ForeColor = PIDtestTemp.TrendText.TextColor(4)
        If PIDtestTemp.TrendText.Synlig(4) Then  'Populate status
            TrendTextCheckBox_4.Checked = True
            TrendTextLabel_4.Enabled = True
        Else
            TrendTextCheckBox_4.Checked = False
            TrendTextLabel_4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' True means minutes and False means seconds for the X unit; X_enh_Label_Click toggles the
    ''' flag and calls this method again.
    ''' </summary>
    Private Sub Populate_X_enh_label(ByVal Status As Boolean)
        If Status Then
            X_enh_Label.Text = "Minuter"
        Else
            X_enh_Label.Text = "Sekunder"
        End If
    End Sub

    ''' <summary>
    ''' For each curve 1..6, the stored dash index selects a preview image from BasicInfo.DashImage.
    ''' All six are redrawn even when only one has changed.
    ''' </summary>
    Sub PopulateDashstyleLabels()
        Dim I1, I2 As Integer
        For I1 = 1 To 6
            I2 = PIDtestTemp.CurveDashStyle(I1)
            Select Case I1
                Case 1
                    Dash_1_Label.Image = BasicInfo.DashImage(I2)
                Case 2
                    Dash_2_Label.Image = BasicInfo.DashImage(I2)
                Case 3
                    Dash_3_Label.Image = BasicInfo.DashImage(I2)
                Case 4
                    Dash_4_Label.Image = BasicInfo.DashImage(I2)
                Case 5
                    Dash_5_Label.Image = BasicInfo.DashImage(I2)
                Case 6
                    Dash_6_Label.Image = BasicInfo.DashImage(I2)
            End Select
        Next I1
    End Sub

    ''' <summary>
    ''' Effects and script selection are turned off so that only family, size and style can be
    ''' picked. The dialog opens preset to the current scale font, and any result other than Cancel
    ''' is taken as acceptance.
    ''' </summary>
    Private Sub valj_trend_skal_font()
        Dim Canceled As Boolean = False
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False

        FontDialog1.Font = PIDtestTemp.Font_g
        If FontDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            PIDtestTemp.Font_g = FontDialog1.Font
        Else
            Canceled = True
        End If
        ' The preview is updated only after an accepted choice, so a cancelled dialog leaves both
        ' the font and the label as they were.
        If Canceled = False Then
            Font_skal_label.Text = BasicMethod.CreateFontInfo(PIDtestTemp.Font_g)
            Font_skal_label.Font = PIDtestTemp.Font_g
        End If
    End Sub

    ''' <summary>
    ''' The scooter label references are captured before cloning and reassigned to the new PIDtest,
    ''' so that CreateAndPlaceScooterLabels works on the same on-screen labels. ApplyNewSettings
    ''' then repeats the clone and the reassignment and repositions the chart before the final
    ''' redraw.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        'Sparar undan Scooterlabels
        Dim ScootLabelArray(6) As Label
        Dim I1 As Integer
        For I1 = 1 To 6
            ScootLabelArray(I1) = PIDtestTemp.ScooterLabel(I1) 'scooterarna har inget motsvarande temp, så vi sparar undan dem explicit.
        Next I1

        ' PIDtest receives a copy, not the working object itself, so later edits in this dialog do
        ' not reach the chart until the next Apply.
        PIDtest = BasicMethod.CloneViaSerialization(PIDtestTemp)
        PIDtest.ScooterLabel = ScootLabelArray
        PidTestForm.CreateAndPlaceScooterLabels()

        ApplyNewSettings()
        PidTestForm.PidUserChartControl11.UpdateDraw()
    End Sub

    ''' <summary>
    ''' Shared by Apply and Save. The working copy is re-cloned so that the dialog keeps editing an
    ''' object that shares no references with the new PIDtest. PIDtest is then cloned from that
    ''' copy, and the scooter label references are put back in both.
    ''' </summary>
    Sub ApplyNewSettings() 'Kopierar innehåll i PIDtestTemp till PIDtest, dvs verkställer ändringarna
        Dim ScootLabelArray(6) As Label
        Dim I1 As Integer
        For I1 = 1 To 6
            ScootLabelArray(I1) = PIDtestTemp.ScooterLabel(I1) 'scooterarna har inget motsvarande temp, så vi sparar undan dem explicit.
        Next I1

        ' After this line PIDtestTemp is a new instance, and every handler from now on writes into
        ' the new copy.
        PIDtestTemp = BasicMethod.CloneViaSerialization(PIDtestTemp)
        PIDtestTemp.ScooterLabel = ScootLabelArray
        PIDtest = BasicMethod.CloneViaSerialization(PIDtestTemp)
        PIDtest.ScooterLabel = ScootLabelArray

        ' The open test form is located by type name among Application.OpenForms, and only the
        ' first match is used. When no such form is open, nothing is repositioned or reconfigured,
        ' but PIDtest and DMax are still updated.
        Dim TypeString As String = GetType(PIDTestFormulär).Name
        'Ifall dialogruta PIDTestFormulär existerar, så uppdatera den med det nya konfigurationen.
        Dim PIDTestFormulärInstance = (From w In Application.OpenForms.Cast(Of Form)() Where w.GetType.Name = TypeString Select w).FirstOrDefault
        If (Not PIDTestFormulärInstance Is Nothing) Then
            PidTestForm.SetChartControlPos()
            CType(PIDTestFormulärInstance, PIDTestFormulär).ApplyTrendConfiguration()
        End If

        ' Returns the DMax value that PopulateFormControls captured from Reg.
        reg.DMax = DMax
    End Sub

    Private Sub Font_skal_label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Font_skal_label.Click
        valj_trend_skal_font()
    End Sub

    ''' <summary>
    ''' Left plot margin in percent; only values strictly between 0 and 40 are stored, so typing
    ''' "45" or "0" leaves the previous value in place. The index written is the form's Tag,
    ''' converted late-bound. PopulateFormControls always reads index 0.
    ''' </summary>
    Private Sub Plota_v_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_v_text.TextChanged
        Dim Dummy As Single
        If IsNumeric(Plota_v_text.Text) Then
            Dummy = CSng(Plota_v_text.Text)
            If Dummy > 0 And Dummy < 40 Then
                PIDtestTemp.PlotArea.LeftProc(Me.Tag) = Dummy
            End If
        End If
    End Sub


    ''' <summary>
    ''' Accepts values strictly between 1 and 99 and stores them in PlotArea.WidthProc, at the index
    ''' given by the form's Tag.
    ''' </summary>
    Private Sub Plota_h_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_h_text.TextChanged
        Dim Dummy As Single
        If IsNumeric(Plota_h_text.Text) Then
            Dummy = CSng(Plota_h_text.Text)
            If Dummy > 1 And Dummy < 99 Then
                PIDtestTemp.PlotArea.WidthProc(Me.Tag) = Dummy
            End If
        End If
    End Sub


    ''' <summary>
    ''' Top margin, with the same 0 to 40 exclusive range as the left margin.
    ''' </summary>
    Private Sub Plota_t_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_t_text.TextChanged
        Dim Dummy As Single
        If IsNumeric(Plota_t_text.Text) Then
            Dummy = CSng(Plota_t_text.Text)
            If Dummy > 0 And Dummy < 40 Then
                PIDtestTemp.PlotArea.TopProc(Me.Tag) = Dummy
            End If
        End If
    End Sub


    ''' <summary>
    ''' Accepts 1 to 99 exclusive into PlotArea.HeightProc. CSng follows the current culture, so the
    ''' separator accepted depends on the regional settings.
    ''' </summary>
    Private Sub Plota_b_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Plota_b_text.TextChanged
        Dim Dummy As Single
        If IsNumeric(Plota_b_text.Text) Then
            Dummy = CSng(Plota_b_text.Text)
            If IsNumeric(Plota_b_text.Text) Then
                If Dummy > 1 And Dummy < 99 Then
                    PIDtestTemp.PlotArea.HeightProc(Me.Tag) = Dummy
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Any numeric text is stored as Ymax; no range is enforced here, and Ymin and Ymax are
    ''' validated independently of each other.
    ''' </summary>
    Private Sub Y_max_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_max_text.TextChanged
        If IsNumeric(Y_max_text.Text) Then
            PIDtestTemp.Ymax = Convert.ToSingle(Y_max_text.Text)
        End If
    End Sub


    ''' <summary>
    ''' Any numeric text is stored as Ymin with no range restriction.
    ''' </summary>
    Private Sub Y_min_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_min_text.TextChanged
        If IsNumeric(Y_min_text.Text) Then
            PIDtestTemp.Ymin = Convert.ToSingle(Y_min_text.Text)
        End If
    End Sub
    ''' <summary>
    ''' True disables the four tick-spacing boxes and False enables them; the enabled state is all
    ''' this method changes.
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
    ''' Val reads the leading number and CInt rounds it, e.g. "3.6" gives 4. Only 1 to 10 is stored.
    ''' </summary>
    Private Sub MinorTicksPerMajor_X_text_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinorTicksPerMajor_X_text.TextChanged
        If IsNumeric(MinorTicksPerMajor_X_text.Text) Then
            Dim Dummy As Integer = CInt(Val(MinorTicksPerMajor_X_text.Text))
            If Dummy > 0 And Dummy < 11 Then
                PIDtestTemp.MinorTicksPerMajor_x = Dummy
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 1 to 10 rule as the X minor-tick count, stored in MinorTicksPerMajor_y.
    ''' </summary>
    Private Sub MinorTicksPerMajor_Y_text_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinorTicksPerMajor_Y_text.TextChanged
        If IsNumeric(MinorTicksPerMajor_Y_text.Text) Then
            Dim Dummy As Integer = CInt(Val(MinorTicksPerMajor_Y_text.Text))
            If Dummy > 0 And Dummy < 11 Then
                PIDtestTemp.MinorTicksPerMajor_y = Dummy
            End If
        End If
    End Sub

    ''' <summary>
    ''' Y tick spacing is limited to 1 to 10 after rounding. "0.4" rounds to 0 and is ignored.
    ''' </summary>
    Private Sub Tickspace_Y_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tickspace_Y_text.TextChanged
        If IsNumeric(Tickspace_Y_text.Text) Then
            Dim Dummy As Integer = CInt(Val(Tickspace_Y_text.Text))
            If Dummy > 0 And Dummy < 11 Then
                PIDtestTemp.tickspace_y = Dummy
            End If
        End If
    End Sub


    ''' <summary>
    ''' Any numeric text is truncated by Val and rounded by CInt, then stored as tickspace_x; no
    ''' range check applies here.
    ''' </summary>
    Private Sub Tickspace_X_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tickspace_X_text.TextChanged
        If IsNumeric(Tickspace_X_text.Text) Then
            Dim Dummy As Integer = CInt(Val(Tickspace_X_text.Text))
            PIDtestTemp.tickspace_x = Dummy
        End If
    End Sub

    ''' <summary>
    ''' The unit flag is toggled first and the label is redrawn from the new value, so each click
    ''' swaps between minutes and seconds.
    ''' </summary>
    Private Sub X_enh_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles X_enh_Label.Click
        PIDtestTemp.X_enhet = Not PIDtestTemp.X_enhet
        Populate_X_enh_label(PIDtestTemp.X_enhet)
    End Sub

    ''' <summary>
    ''' Copies the checkbox state into the visibility flag for caption 1. The call to
    ''' PopulateTextSettings re-applies the enabled state of the label, and the same pattern repeats
    ''' for captions 2 to 4.
    ''' </summary>
    Private Sub TrendTextCheckBox_1_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_1.CheckedChanged
        If TrendTextCheckBox_1.Checked Then
            PIDtestTemp.TrendText.Synlig(1) = True
        Else
            PIDtestTemp.TrendText.Synlig(1) = False
        End If
        PopulateTextSettings()
    End Sub

    Private Sub TrendTextCheckBox_2_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_2.CheckedChanged
        If TrendTextCheckBox_2.Checked Then
            PIDtestTemp.TrendText.Synlig(2) = True
        Else
            PIDtestTemp.TrendText.Synlig(2) = False
        End If
        PopulateTextSettings()
    End Sub

    Private Sub TrendTextCheckBox_3_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_3.CheckedChanged
        If TrendTextCheckBox_3.Checked Then
            PIDtestTemp.TrendText.Synlig(3) = True
        Else
            PIDtestTemp.TrendText.Synlig(3) = False
        End If
        PopulateTextSettings()
    End Sub

    Private Sub TrendTextCheckBox_4_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextCheckBox_4.CheckedChanged
        If TrendTextCheckBox_4.Checked Then
            PIDtestTemp.TrendText.Synlig(4) = True
        Else
            PIDtestTemp.TrendText.Synlig(4) = False
        End If
        PopulateTextSettings()
    End Sub

    ''' <summary>
    ''' Opens the caption editor modally for caption 1, passing this form and the working copy so
    ''' that edits land in PIDtestTemp. The labels are rebuilt after the editor closes so that the
    ''' new text and colour show.
    ''' </summary>
    Private Sub TrendTextLabel_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextLabel_1.Click
        Dim PIDTest_Trend_text_Setup As PIDtestTrendTexterSetupFormulär

        PIDTest_Trend_text_Setup = New PIDtestTrendTexterSetupFormulär(1, Me, PIDtestTemp)
        PIDTest_Trend_text_Setup.ShowDialog()
        PopulateTextSettings()
    End Sub

    Private Sub TrendTextLabel_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextLabel_2.Click
        Dim PIDTest_Trend_text_Setup As PIDtestTrendTexterSetupFormulär

        PIDTest_Trend_text_Setup = New PIDtestTrendTexterSetupFormulär(2, Me, PIDtestTemp)
        PIDTest_Trend_text_Setup.ShowDialog()
        PopulateTextSettings()
    End Sub

    Private Sub TrendTextLabel_3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextLabel_3.Click
        Dim PIDTest_Trend_text_Setup As PIDtestTrendTexterSetupFormulär

        PIDTest_Trend_text_Setup = New PIDtestTrendTexterSetupFormulär(3, Me, PIDtestTemp)
        PIDTest_Trend_text_Setup.ShowDialog()
        PopulateTextSettings()
    End Sub

    Private Sub TrendTextLabel_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextLabel_4.Click
        Dim PIDTest_Trend_text_Setup As PIDtestTrendTexterSetupFormulär

        PIDTest_Trend_text_Setup = New PIDtestTrendTexterSetupFormulär(4, Me, PIDtestTemp)
        PIDTest_Trend_text_Setup.ShowDialog()
        PopulateTextSettings()
    End Sub

    ''' <summary>
    ''' The text converts implicitly to Double and is stored only when it lies strictly between 1
    ''' and 10000. CInt then rounds it, so "1.6" passes the check and is stored as 2.
    ''' </summary>
    Private Sub Numpoints_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Numpoints_text.TextChanged
        Dim Dummy As Double
        If IsNumeric(Numpoints_text.Text) Then
            Dummy = Numpoints_text.Text
            If Dummy > 1 And Dummy < 10000 Then
                PIDtestTemp.NumPoints = CInt(Dummy)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The text must be numeric both before and after BasicMethod.ConvertToCorrectDecimalSeparator,
    ''' and it is stored only when strictly between 0 and 1; e.g. 0.25 is kept, while 1 or 0 is
    ''' ignored. The control is hidden in the designer, but PopulateFormControls still fills it.
    ''' </summary>
    Private Sub ScrollRescaleMargin_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollRescaleMargin_text.TextChanged
        Dim Dummy As Double
        Dim Temp As String
        If IsNumeric(ScrollRescaleMargin_text.Text) Then
            Temp = BasicMethod.ConvertToCorrectDecimalSeparator(ScrollRescaleMargin_text.Text)

            If IsNumeric(Temp) Then
                Dummy = CDbl(Temp)
                If Dummy > 0 And Dummy < 1 Then
                    PIDtestTemp.ScrollRescaleMargin = Dummy
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colour for curve 1. Curves 1 to 6 each have their own handler writing the matching
    ''' CurveColor index.
    ''' </summary>
    Private Sub Kurva_1_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_1_CLabel.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.CurveColor(1) = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub Kurva_2_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_2_CLabel.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.CurveColor(2) = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub Kurva_3_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_3_CLabel.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.CurveColor(3) = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub Kurva_4_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_4_CLabel.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.CurveColor(4) = CurrentLabel.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Whole-number thickness clamped into 1..10: "0" or "-3" becomes 1 and "12" becomes 10. CInt
    ''' rounds, so "2.5" gives 2 and "3.5" gives 4. The same rule is repeated for curves 2 to 6.
    ''' </summary>
    Private Sub kurva_1_ThickTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kurva_1_ThickTextBox.TextChanged
        Dim Dummy As Integer
        Dim Temp As String = kurva_1_ThickTextBox.Text
        If IsNumeric(Temp) Then
            Dummy = CInt(Temp)
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            PIDtestTemp.CurveThick(1) = Dummy
        End If
    End Sub

    Private Sub kurva_2_ThickTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kurva_2_ThickTextBox.TextChanged
        Dim Dummy As Integer
        Dim Temp As String = kurva_2_ThickTextBox.Text
        If IsNumeric(Temp) Then
            Dummy = CInt(Temp)
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            PIDtestTemp.CurveThick(2) = Dummy
        End If
    End Sub

    Private Sub kurva_3_ThickTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kurva_3_ThickTextBox.TextChanged
        Dim Dummy As Integer
        Dim Temp As String = kurva_3_ThickTextBox.Text
        If IsNumeric(Temp) Then
            Dummy = CInt(Temp)
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            PIDtestTemp.CurveThick(3) = Dummy
        End If
    End Sub

    Private Sub kurva_4_ThickTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kurva_4_ThickTextBox.TextChanged
        Dim Dummy As Integer
        Dim Temp As String = kurva_4_ThickTextBox.Text
        If IsNumeric(Temp) Then
            Dummy = CInt(Temp)
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            PIDtestTemp.CurveThick(4) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' Val turns non-numeric text into 0, which fails the greater-than-0 test. The designer
    ''' placeholder "Trendarea vänster" is therefore ignored. Val reads only a period as the decimal
    ''' mark, so "12,5" is taken as 12.
    ''' </summary>
    Private Sub Trenda_l_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trenda_l_text.TextChanged
        Dim Dummy As Single
        Dummy = Val(Trenda_l_text.Text)
        If Dummy > 0 And Dummy < 50 Then
            PIDtestTemp.TrendArea.LeftProc(Me.Tag) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' Top position of the trend area; strictly between 0 and 50 is accepted, parsed with Val as
    ''' above.
    ''' </summary>
    Private Sub Trenda_t_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trenda_t_text.TextChanged
        Dim Dummy As Single
        Dummy = Val(Trenda_t_text.Text)
        If Dummy > 0 And Dummy < 50 Then
            PIDtestTemp.TrendArea.TopProc(Me.Tag) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' Width of the trend area; strictly between 0 and 100 is accepted. Typing "100" leaves the
    ''' previous width.
    ''' </summary>
    Private Sub Trenda_w_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trenda_w_text.TextChanged
        Dim Dummy As Single
        Dummy = Val(Trenda_w_text.Text)
        If Dummy > 0 And Dummy < 100 Then
            PIDtestTemp.TrendArea.WidthProc(Me.Tag) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' Height of the trend area; the range is 0 to 100 exclusive, the same as the width.
    ''' </summary>
    Private Sub Trenda_h_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trenda_h_text.TextChanged
        Dim Dummy As Single
        Dummy = Val(Trenda_h_text.Text)
        If Dummy > 0 And Dummy < 100 Then
            PIDtestTemp.TrendArea.HeightProc(Me.Tag) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' Form background colour; it is stored in FormBGColor and takes effect only through Apply or
    ''' Save.
    ''' </summary>
    Private Sub BGColorLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGColorLabel.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.FormBGColor = CurrentLabel.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: the scooter labels are taken from the live PIDtest, PIDtest is cloned
    ''' into the working copy, and the labels are reattached before the controls are filled.
    ''' PopulateFormControls must run after the clone so that its TextChanged side effects write
    ''' into the new copy.
    ''' </summary>
    Private Sub PIDTrendSetupFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ScooterLabel(6) As Label, ScooterLabelSet As New Label
        PIDtestTemp.ScooterLabel(1) = ScooterLabelSet

        Dim I1 As Integer
        For I1 = 1 To 6
            ScooterLabel(I1) = PIDtest.ScooterLabel(I1)
        Next I1

        PIDtestTemp = BasicMethod.CloneViaSerialization(PIDtest)
        PIDtestTemp.ScooterLabel = ScooterLabel
        PopulateFormControls()

        ' Asks the resize component to recompute control positions now that the contents are
        ' filled.
        NetResize1.Refresh()

    End Sub

    ''' <summary>
    ''' Shows the dash style picker modally and returns its Index. The callers treat 0 or less as no
    ''' selection and keep the current style.
    ''' </summary>
    Private Function SelectDashstyle() As Integer
        Dim NewForm As New DashStyleForm
        NewForm.ShowDialog()
        Dim Index As Integer = NewForm.Index
        NewForm.Dispose()
        Return Index
    End Function


    ''' <summary>
    ''' Focus on a caption label rebuilds all four captions, so external changes to the working copy
    ''' become visible.
    ''' </summary>
    Private Sub TrendTextLabel_1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextLabel_1.GotFocus
        PopulateTextSettings()
    End Sub

    Private Sub TrendTextLabel_2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextLabel_2.GotFocus
        PopulateTextSettings()
    End Sub

    ''' <summary>
    ''' The PID parameter dialog receives the same working copy, so its changes are applied together
    ''' with this form's changes. RegForm(0) is shown again after it closes so that the controller
    ''' form, rather than this one, comes forward.
    ''' </summary>
    Private Sub PIDSetupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIDSetupButton.Click
        Dim PIDTestSetupForm As PIDTestSetupFormulär
        PIDTestSetupForm = New PIDTestSetupFormulär(PIDtestTemp, RegForm(0))
        PIDTestSetupForm.ShowDialog()
        RegForm(0).Show() 'förhindrar att denna formulär kommer upp i förgrunden
    End Sub

    Private Sub Kurva_5_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_5_CLabel.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.CurveColor(5) = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub Kurva_6_CLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kurva_6_CLabel.Click
        Dim CurrentLabel As Label
        CurrentLabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentLabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.CurveColor(6) = CurrentLabel.BackColor
        End If
    End Sub

    Private Sub kurva_5_ThickTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kurva_5_ThickTextBox.TextChanged
        Dim Dummy As Integer
        Dim Temp As String = kurva_5_ThickTextBox.Text
        If IsNumeric(Temp) Then
            Dummy = CInt(Temp)
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            PIDtestTemp.CurveThick(5) = Dummy
        End If
    End Sub

    Private Sub kurva_6_ThickTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kurva_6_ThickTextBox.TextChanged
        Dim Dummy As Integer
        Dim Temp As String = kurva_6_ThickTextBox.Text
        If IsNumeric(Temp) Then
            Dummy = CInt(Temp)
            If Dummy < 1 Then Dummy = 1
            If Dummy > 10 Then Dummy = 10
            PIDtestTemp.CurveThick(6) = Dummy
        End If
    End Sub

    ''' <summary>
    ''' A style picked in the picker overwrites curve 1's dash index. All preview images are then
    ''' redrawn whether or not anything changed.
    ''' </summary>
    Private Sub Dash_1_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dash_1_Label.Click
        Dim Temp As Integer = SelectDashstyle()
        If Temp > 0 Then PIDtestTemp.CurveDashStyle(1) = Temp
        PopulateDashstyleLabels()
    End Sub

    Private Sub Dash_2_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dash_2_Label.Click
        Dim Temp As Integer = SelectDashstyle()
        If Temp > 0 Then PIDtestTemp.CurveDashStyle(2) = Temp
        PopulateDashstyleLabels()
    End Sub

    Private Sub Dash_3_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dash_3_Label.Click
        Dim Temp As Integer = SelectDashstyle()
        If Temp > 0 Then PIDtestTemp.CurveDashStyle(3) = Temp
        PopulateDashstyleLabels()
    End Sub

    Private Sub Dash_4_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dash_4_Label.Click
        Dim Temp As Integer = SelectDashstyle()
        If Temp > 0 Then PIDtestTemp.CurveDashStyle(4) = Temp
        PopulateDashstyleLabels()
    End Sub

    Private Sub Dash_5_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dash_5_Label.Click
        Dim Temp As Integer = SelectDashstyle()
        If Temp > 0 Then PIDtestTemp.CurveDashStyle(5) = Temp
        PopulateDashstyleLabels()
    End Sub

    Private Sub Dash_6_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dash_6_Label.Click
        Dim Temp As Integer = SelectDashstyle()
        If Temp > 0 Then PIDtestTemp.CurveDashStyle(6) = Temp
        PopulateDashstyleLabels()
    End Sub


    ''' <summary>
    ''' X limits are whole numbers: Val stops at the first non-numeric character and CInt rounds.
    ''' "12.7" becomes 13, and "1,5" becomes 1.
    ''' </summary>
    Private Sub Xmax_textbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Xmax_textbox.TextChanged
        If IsNumeric(Xmax_textbox.Text) Then
            Dim Dummy As Integer = CInt(Val(Xmax_textbox.Text))
            PIDtestTemp.Xmax = Dummy
        End If
    End Sub


    ''' <summary>
    ''' Same whole-number conversion as Xmax, with no ordering check against Xmax.
    ''' </summary>
    Private Sub Xmin_textbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Xmin_textbox.TextChanged
        If IsNumeric(Xmin_textbox.Text) Then
            Dim Dummy As Integer = CInt(Val(Xmin_textbox.Text))
            PIDtestTemp.Xmin = Dummy
        End If
    End Sub

    Private Sub Label45_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label45.Click

    End Sub

    ''' <summary>
    ''' Colour of the right-hand Y scale; it writes the same field that the hidden DSkala_Farg_label
    ''' edits.
    ''' </summary>
    Private Sub Yaxis3SkalaColorLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Yaxis3SkalaColorLabel.Click
        Dim CurrentClabel As Label
        CurrentClabel = TryCast(sender, Label)
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            CurrentClabel.BackColor = ColorDialog1.Color()
            PIDtestTemp.Yaxis3SkalColor = CurrentClabel.BackColor
        End If
    End Sub

    ''' <summary>
    ''' The settings are applied and the chart redrawn before the file dialog appears. Cancelling
    ''' the dialog therefore still leaves the new settings in effect, and only the file write is
    ''' skipped.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim Newfilename As String

        PIDtest = BasicMethod.CloneViaSerialization(PIDtestTemp)
        ApplyNewSettings()
        PidTestForm.PidUserChartControl11.UpdateDraw()

        Dim PIDsaveConfigFileDlg As New SaveFileDialog()
        ' The dialog starts in the program data folder. RestoreDirectory puts the process working
        ' directory back after the dialog closes.
        PIDsaveConfigFileDlg.InitialDirectory = BasicInfo.ProgramDatafolder

        PIDsaveConfigFileDlg.Filter = "Konfigureringsfiler (*.KFG)|*.KFG"

        PIDsaveConfigFileDlg.FilterIndex = 2
        PIDsaveConfigFileDlg.RestoreDirectory = True

        ' On OK, the chosen path is recorded as the current configuration file and then written by
        ' KonfigFileMethods.SaveConfigFile.
        If PIDsaveConfigFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Newfilename = PIDsaveConfigFileDlg.FileName()
            KonfigFileMethods.ConfigFilenameAndPath = Newfilename
            KonfigFileMethods.SaveConfigFile(Newfilename)
        End If
    End Sub

End Class
