''' <summary>
''' Edits one on/off box object on the picture that is open, RegModul.BasicInfo.VBild. The work runs
''' in order: Load fills the controls, the edit handlers write each accepted value straight into
''' MyGrafikBinRutaObjekt, Apply puts a blinking preview label on the main form, and OK or Avbryt
''' removes that preview and disposes the form.
''' </summary>
Public Class GrafikBinRutaFormular
    Private ValueRadioButton() As RadioButton
    Private RegRadioButton() As RadioButton
    Private RiktningRadioButton() As RadioButton
    ''' <summary>
    ''' Used only for the window title; every list and redraw call uses RegModul.BasicInfo.VBild
    ''' instead.
    ''' </summary>
    Private ValdBild As Integer
    Private MyGrafikBinRutaObjekt As ClassGrafikBinRuta
    ''' <summary>
    ''' Set only by ValidationCheck. It decides whether Apply is enabled and whether the Enter
    ''' handlers move the preview label.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    ''' <summary>
    ''' Flipped on every BlinkTimer tick. With the 500 ms interval, each colour shows for half a
    ''' second, so one full off/on cycle takes one second.
    ''' </summary>
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' Stays -1 when the form edits a new object. A value of 0 or more marks an existing list
    ''' entry, which OK deletes before it adds the edited object back.
    ''' </summary>
    Private ObjectTag As Integer = -1
    Private RiktText As Object = {"", "Upp", "Höger", "Ner", "Vänster"}

    ''' <summary>
    ''' Removes the preview label and then redraws every object of the picture from the graphics
    ''' list, so the screen shows only what is stored. Any changes already written into the object
    ''' are not added to the list. Dispose then runs the Disposed handler.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        HuvudFormulär.Controls.Remove(MyGrafikBinRutaObjekt.BinRutaLabel)
        RegModul.Grafik.RemoveAllGraphicObjectsOnScreen(RegModul.BasicInfo.VBild)
        RegModul.Grafik.CreateAndDrawAllObjects(RegModul.BasicInfo.VBild)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Both Avbryt and OK end with Dispose, so this runs on either path. It clears the open flag
    ''' and saves the window position, which the next Load uses.
    ''' </summary>
    Private Sub GrafikBinRutaFormular_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        RegModul.Grafik.EditFormOpen = False
        RegModul.Grafik.EditFormPos = Me.Location
    End Sub

    ''' <summary>
    ''' Copies the object's colours, border and timer settings into the controls, then refreshes the
    ''' position boxes. Load calls it, and so does the own-timer check box handler. Setting Checked
    ''' to the value the box already has does not raise CheckedChanged again, so the two do not
    ''' loop.
    ''' </summary>
    Public Sub PopulateForm()
        ColorOffLabel.BackColor = MyGrafikBinRutaObjekt.BinRutaOffColor
        ColorOnLabel.BackColor = MyGrafikBinRutaObjekt.BinRutaOnColor
        If MyGrafikBinRutaObjekt.Border Then
            RamCheckBox.Checked = True
        Else
            RamCheckBox.Checked = False
        End If

        OwnTimerUsedCheckBox.Checked = MyGrafikBinRutaObjekt.OwnTimerUsed
        ' The rate is rounded to two decimals and shown in the current culture's number format,
        ' so it can be read back by CSng.
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikBinRutaObjekt.UpdateRate, 2))
        ' The rate box is enabled only while the object uses its own timer.
        If MyGrafikBinRutaObjekt.OwnTimerUsed Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If
        PopulatePosTextBoxes()
    End Sub
    Public Sub SetToolTips()
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för animeringen skall vara tandardvärdet eget val. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub
    ''' <summary>
    ''' Checks only that the top-left corner lies inside the work area, with both edges allowed. For
    ''' example, if Left were 0 and Right 800, XposP = 800 would pass and 801 would fail. Width,
    ''' height and signal number are not checked here. If there is no object yet, it exits and
    ''' leaves Objectvalidated as it was.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim Validated As Boolean = True
        'Make sure that there is any parts of the object in the work area.
        If IsNothing(MyGrafikBinRutaObjekt) Then Exit Sub
        If MyGrafikBinRutaObjekt.XposP < RegModul.BasicInfo.WorkArea.Left _
        Or MyGrafikBinRutaObjekt.XposP > RegModul.BasicInfo.WorkArea.Right Then Validated = False
        If MyGrafikBinRutaObjekt.YposP < RegModul.BasicInfo.WorkArea.Top _
        Or MyGrafikBinRutaObjekt.YposP > RegModul.BasicInfo.WorkArea.Bottom Then Validated = False
        ApplyButton.Enabled = Validated
        Objectvalidated = Validated
    End Sub
    ''' <summary>
    ''' The integer properties are converted to text implicitly. Writing the text raises each box's
    ''' TextChanged, which resets a red background to white.
    ''' </summary>
    Public Sub PopulatePosTextBoxes()
        XPosTextBox.Text = MyGrafikBinRutaObjekt.XposP
        YPosTextBox.Text = MyGrafikBinRutaObjekt.YposP
        BreddTextBox.Text = MyGrafikBinRutaObjekt.BreddP
        LängdTextBox.Text = MyGrafikBinRutaObjekt.LängdP
        BTextBox.Text = MyGrafikBinRutaObjekt.SigNummer
        ' Gives focus back to the borderless TextBox1, so the arrow keys go to its KeyDown handler
        ' and move the box.
        TextBox1.Select()

    End Sub
    ''' <summary>
    ''' When the caller passes Nothing, ObjectTag keeps -1 and Load creates a new object with
    ''' ClassGrafikBinRuta(0).
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikBinRutaObjekt As ClassGrafikBinRuta, ByVal ThisObjectTag As Integer)
        InitializeComponent()
        ValdBild = ThisBild
        If Not IsNothing(ThisGrafikBinRutaObjekt) Then
            MyGrafikBinRutaObjekt = ThisGrafikBinRutaObjekt
            ObjectTag = ThisObjectTag
        End If

    End Sub

    ''' <summary>
    ''' Restores the form's last saved position and replaces the designer's instruction text with a
    ''' multi-line version.
    ''' </summary>
    Private Sub GrafikBinRutaFormular_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Location = RegModul.Grafik.EditFormPos
        InfoPlaceLabel.Text = "Dra rutan till önskad position." + Chr(10) + Chr(13) + "Dra i nedre högra hörnet för att justera storlek" + Chr(10) + Chr(13) + "Finjustera med piltangenterna." + Chr(10) + Chr(13) + "Klicka på OK"
        If IsNothing(MyGrafikBinRutaObjekt) Then
            MyGrafikBinRutaObjekt = New ClassGrafikBinRuta(0)
        End If
        Me.Text = "BinRuta på Bild " + Str(ValdBild) + " " + RegModul.BildEgenskaper(ValdBild).ÖverskriftText

        PopulateForm()
        ' OK stays disabled until Apply succeeds, so OK can only run after a preview label exists.
        ' ValidationCheck below may turn Apply back on.
        ApplyButton.Enabled = False
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False
        ' TextBox1 gets no border and the form's background colour, so it is invisible but can
        ' still take focus for arrow-key moves.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = BackColor
        ColorOffLabel.Text = ""

        ValidationCheck()
        ' Disposes the graphics list form while this editor is open.
        GrafikListaFormulär.Dispose()
        Me.TopMost = True
        Me.Activate()
        RegModul.Grafik.EditFormOpen = True
        ' Assigning the text raises CommentTextBox's TextChanged, which writes the same comment
        ' back into the object.
        CommentTextBox.Text = MyGrafikBinRutaObjekt.Comment

    End Sub

    ''' <summary>
    ''' Enter commits the value and moves the preview label at once. SuppressKeyPress keeps the
    ''' Enter key from going on to the text box.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyXPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafikBinRutaObjekt.BinRutaLabel) Then MyGrafikBinRutaObjekt.BinRutaLabel.Left = MyGrafikBinRutaObjekt.XposP
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box also commits the value, so tabbing away has the same effect as Enter, apart
    ''' from moving the label.
    ''' </summary>
    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub

    ''' <summary>
    ''' Accepts only whole numbers inside the work area's horizontal range. Anything else turns the
    ''' box red and leaves XposP unchanged. For example, "120" is stored as 120 and shown again as "
    ''' 120", because Str adds a leading space.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim TempString As String = XPosTextBox.Text
        Dim Xpos As Integer

        If IsNumeric(TempString) Then
            Xpos = CInt(TempString)
            If Xpos >= RegModul.BasicInfo.WorkArea.Left And Xpos <= RegModul.BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(Xpos)
                MyGrafikBinRutaObjekt.XposP = Xpos
            Else
                XPosTextBox.BackColor = Color.Red
            End If
        Else
            XPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub XPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.TextChanged
        XPosTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Validates again first. It then builds the object's label, adds it to the main form as a
    ''' preview, starts blinking, enables OK and shows the placement instructions.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ValidationCheck()

        If Not Objectvalidated Then Exit Sub
        MyGrafikBinRutaObjekt.InitiateBinRutaLabel()
        HuvudFormulär.Controls.Add(MyGrafikBinRutaObjekt.BinRutaLabel)
        BlinkTimer.Enabled = True
        OKButton.Enabled = True
        InfoPlaceLabel.Visible = True
        TextBox1.Select()
    End Sub

    Private Sub BlinkTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        ' Does nothing until Apply has created the label.
        If IsNothing(MyGrafikBinRutaObjekt.BinRutaLabel) Then Exit Sub
        BlinkStatus = Not BlinkStatus
        If BlinkStatus Then
            MyGrafikBinRutaObjekt.BinRutaLabel.BackColor = MyGrafikBinRutaObjekt.BinRutaOnColor
        Else
            MyGrafikBinRutaObjekt.BinRutaLabel.BackColor = MyGrafikBinRutaObjekt.BinRutaOffColor
        End If
    End Sub

    ''' <summary>
    ''' Each arrow key moves the box 1 pixel. Up lowers Y because screen coordinates grow downward.
    ''' This handler has no bounds check. Handled stops the hidden text box from acting on the key
    ''' itself. Other keys do not move the box, but the boxes are still refreshed.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim Moved As Boolean = False
        Select Case e.KeyCode
            Case Keys.Right
                MyGrafikBinRutaObjekt.XposP += 1
                MyGrafikBinRutaObjekt.PlaceBinRutalabel(MyGrafikBinRutaObjekt.XposP, MyGrafikBinRutaObjekt.YposP)
                e.Handled = True
            Case Keys.Left
                MyGrafikBinRutaObjekt.XposP -= 1
                MyGrafikBinRutaObjekt.PlaceBinRutalabel(MyGrafikBinRutaObjekt.XposP, MyGrafikBinRutaObjekt.YposP)
                e.Handled = True
            Case Keys.Up
                MyGrafikBinRutaObjekt.YposP -= 1
                MyGrafikBinRutaObjekt.PlaceBinRutalabel(MyGrafikBinRutaObjekt.XposP, MyGrafikBinRutaObjekt.YposP)
                e.Handled = True
            Case Keys.Down
                MyGrafikBinRutaObjekt.YposP += 1
                MyGrafikBinRutaObjekt.PlaceBinRutalabel(MyGrafikBinRutaObjekt.XposP, MyGrafikBinRutaObjekt.YposP)
                e.Handled = True
        End Select
        PopulatePosTextBoxes()
        TextBox1.Select()
    End Sub

    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyYPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafikBinRutaObjekt.BinRutaLabel) Then MyGrafikBinRutaObjekt.BinRutaLabel.Top = MyGrafikBinRutaObjekt.YposP
            End If
        End If
    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        ApplyYPos()
    End Sub

    Private Sub ApplyYPos()
        Dim TempString As String = YPosTextBox.Text
        Dim Ypos As Integer

        If IsNumeric(TempString) Then
            Ypos = CInt(TempString)
            If Ypos >= RegModul.BasicInfo.WorkArea.Top And Ypos <= RegModul.BasicInfo.WorkArea.Bottom Then
                YPosTextBox.Text = Str(Ypos)
                MyGrafikBinRutaObjekt.YposP = Ypos
            Else
                YPosTextBox.BackColor = Color.Red
            End If
        Else
            YPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub YPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.TextChanged
        YPosTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Stops blinking. When editing an existing object, it deletes the old entry by its tag and
    ''' then adds the edited object.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        BlinkTimer.Enabled = False
        If ObjectTag >= 0 Then
            RegModul.Grafik.DeleteGraphicObject(RegModul.BasicInfo.VBild, ObjectTag)
        End If
        RegModul.Grafik.AddBinRutaObjectToList(MyGrafikBinRutaObjekt, RegModul.BasicInfo.VBild)

        ' The code swaps the preview label for a label built from the list's last entry, at index
        ' Count - 1, which it treats as the object just added.
        HuvudFormulär.Controls.Remove(MyGrafikBinRutaObjekt.BinRutaLabel)
        Dim i As Integer = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Count
        RegModul.Grafik.CreateAndPlaceBinRutaLabel(RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(i - 1))

        Me.Dispose()
    End Sub

    Private Sub BreddTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyBredd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafikBinRutaObjekt.BinRutaLabel) Then MyGrafikBinRutaObjekt.BinRutaLabel.Width = MyGrafikBinRutaObjekt.BreddP
            End If
        End If
    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        ApplyBredd()
    End Sub

    ''' <summary>
    ''' Accepts widths of 0 and up. Height, below, must be above 0.
    ''' </summary>
    Private Sub ApplyBredd()
        Dim TempString As String = BreddTextBox.Text
        Dim Bredd As Integer

        If IsNumeric(TempString) Then
            Bredd = CInt(TempString)
            If Bredd >= 0 Then
                BreddTextBox.Text = Str(Bredd)
                MyGrafikBinRutaObjekt.BreddP = Bredd
            Else
                BreddTextBox.BackColor = Color.Red
            End If
        Else
            BreddTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub BreddTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.TextChanged
        BreddTextBox.BackColor = Color.White
    End Sub

    Private Sub LängdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyLängd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafikBinRutaObjekt.BinRutaLabel) Then MyGrafikBinRutaObjekt.BinRutaLabel.Height = MyGrafikBinRutaObjekt.LängdP
            End If
        End If
    End Sub

    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        ApplyLängd()
    End Sub

    Private Sub ApplyLängd()
        Dim TempString As String = LängdTextBox.Text
        Dim Längd As Integer

        If IsNumeric(TempString) Then
            Längd = CInt(TempString)
            If Längd > 0 Then
                LängdTextBox.Text = Str(Längd)
                MyGrafikBinRutaObjekt.LängdP = Längd
            Else
                LängdTextBox.BackColor = Color.Red
            End If
        Else
            LängdTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub LängdTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.TextChanged
        LängdTextBox.BackColor = Color.White
    End Sub

    Private Sub LeftButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        ' The left arrow narrows the box by one pixel and stops at 0. Each size button resizes the
        ' label through SizeBinRutalabel, passing the object itself.
        If MyGrafikBinRutaObjekt.BreddP > 0 Then
            MyGrafikBinRutaObjekt.BreddP -= 1
            MyGrafikBinRutaObjekt.SizeBinRutalabel(MyGrafikBinRutaObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    Private Sub RightButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikBinRutaObjekt.BreddP += 1
        MyGrafikBinRutaObjekt.SizeBinRutalabel(MyGrafikBinRutaObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' The up arrow makes the box one pixel taller. The down arrow makes it one pixel shorter and
    ''' stops at 0.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpButton.Click
        MyGrafikBinRutaObjekt.LängdP += 1
        MyGrafikBinRutaObjekt.SizeBinRutalabel(MyGrafikBinRutaObjekt)
        PopulatePosTextBoxes()
    End Sub

    Private Sub DownButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownButton.Click
        If MyGrafikBinRutaObjekt.LängdP > 0 Then
            MyGrafikBinRutaObjekt.LängdP -= 1
            MyGrafikBinRutaObjekt.SizeBinRutalabel(MyGrafikBinRutaObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub


    ''' <summary>
    ''' The border flag is stored as soon as the box is ticked or cleared.
    ''' </summary>
    Private Sub RamCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RamCheckBox.CheckedChanged
        MyGrafikBinRutaObjekt.Border = RamCheckBox.Checked
    End Sub

    ''' <summary>
    ''' The signal number must be a whole number from 0 to 499. It is committed only when focus
    ''' leaves the box.
    ''' </summary>
    Private Sub BTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTextBox.LostFocus
        Dim B As Integer
        Dim TempString As String = BTextBox.Text
        If IsNumeric(TempString) Then
            B = CInt(TempString)
            If B >= 0 And B < 500 Then
                BTextBox.Text = Str(B)
                MyGrafikBinRutaObjekt.SigNummer = B
            Else
                BTextBox.BackColor = Color.Red
            End If
        Else
            BTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub BTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTextBox.TextChanged
        BTextBox.BackColor = Color.White
    End Sub
    Private Sub GroupBox3_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sets TopMost again whenever the window moves, so the editor stays in front of the main form.
    ''' </summary>
    Private Sub GrafikBinRutaFormular_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        Me.TopMost = True
    End Sub

    Private Sub Label2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Stores the comment on every keystroke, so no separate commit is needed.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikBinRutaObjekt.Comment = CommentTextBox.Text
    End Sub

    ''' <summary>
    ''' Stores the choice and then refills the whole form, which enables or disables the rate box to
    ''' match.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikBinRutaObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' The rate must be a number above 0 and is kept as a Single. A failed entry turns the box red
    ''' and keeps the old rate.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim TempString As String = UpdateRateTextBox.Text
        Dim NewRate As Single
        If IsNumeric(TempString) Then
            NewRate = CSng(TempString)
            If NewRate > 0 Then
                UpdateRateTextBox.Text = CStr(NewRate)
                MyGrafikBinRutaObjekt.UpdateRate = NewRate
            Else
                UpdateRateTextBox.BackColor = Color.Red
            End If
        Else
            UpdateRateTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub UpdateRateTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.TextChanged
        UpdateRateTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The colour dialog opens on the current off colour. Cancel changes nothing. The blinking
    ''' preview reads the object's colours on every tick, so a new colour appears on the next tick.
    ''' </summary>
    Private Sub ColorOffLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorOffLabel.Click
        ColorDialog1.Color = MyGrafikBinRutaObjekt.BinRutaOffColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MyGrafikBinRutaObjekt.BinRutaOffColor = ColorDialog1.Color
            ColorOffLabel.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Works like the off colour, but for the on colour.
    ''' </summary>
    Private Sub ColorOnLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorOnLabel.Click
        ColorDialog1.Color = MyGrafikBinRutaObjekt.BinRutaOnColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            MyGrafikBinRutaObjekt.BinRutaOnColor = ColorDialog1.Color
            ColorOnLabel.BackColor = ColorDialog1.Color
        End If
    End Sub

End Class
