Imports RegModul

Partial Public Class GrafikManometerFormular
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancel throws away the live preview. The preview panel is first removed from the main form.
    ''' Then every graphic object of the current screen is removed and drawn again through
    ''' CreateAndDrawAllObjects, so unsaved edits stop showing. Disposing the form comes last and
    ''' raises the Disposed handler below.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click

        My.Forms.HuvudFormulär.Controls.Remove(MyGrafikManometerObjekt.ManometerPanel)

        RegModul.Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)

        RegModul.Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs whenever the form is disposed, including after Cancel. It clears the open flag and
    ''' stores the last location, which Load reads back from EditFormPos to place the next edit form
    ''' at the same spot.
    ''' </summary>
    Private Sub GrafikManometerFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location
    End Sub

    Private Sub GrafikManometerFormular_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Load works in a fixed order. The gauge object must exist before the radio buttons are
    ''' created, because CreateMValueSelectRadioButtons reads its SigTyp and SigNummer. PopulateForm
    ''' then needs the radio-button arrays in order to select entries by index.
    ''' </summary>
    Private Sub GrafikManometerFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Location = Grafik.EditFormPos   'RegModul placerar formuläret
        InfoPlaceLabel.Text = "Dra Manometern till önskad position." & Chr(10) & Chr(13) & _
        "Dra i nedre högra hörnet för att justera storlek" & Chr(10) & Chr(13) & _
        "Finjustera med piltangenterna." & Chr(10) & Chr(13) & _
        "Klicka på OK"

        ' When no object exists yet, one is created with argument 0, so the controls always have
        ' an object to be filled from.
        If IsNothing(MyGrafikManometerObjekt) Then


            MyGrafikManometerObjekt = New ClassGrafikManometer(0)

        End If

        CreateMValueSelectRadioButtons()
        CreateRegValueSelectRadioButtons()
        CreateRiktningSelectRadioButtons()

        ' Str puts a leading space before non-negative numbers; for example, ValdBild 3 becomes "
        ' 3" in the caption.
        Me.Text = "Manometer på Bild " & Str(ValdBild) & " " & RegModul.BildEgenskaper(ValdBild).ÖverskriftText


        PopulateForm()
        ' OK and Apply start disabled and stay so until the ValidationCheck call further down
        ' evaluates the form.
        ApplyButton.Enabled = False
        OKButton.Enabled = False

        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False

        ' With no border and the form's own back colour, TextBox1 looks like plain text.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = Me.BackColor
        ColorLabel.Text = ""

        ValidationCheck()

        'Stäng listformuläret
        My.Forms.GrafikListaFormulär.Dispose()

        ' TopMost keeps this window above the main screen while the user adjusts the preview.
        Me.TopMost = True
        Me.Activate()

        ' Set only after the earlier setup steps; the Disposed handler clears it again.
        Grafik.EditFormOpen = True


        'Startar manometer som är i en Panel

        userchartcontrol11 = New PIDtestUserChartControl1
        ' The chart control fills Panel1 from its top-left corner. No Dock or Anchor is set, so
        ' its size follows Panel1's size at load time and not later resizes.
        userchartcontrol11.Parent = Panel1
        userchartcontrol11.Left = 0
        userchartcontrol11.Top = 0
        userchartcontrol11.Width = Panel1.Width
        userchartcontrol11.Height = Panel1.Height

        ' InitializeGraph must run after the control exists and has been sized.
        ' MyManometerControlCreated is set before ApplyNewManometerConfiguration runs.
        InitializeGraph()

        Me.userchartcontrol11.BringToFront()

        MyManometerControlCreated = True

        ApplyNewManometerConfiguration()

        ' The comment is filled here and not in PopulateForm, so other PopulateForm calls leave
        ' CommentTextBox as it is.
        CommentTextBox.Text = MyGrafikManometerObjekt.Comment

        SetToolTips()

    End Sub


    ''' <summary>
    ''' The radio buttons are built in code in a six-slot array. Index 0 stays empty, so each index
    ''' 1 to 5 equals the SigTyp value it stands for. The Tag keeps that number as text for the
    ''' shared click handler.
    ''' </summary>
    Private Sub CreateMValueSelectRadioButtons()
        Dim a As Integer
        ReDim ValueRadioButton(5)
        For a = 1 To 5
            ValueRadioButton(a) = New System.Windows.Forms.RadioButton
            ValueRadioButton(a).Tag = Str(a)
            ValueRadioButton(a).AutoSize = True
            ' All five buttons share one Click handler, which tells them apart by Tag.
            AddHandler ValueRadioButton(a).Click, AddressOf HandleDynamicRadioButtonClicked
            GroupBox1.Controls.Add(ValueRadioButton(a))
        Next
        ValueRadioButton(1).Text = "Börvärde"
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(5).Text = "A()"

        ' Placement depends on GroupBox1's current size, so it has to follow creation.
        PlaceSigTypRadioButtons()
        SetValueTextBoxes(MyGrafikManometerObjekt.SigTyp, MyGrafikManometerObjekt.SigNummer)

    End Sub
    ''' <summary>
    ''' A click writes the button's number straight into SigTyp and keeps SigNummer. It then
    ''' refreshes which entry box or controller group is visible and runs the validation again.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim RadioButton As System.Windows.Forms.RadioButton
        Dim RadioButtonNr As Integer
        RadioButton = CType(sender, System.Windows.Forms.RadioButton)
        ' Tag holds Str(a), for example " 4"; the implicit conversion to Integer ignores the space
        ' and gives 4.
        RadioButtonNr = RadioButton.Tag

        MyGrafikManometerObjekt.SigTyp = RadioButtonNr
        SetValueTextBoxes(MyGrafikManometerObjekt.SigTyp, MyGrafikManometerObjekt.SigNummer)

        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Lays the five buttons out in six equal vertical slots, after leaving 5% of the height plus
    ''' half a font height for the caption. For example, a client height of 200 and a font height of
    ''' 14 give 190 - 7 = 183, so each slot is 30.5 and each button is 19.825 high, rounded to 20.
    ''' The tops are 15.25, 45.75 and 76.25, which round to 15, 46 and 76.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()
        Dim FontHeight As Single
        Dim DistanceLeft As Single
        Dim DistanceTop As Single
        Dim Height As Single
        Dim Width As Single
        Dim SlotHeight As Single
        Dim RadioButtonHeight As Single
        Dim a As Integer
        FontHeight = CSng(GroupBox1.Font.Height / 2)
        DistanceLeft = GroupBox1.Left
        DistanceTop = GroupBox1.Top
        Height = (0.95 * GroupBox1.ClientRectangle.Height - FontHeight)
        Width = GroupBox1.ClientRectangle.Width

        SlotHeight = Height / 6
        RadioButtonHeight = SlotHeight * 0.65

        For a = 1 To 5
            ValueRadioButton(a).Height = RadioButtonHeight
            ValueRadioButton(a).Left = Width * 0.15
            ' Buttons 4 and 5 get only 40% of the width, so a 30%-wide entry box fits 7 pixels to
            ' the right of each.
            If a = 4 Or a = 5 Or a = 6 Then
                ValueRadioButton(a).Width = Width * 0.4
            Else
                ValueRadioButton(a).Width = Width * 0.8
            End If

            ValueRadioButton(a).Top = CSng(SlotHeight * a - SlotHeight / 2)

        Next a

        ' The entry boxes take their height and top from their buttons' rows, so each number sits
        ' on the same line as its button.
        LValueTextBox.Width = Width * 0.3
        LValueTextBox.Height = RadioButtonHeight
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7

        AValueTextBox.Width = Width * 0.3
        AValueTextBox.Height = RadioButtonHeight
        AValueTextBox.Top = ValueRadioButton(5).Top
        AValueTextBox.Left = ValueRadioButton(5).Right + 7

    End Sub


    ''' <summary>
    ''' Copies every stored setting of the gauge object into the controls and returns at once when
    ''' there is no object.
    ''' </summary>
    Public Sub PopulateForm()
        If IsNothing(MyGrafikManometerObjekt) Then Exit Sub
        ' Selection needs SigTyp within the array range 1 to 5; a value of 0 leaves every button
        ' unselected.
        If (MyGrafikManometerObjekt.SigTyp > 0) Then
            ValueRadioButton(MyGrafikManometerObjekt.SigTyp).Select()
        End If

        SetValueTextBoxes(MyGrafikManometerObjekt.SigTyp, MyGrafikManometerObjekt.SigNummer)

        ' A controller button is selected only for types 1 to 3, the types for which
        ' SetValueTextBoxes shows GroupBox2, and only when SigNummer is above 0. For types 4 and
        ' 5, SigNummer is the number shown in the entry box instead.
        If (MyGrafikManometerObjekt.SigTyp = 1 Or MyGrafikManometerObjekt.SigTyp = 2 Or MyGrafikManometerObjekt.SigTyp = 3) _
        AndAlso MyGrafikManometerObjekt.SigNummer > 0 Then
            RegRadioButton(MyGrafikManometerObjekt.SigNummer).Select()
        End If
        ' Riktning is used as an index without any check, so it must lie within the
        ' RiktningRadioButton array.
        RiktningRadioButton(MyGrafikManometerObjekt.Riktning).Select()


        ColorLabel.BackColor = MyGrafikManometerObjekt.ManometerNeedleColor
        SkalColorLabel.BackColor = MyGrafikManometerObjekt.ManometerScaleColor
        SkalColorLabel.Text = ""
        UnitColorLabel.BackColor = MyGrafikManometerObjekt.UnitColor

        If MyGrafikManometerObjekt.Border = True Then RamCheckBox.Checked = True _
        Else RamCheckBox.Checked = False

        PopulatePosTextBoxes()


        PopulateSkalFontLabel()
        PopulateFontUnitLabel()


        TickSpaceTextBox.Text = MyGrafikManometerObjekt.TickSpace
        MinorTicksPerMajorTextBox.Text = MyGrafikManometerObjekt.MinorTicksPerMajor
        MinorTickLengthTextBox.Text = MyGrafikManometerObjekt.MinorTickLength
        MajorTickLengthTextBox.Text = MyGrafikManometerObjekt.MajorTickLength


        startarcangleTextBox.Text = MyGrafikManometerObjekt.startarcangle
        arcextentTextBox.Text = MyGrafikManometerObjekt.arcextent
        startarcscaleTextBox.Text = MyGrafikManometerObjekt.startarcscale
        endarcscaleTextBox.Text = MyGrafikManometerObjekt.endarcscale

        ' FormatNumber with 2 shows two decimals, so 0.5 appears as 0.50; the angle and scale
        ' fields are shown without formatting.
        arcradiusTextBox.Text = FormatNumber(MyGrafikManometerObjekt.arcradius, 2)
        centerxTextBox.Text = FormatNumber(MyGrafikManometerObjekt.centerX, 2)
        centeryTextBox.Text = FormatNumber(MyGrafikManometerObjekt.centerY, 2)

        LineWidthTextBox.Text = MyGrafikManometerObjekt.LineWidth
        NeedleLengthTextBox.Text = FormatNumber(MyGrafikManometerObjekt.NeedleLength, 2)
        NeedleBaseWidthTextBox.Text = MyGrafikManometerObjekt.NeedleBaseWidth
        NeedleOverhangTextBox.Text = FormatNumber(MyGrafikManometerObjekt.needleOverhang, 2)
        NeedleEdgeWidthTextBox.Text = MyGrafikManometerObjekt.NeedleEdgeWidth
        NeedleEdgeColorLabel.BackColor = MyGrafikManometerObjekt.NeedleEdgeColor
        ManometerBackColorLabel.BackColor = MyGrafikManometerObjekt.ManometerBackColor

        If MyGrafikManometerObjekt.arcdirection = False Then
            arcdirectionLabel.Text = "Medurs"
        Else
            arcdirectionLabel.Text = "Moturs"
        End If

        Unit1TextBox.Text = MyGrafikManometerObjekt.UnitText(1)
        Unit2TextBox.Text = MyGrafikManometerObjekt.UnitText(2)
        Unit3TextBox.Text = MyGrafikManometerObjekt.UnitText(3)
        UnitYOffsetTextBox.Text = MyGrafikManometerObjekt.UnitYOffset

        BGInvisbleCheckBox.Checked = MyGrafikManometerObjekt.BGInvisible
        If MyGrafikManometerObjekt.BGInvisible = True Then
            ManometerBackColorLabel.Enabled = False
        Else
            ManometerBackColorLabel.Enabled = True
        End If

        OwnTimerUsedCheckBox.Checked = MyGrafikManometerObjekt.OwnTimerUsed
        ' Str of the rounded value gives, for example, " 0.25" for 0.2468. It has a leading space
        ' and always uses a period as the separator, whatever the locale.
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikManometerObjekt.UpdateRate, 2))

        ' The checkbox is set again here, together with enabling the rate box only when the
        ' object's own timer is used.
        If MyGrafikManometerObjekt.OwnTimerUsed = True Then


            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True

        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Shows at most one entry box, for type 4 or 5, filled with SigNummer. GroupBox2 is shown only
    ''' for types 1 to 3, and SigTyp 0 hides everything. Both boxes are hidden first, so changing
    ''' the type never leaves the old box visible.
    ''' </summary>
    Private Sub SetValueTextBoxes(ByVal SigTyp As Integer, ByVal SigNummer As Integer)
        LValueTextBox.Visible = False
        AValueTextBox.Visible = False

        Select Case SigTyp
            Case 4
                LValueTextBox.Visible = True
                LValueTextBox.Text = Str(SigNummer)
            Case 5
                AValueTextBox.Visible = True
                AValueTextBox.Text = Str(SigNummer)
        End Select

        If SigTyp > 0 And SigTyp < 4 Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If




    End Sub

End Class
