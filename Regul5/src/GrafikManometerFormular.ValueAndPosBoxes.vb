Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing
Partial Public Class GrafikManometerFormular
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits one dial-gauge object held in MyGrafikManometerObjekt. Text boxes, radio buttons,
    ''' arrow keys and buttons write its position, size, signal type and number, needle colour and
    ''' frame straight into that object. Nearly every write path ends in ValidationCheck, which
    ''' enables Apply only while position and signal fields lie in their allowed ranges. Apply
    ''' builds the gauge panel, puts it on HuvudFormulär and starts BlinkTimer so the preview
    ''' flashes, and TextBox1 then takes focus so arrow keys nudge the panel. OK is enabled by Apply
    ''' and uses the panel Apply built: it stops blinking, replaces any older list entry named by
    ''' ObjectTag, appends the object to Grafik's list for the current picture, swaps the preview
    ''' for a panel built from that list and disposes the form.
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()
        ' ReDim(8) gives indices 0 to 8; slot 0 stays empty so each button's index equals the
        ' register number it stores in SigNummer.
        ReDim RegRadioButton(8)
        For i = 1 To 8
            RegRadioButton(i) = New RadioButton
            ' Str puts a leading space before a positive number, so the tag for 3 is " 3"; CInt in
            ' the click handler ignores that space and reads 3 back.
            RegRadioButton(i).Tag = Str(i)
            ' The caption pairs the number with that regulator's KretsNamn, so Reg.Regulator(1) to
            ' (8) must be filled before this runs.
            RegRadioButton(i).Text = Str(i) + "  " + Reg.Regulator(i).KretsNamn
            AddHandler RegRadioButton(i).Click, AddressOf HandleDynamicRegRadioButtonClicked
            GroupBox2.Controls.Add(RegRadioButton(i))
        Next
        ' Placement reads GroupBox2's current size, so it must follow the Controls.Add calls above
        ' and gives the best fit once the box has its final layout.
        PlaceRegRadioButtons()
    End Sub
    Private Sub CreateRiktningSelectRadioButtons()
        ' Indices 1 to 4 are used, matching the Riktning values read back from the tags.
        ReDim RiktningRadioButton(4)
        For i = 1 To 4
            RiktningRadioButton(i) = New RadioButton
            RiktningRadioButton(i).Tag = Str(i)
            AddHandler RiktningRadioButton(i).Click, AddressOf HandleDynamicRiktningRadioButtonClicked
        Next
    End Sub
    ''' <summary>
    ''' Stores the clicked button's number directly as SigNummer without checking it against SigTyp;
    ''' ValidationCheck then decides whether Apply stays enabled, e.g. with SigTyp 4 (range 1 to 20)
    ''' every button from 1 to 8 passes.
    ''' </summary>
    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim MyButton As RadioButton = DirectCast(sender, RadioButton)
        Dim RegValue As Integer = CInt(MyButton.Tag)
        MyGrafikManometerObjekt.SigNummer = RegValue
        ValidationCheck()
    End Sub
    ''' <summary>
    ''' Riktning receives 1 to 4 from the tag; ValidationCheck has no rule for Riktning, so the call
    ''' only refreshes Apply's state.
    ''' </summary>
    Private Sub HandleDynamicRiktningRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim MyButton As RadioButton = DirectCast(sender, RadioButton)
        Dim RiktningValue As Integer = CInt(MyButton.Tag)
        MyGrafikManometerObjekt.Riktning = RiktningValue
        ValidationCheck()
    End Sub
    ''' <summary>
    ''' Spreads the eight register buttons evenly down GroupBox2. Example: box 200 by 200 px, font
    ''' height 16 gives font_height 8, StartY 0.95*200-8 = 182, IncrementY 22.75, Rheight 14.79
    ''' rounded to 15, Left 200/2*0.15 = 15, Top for button 1 is 22.75-11.375 rounded to 11 and for
    ''' button 8 is 182-11.375 rounded to 171.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()
        Dim StartY As Single
        Dim IncrementY As Single
        Dim Rheight As Single
        Dim font_height As Single
        Dim GroupBoxWidth As Single
        Dim i As Integer
        font_height = CSng(GroupBox2.Font.Height() / 2.0)
        ' Half a font height is kept clear below the last slot so the bottom button does not meet
        ' the frame.
        StartY = 0.95 * GroupBox2.ClientRectangle.Height - font_height
        GroupBoxWidth = GroupBox2.ClientRectangle.Width
        IncrementY = StartY / 8
        Rheight = IncrementY * 0.65
        For i = 1 To 8
            RegRadioButton(i).Height = CInt(Rheight)
            RegRadioButton(i).Left = CInt(GroupBoxWidth / 2.0 * (0.15))
            ' Subtracting half a slot centres each button vertically in its own slot.
            RegRadioButton(i).Top = CInt(IncrementY * i - IncrementY / 2)
        Next
    End Sub
    ''' <summary>
    ''' Result of the last ValidationCheck, read by the Enter handlers to decide whether to push the
    ''' new position or size onto the preview panel.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    ''' <summary>
    ''' Checks the whole object, not only the field just edited, so one bad value keeps Apply
    ''' disabled. Rules: X within WorkArea Left..Right, Y within Top..Bottom (bounds inclusive),
    ''' SigTyp 1 to 6, and SigNummer 1 to 8 for types 1 to 3, 1 to 20 for type 4, 1 to 500 for types
    ''' 5 and 6. Width and height are not checked here.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim ObjectValid As Boolean = True

        ' With no object the method leaves ApplyButton and Objectvalidated as they were.
        If IsNothing(MyGrafikManometerObjekt) Then Exit Sub
        If (MyGrafikManometerObjekt.XposP < BasicInfo.WorkArea.Left) Or (MyGrafikManometerObjekt.XposP > BasicInfo.WorkArea.Right) Then ObjectValid = False
        If (MyGrafikManometerObjekt.YposP < BasicInfo.WorkArea.Top) Or (MyGrafikManometerObjekt.YposP > BasicInfo.WorkArea.Bottom) Then ObjectValid = False
        If (MyGrafikManometerObjekt.SigTyp < 1) Or (MyGrafikManometerObjekt.SigTyp > 6) Then ObjectValid = False
        If ((MyGrafikManometerObjekt.SigTyp = 1) Or (MyGrafikManometerObjekt.SigTyp = 2) Or MyGrafikManometerObjekt.SigTyp = 3) Then
            If (MyGrafikManometerObjekt.SigNummer < 1) Or (MyGrafikManometerObjekt.SigNummer > 8) Then ObjectValid = False
        End If
        If MyGrafikManometerObjekt.SigTyp = 4 Then
            If (MyGrafikManometerObjekt.SigNummer < 1) Or (MyGrafikManometerObjekt.SigNummer > 20) Then ObjectValid = False
        End If
        If MyGrafikManometerObjekt.SigTyp = 5 Then
            If (MyGrafikManometerObjekt.SigNummer < 1) Or (MyGrafikManometerObjekt.SigNummer > 500) Then ObjectValid = False
        End If
        If MyGrafikManometerObjekt.SigTyp = 6 Then
            If (MyGrafikManometerObjekt.SigNummer < 1) Or (MyGrafikManometerObjekt.SigNummer > 500) Then ObjectValid = False
        End If
        ApplyButton.Enabled = ObjectValid
        Objectvalidated = ObjectValid
    End Sub
    ''' <summary>
    ''' Writing Text fires each box's TextChanged handler, which clears any red error colour; focus
    ''' then returns to TextBox1 so arrow keys keep moving the preview.
    ''' </summary>
    Public Sub PopulatePosTextBoxes()
        XPosTextBox.Text = MyGrafikManometerObjekt.XposP
        YPosTextBox.Text = MyGrafikManometerObjekt.YposP
        BreddTextBox.Text = MyGrafikManometerObjekt.BreddP
        LängdTextBox.Text = MyGrafikManometerObjekt.LängdP
        TextBox1.Select()
    End Sub
    ''' <summary>
    ''' Stores the picture number and the object to edit before any handler can read them.
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikManometerObjekt As ClassGrafikManometer, ByVal ThisObjectTag As Integer)
        InitializeComponent()
        ValdBild = ThisBild
        ' When no object is passed, MyGrafikManometerObjekt and ObjectTag keep whatever they
        ' already held.
        If Not IsNothing(ThisGrafikManometerObjekt) Then
            MyGrafikManometerObjekt = ThisGrafikManometerObjekt
            ObjectTag = ThisObjectTag
        End If
        MyManometerControlCreated = False
    End Sub

    Private Sub BValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub
    ''' <summary>
    ''' Enter only re-validates; the typed value is stored when the box loses focus.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub
    ''' <summary>
    ''' Accepts 1 to 500 as SigNummer; anything else turns the box red and the old number stays.
    ''' ValidationCheck then applies the narrower per-type range, so with SigTyp 1 the entry 9 is
    ''' stored but disables Apply.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim SignalValw As String
        Dim SignalVal As Integer
        SignalValw = LValueTextBox.Text
        If IsNumeric(SignalValw) Then
            ' Numeric text with decimals is rounded, so "3.7" becomes 4.
            SignalVal = CLng(SignalValw)
            If (SignalVal > 0) And (SignalVal <= ClassblockListor.maxA) Then
                LValueTextBox.Text = Str(SignalVal)
                MyGrafikManometerObjekt.SigNummer = SignalVal
            Else
                LValueTextBox.BackColor = Color.Red
            End If
        Else
            LValueTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    ''' <summary>
    ''' Any edit clears the red error marker so the user sees a fresh value being typed.
    ''' </summary>
    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Draws the frame by hand with its top edge 5 px down, leaving the span from x 10 to 50 open
    ''' for the caption; the sizes come from the client rectangle of the box.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        Dim graphics As System.Drawing.Graphics
        Dim editpen As System.Drawing.Pen

        graphics = e.Graphics
        editpen = New System.Drawing.Pen(Color.Black, 1)

        ' ------------------ draw the left side lines --------------

        graphics.DrawLine(editpen, 0, 5, 0, GroupBox1.ClientRectangle.Height - 2)
        graphics.DrawLine(editpen, 0, 5, 10, 5)

        ' ------------------ draw the top side line right of label ----

        graphics.DrawLine(editpen, 50, 5, GroupBox1.ClientRectangle.Width - 2, 5)

        ' ------------------ draw the right side line ----

        graphics.DrawLine(editpen, GroupBox1.ClientRectangle.Width - 2, 5, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2)

        ' ------------------ draw the bottom side line ----

        graphics.DrawLine(editpen, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2, 0, GroupBox1.ClientRectangle.Height - 2)
        editpen.Dispose()
    End Sub
    ''' <summary>
    ''' Handled and SuppressKeyPress keep Enter from reaching the text box; only validation runs.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If
    End Sub
    ''' <summary>
    ''' Accepts 1 to 499 as SigTyp here; ValidationCheck rejects anything above 6, so e.g. 7 is
    ''' stored but leaves Apply disabled until corrected.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim SignalValw As String
        Dim SignalVal As Integer
        SignalValw = AValueTextBox.Text
        If IsNumeric(SignalValw) Then
            SignalVal = CLng(SignalValw)
            If (SignalVal > 0) And (SignalVal < 500) Then
                AValueTextBox.Text = Str(SignalVal)
                MyGrafikManometerObjekt.SigTyp = SignalVal
            Else
                AValueTextBox.BackColor = Color.Red
            End If
        Else
            AValueTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub AValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.TextChanged
        AValueTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Same hand-drawn frame as GroupBox1, with the caption gap running from x 10 to 102.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        Dim graphics As System.Drawing.Graphics
        Dim editpen As System.Drawing.Pen

        graphics = e.Graphics
        editpen = New System.Drawing.Pen(Color.Black, 1)

        ' ------------------ draw the left side lines --------------

        graphics.DrawLine(editpen, 0, 5, 0, GroupBox2.ClientRectangle.Height - 2)
        graphics.DrawLine(editpen, 0, 5, 10, 5)

        ' ------------------ draw the top side line right of label ----

        graphics.DrawLine(editpen, 102, 5, GroupBox2.ClientRectangle.Width - 2, 5)

        ' ------------------ draw the right side line ----

        graphics.DrawLine(editpen, GroupBox2.ClientRectangle.Width - 2, 5, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2)

        ' ------------------ draw the bottom side line ----

        graphics.DrawLine(editpen, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2)
        editpen.Dispose()

    End Sub

    ''' <summary>
    ''' Caption gap from x 5 to 85; a longer caption needs the start of the top line moved right.
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint
        Dim graphics As System.Drawing.Graphics
        Dim editpen As System.Drawing.Pen

        graphics = e.Graphics
        editpen = New System.Drawing.Pen(Color.Black, 1)

        ' ------------------ draw the left side lines --------------

        graphics.DrawLine(editpen, 0, 5, 0, GroupBox3.ClientRectangle.Height - 2)
        graphics.DrawLine(editpen, 0, 5, 5, 5)

        ' ------------------ draw the top side line right of label ----

        graphics.DrawLine(editpen, 85, 5, GroupBox3.ClientRectangle.Width - 2, 5)

        ' ------------------ draw the right side line ----

        graphics.DrawLine(editpen, GroupBox3.ClientRectangle.Width - 2, 5, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2)

        ' ------------------ draw the bottom side line ----

        graphics.DrawLine(editpen, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2, 0, GroupBox3.ClientRectangle.Height - 2)
        editpen.Dispose()

    End Sub

    ''' <summary>
    ''' Caption gap from x 5 to 80.
    ''' </summary>
    Private Sub GroupBox4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox4.Paint
        Dim graphics As System.Drawing.Graphics
        Dim editpen As System.Drawing.Pen

        graphics = e.Graphics
        editpen = New System.Drawing.Pen(Color.Black, 1)

        ' ------------------ draw the left side lines --------------

        graphics.DrawLine(editpen, 0, 5, 0, GroupBox4.ClientRectangle.Height - 2)
        graphics.DrawLine(editpen, 0, 5, 5, 5)

        ' ------------------ draw the top side line right of label ----

        graphics.DrawLine(editpen, 80, 5, GroupBox4.ClientRectangle.Width - 2, 5)

        ' ------------------ draw the right side line ----

        graphics.DrawLine(editpen, GroupBox4.ClientRectangle.Width - 2, 5, GroupBox4.ClientRectangle.Width - 2, GroupBox4.ClientRectangle.Height - 2)

        ' ------------------ draw the bottom side line ----

        graphics.DrawLine(editpen, GroupBox4.ClientRectangle.Width - 2, GroupBox4.ClientRectangle.Height - 2, 0, GroupBox4.ClientRectangle.Height - 2)
        editpen.Dispose()
    End Sub

    ''' <summary>
    ''' Caption gap from x 5 to 50.
    ''' </summary>
    Private Sub GroupBox5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox5.Paint
        Dim graphics As System.Drawing.Graphics
        Dim editpen As System.Drawing.Pen

        graphics = e.Graphics
        editpen = New System.Drawing.Pen(Color.Black, 1)

        ' ------------------ draw the left side lines --------------

        graphics.DrawLine(editpen, 0, 5, 0, GroupBox5.ClientRectangle.Height - 2)
        graphics.DrawLine(editpen, 0, 5, 5, 5)

        ' ------------------ draw the top side line right of label ----

        graphics.DrawLine(editpen, 50, 5, GroupBox5.ClientRectangle.Width - 2, 5)

        ' ------------------ draw the right side line ----

        graphics.DrawLine(editpen, GroupBox5.ClientRectangle.Width - 2, 5, GroupBox5.ClientRectangle.Width - 2, GroupBox5.ClientRectangle.Height - 2)

        ' ------------------ draw the bottom side line ----

        graphics.DrawLine(editpen, GroupBox5.ClientRectangle.Width - 2, GroupBox5.ClientRectangle.Height - 2, 0, GroupBox5.ClientRectangle.Height - 2)
        editpen.Dispose()
    End Sub

    ''' <summary>
    ''' Caption gap from x 5 to 45.
    ''' </summary>
    Private Sub GroupBox6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox6.Paint
        Dim graphics As System.Drawing.Graphics
        Dim editpen As System.Drawing.Pen

        graphics = e.Graphics
        editpen = New System.Drawing.Pen(Color.Black, 1)

        ' ------------------ draw the left side lines --------------

        graphics.DrawLine(editpen, 0, 5, 0, GroupBox6.ClientRectangle.Height - 2)
        graphics.DrawLine(editpen, 0, 5, 5, 5)

        ' ------------------ draw the top side line right of label ----

        graphics.DrawLine(editpen, 45, 5, GroupBox6.ClientRectangle.Width - 2, 5)

        ' ------------------ draw the right side line ----

        graphics.DrawLine(editpen, GroupBox6.ClientRectangle.Width - 2, 5, GroupBox6.ClientRectangle.Width - 2, GroupBox6.ClientRectangle.Height - 2)

        ' ------------------ draw the bottom side line ----

        graphics.DrawLine(editpen, GroupBox6.ClientRectangle.Width - 2, GroupBox6.ClientRectangle.Height - 2, 0, GroupBox6.ClientRectangle.Height - 2)
        editpen.Dispose()
    End Sub
    ''' <summary>
    ''' The dialog opens on the current needle colour; Cancel changes nothing, OK stores the colour,
    ''' shows it on the label and passes it on through ApplyNewManometerConfiguration.
    ''' </summary>
    Private Sub ColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorLabel.Click
        ColorDialog1.Color = MyGrafikManometerObjekt.ManometerNeedleColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            MyGrafikManometerObjekt.ManometerNeedleColor = ColorDialog1.Color
            ColorLabel.BackColor = ColorDialog1.Color
            ApplyNewManometerConfiguration()
        End If
    End Sub
    ''' <summary>
    ''' Moving the form repaints the hand-drawn frames, and TopMost keeps the dialog above the main
    ''' display while the preview is on it.
    ''' </summary>
    Private Sub GrafikManometerFormulär_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GroupBox1.Refresh()
        GroupBox2.Refresh()
        GroupBox3.Refresh()
        GroupBox4.Refresh()
        GroupBox5.Refresh()
        GroupBox6.Refresh()
        Me.TopMost = True

    End Sub
    ''' <summary>
    ''' Enter stores X through ApplyXPos, then moves the preview only if the whole object validated,
    ''' so a bad signal number also blocks the move.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyXPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikManometerObjekt.ManometerPanel.Left = MyGrafikManometerObjekt.XposP
            End If
        End If
    End Sub
    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub
    ''' <summary>
    ''' Stores X only if it lies within WorkArea Left..Right inclusive; e.g. with Left 0 and Right
    ''' 1920, "150" is stored and "2000" turns red with XposP unchanged.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim SignalValw As String
        Dim SignalVal As Integer
        SignalValw = XPosTextBox.Text
        If IsNumeric(SignalValw) Then
            SignalVal = CInt(SignalValw)
            If (SignalVal >= BasicInfo.WorkArea.Left) And (SignalVal <= BasicInfo.WorkArea.Right) Then
                XPosTextBox.Text = Str(SignalVal)
                MyGrafikManometerObjekt.XposP = SignalVal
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
    ''' Toggled on every BlinkTimer tick to choose the phase of the flash.
    ''' </summary>
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' The ValidationCheck result is not tested here; the click only happens while the button is
    ''' enabled.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ValidationCheck()
        ' The panel must be built before it can be added to HuvudFormulär below.
        MyGrafikManometerObjekt.InitiateManometerControl()
        HuvudFormulär.Controls.Add(MyGrafikManometerObjekt.ManometerPanel)
        MyGrafikManometerObjekt.ManometerPanel.BringToFront()
        ' Blinking runs until OKButton_Click turns the timer off.
        BlinkTimer.Enabled = True
        OKButton.Enabled = True
        InfoPlaceLabel.Visible = True
        InfoPlaceLabel.BringToFront()
        ' Focus goes to TextBox1 so the arrow keys move the preview straight away.
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Each tick swaps the panel's ForeColor between Transparent and the needle colour, so the
    ''' preview flashes at the timer's interval.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        If IsNothing(MyGrafikManometerObjekt.ManometerPanel) Then Exit Sub
        BlinkStatus = Not BlinkStatus
        If BlinkStatus Then
            MyGrafikManometerObjekt.ManometerPanel.ForeColor = Color.Transparent
        Else
            MyGrafikManometerObjekt.ManometerPanel.ForeColor = MyGrafikManometerObjekt.ManometerNeedleColor
        End If
    End Sub
    ''' <summary>
    ''' Arrow keys move the gauge one pixel per press; Up lowers Y because screen Y grows downward.
    ''' No WorkArea bounds or ValidationCheck apply here, and other keys only refresh the text
    ''' boxes.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim BildDrag As Boolean = False
        Select Case e.KeyCode
            Case Keys.Right
                MyGrafikManometerObjekt.XposP = MyGrafikManometerObjekt.XposP + 1
                MyGrafikManometerObjekt.PlaceManometerlabel(MyGrafikManometerObjekt.XposP, MyGrafikManometerObjekt.YposP)
                e.Handled = True
            Case Keys.Left
                MyGrafikManometerObjekt.XposP = MyGrafikManometerObjekt.XposP - 1
                MyGrafikManometerObjekt.PlaceManometerlabel(MyGrafikManometerObjekt.XposP, MyGrafikManometerObjekt.YposP)
                e.Handled = True
            Case Keys.Up
                MyGrafikManometerObjekt.YposP = MyGrafikManometerObjekt.YposP - 1
                MyGrafikManometerObjekt.PlaceManometerlabel(MyGrafikManometerObjekt.XposP, MyGrafikManometerObjekt.YposP)
                e.Handled = True
            Case Keys.Down
                MyGrafikManometerObjekt.YposP = MyGrafikManometerObjekt.YposP + 1
                MyGrafikManometerObjekt.PlaceManometerlabel(MyGrafikManometerObjekt.XposP, MyGrafikManometerObjekt.YposP)
                e.Handled = True
        End Select
        ' Runs for every key so the position boxes always mirror the moved gauge.
        PopulatePosTextBoxes()
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Same flow as the X box: store via ApplyYPos, then move the preview only if the object
    ''' validated.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyYPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikManometerObjekt.ManometerPanel.Top = MyGrafikManometerObjekt.YposP
            End If
        End If
    End Sub
    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        ApplyYPos()
    End Sub
    ''' <summary>
    ''' Stores Y only if it lies within WorkArea Top..Bottom inclusive; otherwise the box turns red
    ''' and YposP is unchanged.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim SignalValw As String
        Dim SignalVal As Integer
        SignalValw = YPosTextBox.Text
        If IsNumeric(SignalValw) Then
            SignalVal = CInt(SignalValw)
            If (SignalVal >= BasicInfo.WorkArea.Top) And (SignalVal <= BasicInfo.WorkArea.Bottom) Then
                YPosTextBox.Text = Str(SignalVal)
                MyGrafikManometerObjekt.YposP = SignalVal
            Else
                YPosTextBox.BackColor = Color.Red
            End If
        Else
            YPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub YPosTextBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.SizeChanged
    End Sub
    Private Sub YPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.TextChanged
        YPosTextBox.BackColor = Color.White
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        BlinkTimer.Enabled = False
        ' A non-negative ObjectTag names an existing entry for the current picture, which is
        ' removed before the edited object is added, so the list holds it once.
        If ObjectTag >= 0 Then
            Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
        End If
        Grafik.AddManometerObjectToList(MyGrafikManometerObjekt, BasicInfo.VBild)
        HuvudFormulär.Controls.Remove(MyGrafikManometerObjekt.ManometerPanel)
        ' The object was just appended, so it sits last at Count-1; the preview panel has been
        ' removed and a panel built from that list entry replaces it.
        Dim n As Integer = Grafik.Grafiklista(BasicInfo.VBild).Count
        Grafik.CreateAndPlaceManometerPanel(Grafik.Grafiklista(BasicInfo.VBild).Item(n - 1))
        ' Dispose closes the form.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Enter stores the width, then resizes the preview only if the object validated.
    ''' </summary>
    Private Sub BreddTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyBredd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikManometerObjekt.ManometerPanel.Width = MyGrafikManometerObjekt.BreddP
            End If
        End If
    End Sub
    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        ApplyBredd()
    End Sub
    ''' <summary>
    ''' Width accepts 0 or more, unlike height, which must be above 0.
    ''' </summary>
    Private Sub ApplyBredd()
        Dim SignalValw As String
        Dim SignalVal As Integer
        SignalValw = BreddTextBox.Text
        If IsNumeric(SignalValw) Then
            SignalVal = CInt(SignalValw)
            If (SignalVal >= 0) Then
                BreddTextBox.Text = Str(SignalVal)
                MyGrafikManometerObjekt.BreddP = SignalVal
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
    ''' <summary>
    ''' Enter stores the height, then resizes the preview only if the object validated.
    ''' </summary>
    Private Sub LängdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyLängd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikManometerObjekt.ManometerPanel.Height = MyGrafikManometerObjekt.LängdP
            End If
        End If
    End Sub
    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        ApplyLängd()
    End Sub
    ''' <summary>
    ''' Height must be at least 1; 0 or negative turns the box red and LängdP keeps its old value.
    ''' </summary>
    Private Sub ApplyLängd()
        Dim SignalValw As String
        Dim SignalVal As Integer
        SignalValw = LängdTextBox.Text
        If IsNumeric(SignalValw) Then
            SignalVal = CInt(SignalValw)
            If (SignalVal > 0) Then
                LängdTextBox.Text = Str(SignalVal)
                MyGrafikManometerObjekt.LängdP = SignalVal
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

    ''' <summary>
    ''' Grows the height by one only while it is positive, resizes the preview via
    ''' SizeManometerlabel and refreshes the boxes.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        If MyGrafikManometerObjekt.LängdP > 0 Then
            MyGrafikManometerObjekt.LängdP = MyGrafikManometerObjekt.LängdP + 1
            MyGrafikManometerObjekt.SizeManometerlabel(MyGrafikManometerObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        ' Stops at 1, the lowest value the height box accepts, so UpButton can always grow it.
        If MyGrafikManometerObjekt.LängdP > 1 Then
            MyGrafikManometerObjekt.LängdP = MyGrafikManometerObjekt.LängdP - 1
            MyGrafikManometerObjekt.SizeManometerlabel(MyGrafikManometerObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Only the object's Border flag changes; nothing is redrawn here.
    ''' </summary>
    Private Sub RamCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RamCheckBox.CheckedChanged
        MyGrafikManometerObjekt.Border = RamCheckBox.Checked
    End Sub

    ''' <summary>
    ''' The diagonal (0,0)-(1,1) gives the chart a unit coordinate system, and a BurlyWood
    ''' background covering it is added to chartVu.
    ''' </summary>
    Public Sub InitializeGraphTitles()
        chartVu = userchartcontrol11
        pTransform1 = New CartesianCoordinates
        pTransform1.SetGraphBorderDiagonal(0, 0, 1, 1)
        ' create objects to be put in the chartt
        graphbackground = New Background(pTransform1, 0, Color.BurlyWood)
        ' add objects to the chartt
        chartVu.AddChartObject(graphbackground)
    End Sub
    ''' <summary>
    ''' The label shows the font's description in that same font and the scale colour, acting as a
    ''' preview.
    ''' </summary>
    Public Sub PopulateSkalFontLabel()
        Me.SkalFontLabel.Font = MyGrafikManometerObjekt.SkalFont
        SkalFontLabel.Text = BasicMethod.CreateFontInfo(MyGrafikManometerObjekt.SkalFont)
        Me.SkalFontLabel.ForeColor = MyGrafikManometerObjekt.ManometerScaleColor
    End Sub
    ''' <summary>
    ''' Same preview for the unit text: its font, its description and the unit colour.
    ''' </summary>
    Public Sub PopulateFontUnitLabel()
        Me.FontUnitLabel.Font = MyGrafikManometerObjekt.UnitFont
        FontUnitLabel.Text = BasicMethod.CreateFontInfo(MyGrafikManometerObjekt.UnitFont)
        Me.FontUnitLabel.ForeColor = MyGrafikManometerObjekt.UnitColor
    End Sub
    ''' <summary>
    ''' Creates the process variable the chart displays, named by the unit text and limited to
    ''' -100..160, then sets up the chart.
    ''' </summary>
    Public Sub InitializeGraph()
        Dim Text1 As String
        defaultAttribute = New ChartAttribute(System.Drawing.Color.SpringGreen, 1.0, Drawing2D.DashStyle.Solid, System.Drawing.Color.Black)
        outsideTemperatureValue = 32
        Text1 = MyGrafikManometerObjekt.CreateUnitText
        ManometerVärde = New RTProcessVar(Text1, defaultAttribute)

        ManometerVärde.MinimumValue = -100
        ManometerVärde.MaximumValue = 160
        ManometerVärde.DatasetEnableUpdate = True  'Allow graph updating of the dataset
        InitializeGraphTitles()
        InitializeOutsideTemperature()
        ' Timer1 runs only at run time, not while the control is hosted in the designer.
        If Not (userchartcontrol11.IsDesignMode) Then
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' SetToolTip replaces earlier text for the same control, so Label8 and Label5 keep the texts
    ''' from their later calls.
    ''' </summary>
    Public Sub SetToolTips()
        ToolTip1.SetToolTip(Label3, "Innerfärg för nålen")
        ToolTip1.SetToolTip(Label8, "Längd för nålen. Område 0 - 1")
        ToolTip1.SetToolTip(Label19, "Bredd på nålen vid centrum. Pixels")
        ToolTip1.SetToolTip(Label20, "Längd för bakre delen av nålen. Område 0 - 1")
        ToolTip1.SetToolTip(Label21, "Tjocklek på nålens kanter. Pixels")
        ToolTip1.SetToolTip(Label22, "Färg för Nålens kanter")
        ToolTip1.SetToolTip(Label10, "Vinkel där skalan börjar ritas. Grader")
        ToolTip1.SetToolTip(Label11, "Vinkelområde för skalan. Som nålen kan röra sig över. Grader")
        ToolTip1.SetToolTip(Label5, "Radie för skalan. Område 0 - 1")
        ToolTip1.SetToolTip(Label23, "Tjocklek för skalans linjer. Pixels")
        ToolTip1.SetToolTip(Label12, "Minvärde för skalan")
        ToolTip1.SetToolTip(Label13, "Maxvärde för skalan")
        ToolTip1.SetToolTip(Label16, "Förskjutning av manomterns position i X-led. Område 0 - 1")
        ToolTip1.SetToolTip(Label17, "Förskjutning av manomterns position i Y-led. Område 0 - 1")
        ToolTip1.SetToolTip(Label7, "Bestämmer hur tätt det skall ritas skalstreck")
        ToolTip1.SetToolTip(Label8, "Bestämmer hur tätt det skall ritas siffervärden på skalan. 1=siffervärde vid varje skalstreck")
        ToolTip1.SetToolTip(Label24, "Bakgrundsfärg för manometern")
        ToolTip1.SetToolTip(BGInvisbleCheckBox, "Genomskinlig bakgrundsfärg för manometern")
        ToolTip1.SetToolTip(Label26, "Förskutning i Y-Led för texterna. Pixels")
        ToolTip1.SetToolTip(Unit1TextBox, "Text som visas i mitten av manometern. T.ex mätområdet")
        ToolTip1.SetToolTip(Unit2TextBox, "Text som visas i mitten av manometern. T.ex mätområdet")
        ToolTip1.SetToolTip(Unit3TextBox, "Text som visas i mitten av manometern. T.ex mätområdet")
        ToolTip1.SetToolTip(Label2, "X-Pos för rektangeln som innehåller manometern Pixels.")
        ToolTip1.SetToolTip(Label4, "Y-Pos för rektangeln som innehåller manometern Pixels.")
        ToolTip1.SetToolTip(Label6, "Bredd för rektangeln som innehåller manometern. Pixels.")
        ToolTip1.SetToolTip(Label5, "Höjd för rektangeln som innehåller manometern. Pixels.")
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eget val av uppdateringstid. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub


End Class
