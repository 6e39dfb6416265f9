Imports Microsoft.VisualBasic.PowerPacks


''' <summary>
''' Dialog that edits one line graphic on a picture page. Every control writes straight into
''' MyGrafiklinjeObjekt, and ValidationCheck decides whether Apply is enabled. Apply puts a blinking
''' preview label on HuvudFormulär and enables OK. OK stores the object in Grafik's list; Avbryt
''' redraws the page from that list. Both end by disposing the form.
''' </summary>
Public Class GrafikLinjeFormulär

    ''' <summary>
    ''' These buttons are built at run time. Each array is ReDim'ed to one more than its button
    ''' count and slot 0 stays Nothing, so a button's index equals the value it writes: signal type
    ''' 1 to 5, controller number 1 to 8 or direction 1 to 4.
    ''' </summary>
    Dim ValueRadioButton() As RadioButton
    Dim RegRadioButton() As RadioButton
    Dim RiktningRadioButton() As RadioButton


    ''' <summary>
    ''' Picture number passed to New. Here it is only used in the window title; the list operations
    ''' use BasicInfo.VBild instead.
    ''' </summary>
    Dim ValdBild As Integer

    ''' <summary>
    ''' The line being edited. It is either the object handed to New or, when that was Nothing, a
    ''' ClassGrafikLinje(0) created in Load. All handlers read and write its fields directly.
    ''' </summary>
    Dim MyGrafiklinjeObjekt As ClassGrafikLinje
    ''' <summary>
    ''' Result of the latest ValidationCheck. Apply and the Enter handlers of the position and size
    ''' boxes act only when it is True.
    ''' </summary>
    Dim Objectvalidated As Boolean = False

    ''' <summary>
    ''' Flipped on every BlinkTimer tick to alternate the preview label between transparent and the
    ''' line colour.
    ''' </summary>
    Dim BlinkStatus As Boolean = False
    ''' <summary>
    ''' List index of the object being edited. The default -1 is also kept when New receives
    ''' Nothing, and it makes OK add a new entry without deleting any old one.
    ''' </summary>
    Dim ObjectTag As Integer = -1

    ''' <summary>
    ''' Index 0 is empty, so RiktText(1) to RiktText(4) line up with the direction buttons and the
    ''' Riktning values they write.
    ''' </summary>
    Dim RiktText = {"", "Upp", "Höger", "Ner", "Vänster"}


    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        ' Cancel removes the preview label, then clears and rebuilds every graphic object of the
        ' current picture from the stored list, so the screen again shows only what that list
        ' holds.
        HuvudFormulär.Controls.Remove(MyGrafiklinjeObjekt.linjeLabel)
        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs after both OK and Avbryt, since each ends with Dispose. It clears the open-editor flag
    ''' and saves the window position that Load restores the next time.
    ''' </summary>
    Private Sub GrafikLinjeFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location
    End Sub

    Private Sub GrafikLinjeFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub GrafiklinjeFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Reopens at the position saved by the Disposed handler of the previous editor.
        Me.Location = Grafik.EditFormPos


        ' Multi-line instructions replace the designer text. The label stays hidden until Apply
        ' shows it.
        InfoPlaceLabel.Text = "Dra linjen till önskad position." & vbLf & vbCr & "Dra i nedre högra hörnet för att justera storlek" & vbLf & vbCr & "Finjustera med piltangenterna." & vbLf & vbCr & "Klicka på OK"
        ' A new line arrives without an object, so one is created here before anything below reads
        ' its fields.
        If IsNothing(MyGrafiklinjeObjekt) Then
            MyGrafiklinjeObjekt = New ClassGrafikLinje(0)
        End If

        ' The radio buttons must exist before PopulateForm, which selects them by index.
        CreateMValueSelectRadioButtons()
        CreateRegValueSelectRadioButtons()
        CreateRiktningSelectRadioButtons()
        ' Str puts a leading space before non-negative numbers, so picture 3 gives "linje på Bild
        ' 3 " followed by the page heading from BildEgenskaper.
        Me.Text = "linje på Bild " & Str(ValdBild) & " " & BildEgenskaper(ValdBild).ÖverskriftText
        PopulateForm()

        ApplyButton.Enabled = False ' Blir enabled vid korrekt inmatning av koordinater
        ' OK stays disabled until Apply has put a preview label on the main form, because OK
        ' removes that label and builds the permanent one.
        OKButton.Enabled = False
        ' Blinking starts only when Apply adds the preview label.
        BlinkTimer.Enabled = False

        InfoPlaceLabel.Visible = False

        ' Made borderless and given the form's colour, TextBox1 becomes invisible. It serves as
        ' the focus target whose KeyDown moves the line with the arrow keys.
        TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        TextBox1.BackColor = Me.BackColor

        ColorLabel.Text = ""
        ' Run after PopulateForm so that an existing object that passes the checks enables Apply
        ' at once, while one that fails leaves Apply disabled.
        ValidationCheck()

        ' GrafikListaFormulär is disposed before this form pulls itself to the top and marks
        ' itself open through Grafik.EditFormOpen.
        GrafikListaFormulär.Dispose()
        Me.TopMost = True
        Me.Activate()
        Grafik.EditFormOpen = True
        ' Setting the text raises TextChanged, which writes the same comment back into the object.
        CommentTextBox.Text = MyGrafiklinjeObjekt.Comment

        SetToolTips()
    End Sub

    Private Sub CreateMValueSelectRadioButtons()
        ' ReDim(5) gives slots 0 to 5. Only slots 1 to 5 are filled, matching SigTyp values.
        ReDim ValueRadioButton(5)

        Dim i As Integer

        For i = 1 To 5
            ValueRadioButton(i) = New RadioButton()
            ' Str(i) stores text such as " 3" with a leading space. The click handler converts the
            ' Tag back to Integer, and that conversion accepts the space.
            ValueRadioButton(i).Tag = Str(i)

            ValueRadioButton(i).AutoSize = True

            ' One shared handler serves all five buttons and tells them apart by their Tag.
            AddHandler ValueRadioButton(i).Click, AddressOf HandleDynamicRadioButtonClicked


            ' Add the radio button to the form.
            GroupBox1.Controls.Add(ValueRadioButton(i))
        Next i

        ' Set text for radio buttons.
        ValueRadioButton(1).Text = "Börvärde"
        ' Types 1 to 3 are controller signals and take their number from the GroupBox2 buttons.
        ' Types 4 and 5 take a number typed into LValueTextBox or AValueTextBox.
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(5).Text = "A()"

        ' Layout needs all five buttons to exist, because the two value boxes are placed to the
        ' right of buttons 4 and 5.
        PlaceSigTypRadioButtons()
        SetValueTextBoxes(MyGrafiklinjeObjekt.SigTyp, MyGrafiklinjeObjekt.SigNummer)
    End Sub

    ''' <summary>
    ''' Changing the type keeps the current SigNummer. Switching from controller 3 to Last()
    ''' therefore shows 3 in the load box, and ValidationCheck then decides whether 3 is in range
    ''' for the new type.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Cast the sender object back to the correct type.
        Dim clickedButton As RadioButton = CType(sender, RadioButton)

        ' Get the clicked button's tag and do whatever is needed with it at this point.
        Dim buttonSigTyp As Integer = clickedButton.Tag

        MyGrafiklinjeObjekt.SigTyp = buttonSigTyp
        SetValueTextBoxes(MyGrafiklinjeObjekt.SigTyp, MyGrafiklinjeObjekt.SigNummer)
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Enables or disables the width and length boxes together with their four arrow buttons as one
    ''' group.
    ''' </summary>
    Private Sub ActivatePositionControls(ByVal Status As Boolean)
        BreddTextBox.Enabled = Status
        LängdTextBox.Enabled = Status
        RightButton.Enabled = Status
        LeftButton.Enabled = Status

        UpButton.Enabled = Status
        DownButton.Enabled = Status
    End Sub

    ''' <summary>
    ''' Stacks the five type buttons at equal steps inside GroupBox1. Example: with a client height
    ''' of 156 and a 13-pixel font, VerticalOffset is 6.5 and DialogBottom is 0.95*156-6.5 = 141.7.
    ''' VerticalSpace is then 141.7/6 ≈ 23.6, so button i gets Top 23.6*i-11.8: about 11.8 for the
    ''' first button and 106.3 for the fifth, each about 15 high.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()
        Dim VerticalOffset As Single
        Dim DialogLeft As Single
        Dim DialogTop As Single
        Dim DialogBottom As Single
        Dim DialogWidth As Single

        Dim VerticalSpace As Single
        Dim RBHeight As Single
        Dim i As Integer

        VerticalOffset = GroupBox1.Font.Height / 2

        DialogLeft = GroupBox1.Left
        DialogTop = GroupBox1.Top
        DialogBottom = (0.95 * GroupBox1.ClientRectangle.Height - VerticalOffset)
        DialogWidth = GroupBox1.ClientRectangle.Width

        'Calculate vertical space between and heights of radiobuttons
        VerticalSpace = (DialogBottom) / 6
        ' Dividing by six for five buttons leaves one empty step below the last row.
        RBHeight = VerticalSpace * 0.65

        For i = 1 To 5
            ValueRadioButton(i).Height = RBHeight
            ' Place the button in the center.
            ValueRadioButton(i).Left = DialogWidth * 0.15
            ' Buttons 4 and 5 get 40% of the width instead of 80%. That leaves room for the value
            ' box placed 7 pixels after their right edge.
            If i = 4 Or i = 5 Or i = 6 Then
                ValueRadioButton(i).Width = DialogWidth * 0.4
            Else
                ValueRadioButton(i).Width = DialogWidth * 0.8
            End If
            ' The Single results are converted to Integer when assigned to the control properties,
            ' so fractional positions are rounded.
            ValueRadioButton(i).Top = ((VerticalSpace * i) - (VerticalSpace / 2))
        Next i
        ' The load box and the A box each share the row of their radio button; SetValueTextBoxes
        ' shows at most one of them.
        LValueTextBox.Width = DialogWidth * 0.3
        LValueTextBox.Height = RBHeight
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7

        AValueTextBox.Width = DialogWidth * 0.3
        AValueTextBox.Height = RBHeight
        AValueTextBox.Top = ValueRadioButton(5).Top
        AValueTextBox.Left = ValueRadioButton(5).Right + 7
    End Sub

    Sub PopulateForm()
        ' SigTyp 0 means no type has been chosen, and slot 0 holds no button, hence the guard.
        If MyGrafiklinjeObjekt.SigTyp > 0 Then ValueRadioButton(MyGrafiklinjeObjekt.SigTyp).Select()
        SetValueTextBoxes(MyGrafiklinjeObjekt.SigTyp, MyGrafiklinjeObjekt.SigNummer)
        ' A controller number applies only to types 1 to 3. For types 4 and 5, SigNummer is an
        ' index shown in a text box instead.
        If MyGrafiklinjeObjekt.SigTyp = 1 Or MyGrafiklinjeObjekt.SigTyp = 2 Or MyGrafiklinjeObjekt.SigTyp = 3 Then
            If MyGrafiklinjeObjekt.SigNummer > 0 Then RegRadioButton(MyGrafiklinjeObjekt.SigNummer).Select()
        End If
        ' Riktning indexes the direction buttons directly, as a value from 1 to 4.
        RiktningRadioButton(MyGrafiklinjeObjekt.Riktning).Select()
        ColorLabel.BackColor = MyGrafiklinjeObjekt.linjeColor
        LarmColorLabel.BackColor = MyGrafiklinjeObjekt.AlternativlinjeColor
        PopulatePosTextBoxes()

        ' If this assignment changes the check box, CheckedChanged calls PopulateForm once more.
        ' That second pass assigns the same value, raises no further event and so ends the chain.
        OwnTimerUsedCheckBox.Checked = MyGrafiklinjeObjekt.OwnTimerUsed
        ' Shown rounded to two decimals, so 2.3456 appears as "2.35".
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafiklinjeObjekt.UpdateRate, 2))
        If MyGrafiklinjeObjekt.OwnTimerUsed Then
            Me.OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            Me.OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Hides both value boxes, then shows only the one matching the type, filled with SigNummer:
    ''' type 4 uses the load box, type 5 the A box, and every other type shows neither.
    ''' </summary>
    Private Sub SetValueTextBoxes(ByVal SigTyp As Integer, ByVal SigNummer As Integer)
        LValueTextBox.Visible = False
        AValueTextBox.Visible = False
        Select Case SigTyp
            Case 4 ' Konstant Last
                LValueTextBox.Visible = True
                LValueTextBox.Text = Str(SigNummer)
            Case 5
                AValueTextBox.Visible = True
                AValueTextBox.Text = Str(SigNummer)
        End Select

        ' The controller list is shown only for types 1 to 3; SigTyp 4, for example, hides it.
        If SigTyp > 0 And SigTyp < 4 Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds eight controller buttons in GroupBox2, each labelled with its number, two spaces and
    ''' Reg.Regulator(i).KretsNamn. Slot 0 is unused, so the index is the SigNummer written on
    ''' click.
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()
        ReDim RegRadioButton(8)

        Dim i As Integer

        For i = 1 To 8
            RegRadioButton(i) = New RadioButton()
            RegRadioButton(i).Tag = Str(i)

            RegRadioButton(i).Text = Str(i) & "  " & Reg.Regulator(i).KretsNamn
            AddHandler RegRadioButton(i).Click, AddressOf HandleDynamicRegRadioButtonClicked

            ' Add the radio button to the form.
            GroupBox2.Controls.Add(RegRadioButton(i))
        Next i
        ' Placement runs after all eight buttons are added, because it sets each button's size and
        ' position by index.
        PlaceRegRadioButtons()
    End Sub

    ''' <summary>
    ''' Builds four direction buttons captioned from RiktText. AutoSize lets each caption decide its
    ''' button's width.
    ''' </summary>
    Private Sub CreateRiktningSelectRadioButtons()
        ReDim RiktningRadioButton(4)

        Dim i As Integer

        For i = 1 To 4
            RiktningRadioButton(i) = New RadioButton()
            RiktningRadioButton(i).AutoSize = True
            RiktningRadioButton(i).Tag = Str(i)
            RiktningRadioButton(i).Text = RiktText(i)

            AddHandler RiktningRadioButton(i).Click, AddressOf HandleDynamicRiktningRadioButtonClicked

            ' Add the radio button to the form.
            GroupBox3.Controls.Add(RiktningRadioButton(i))
        Next i
        PlaceRiktningRadioButtons()
    End Sub

    ''' <summary>
    ''' Writes only the controller number; the signal type stays as chosen in GroupBox1.
    ''' </summary>
    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Cast the sender object back to the correct type.
        Dim clickedButton As RadioButton = CType(sender, RadioButton)

        ' Get the clicked button's tag and do whatever is needed with it at this point.
        Dim buttonSigNummer As Integer = clickedButton.Tag

        MyGrafiklinjeObjekt.SigNummer = buttonSigNummer
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' The direction number comes from the Tag, converted the same way as for the other button
    ''' groups.
    ''' </summary>
    Private Sub HandleDynamicRiktningRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Cast the sender object back to the correct type.
        Dim clickedButton As RadioButton = CType(sender, RadioButton)

        ' Get the clicked button's tag and do whatever is needed with it at this point.
        Dim buttonRiktning As Integer = clickedButton.Tag

        MyGrafiklinjeObjekt.Riktning = buttonRiktning
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Uses the same equal-step scheme for eight rows, indented by 15% of half the client width.
    ''' Example: a client height of 200 and a 13-pixel font give (190-6.5)/8 ≈ 22.9 per row. Tops
    ''' then run from about 11.5 to 172, and Left is 134/2*0.15 ≈ 10.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()
        Dim VerticalOffset As Single
        Dim DialogTop As Single
        Dim DialogBottom As Single
        Dim DialogWidth As Single
        Dim VerticalSpace As Single
        Dim RBHeight As Single
        Dim i As Integer
        VerticalOffset = GroupBox2.Font.Height / 2
        DialogTop = 0
        DialogBottom = (0.95 * GroupBox2.ClientRectangle.Height - VerticalOffset)
        DialogWidth = GroupBox2.ClientRectangle.Width
        VerticalSpace = DialogBottom / 8
        RBHeight = VerticalSpace * 0.65
        For i = 1 To 8
            RegRadioButton(i).Height = RBHeight
            RegRadioButton(i).Left = (DialogWidth / 2) * 0.15
            RegRadioButton(i).Top = ((VerticalSpace * i) - (VerticalSpace / 2))
        Next i

    End Sub

    ''' <summary>
    ''' Spreads four rows over GroupBox3. With a client height of 156 and a 13-pixel font, each step
    ''' is 141.7/4 ≈ 35.4, putting the tops near 17.7, 53.1, 88.6 and 124.
    ''' </summary>
    Private Sub PlaceRiktningRadioButtons()
        Dim VerticalOffset As Single
        Dim DialogTop As Single
        Dim DialogBottom As Single
        Dim DialogWidth As Single
        Dim VerticalSpace As Single
        Dim RBHeight As Single
        Dim i As Integer
        VerticalOffset = GroupBox3.Font.Height / 2
        DialogTop = 0
        DialogBottom = (0.95 * GroupBox3.ClientRectangle.Height - VerticalOffset)
        DialogWidth = GroupBox3.ClientRectangle.Width
        VerticalSpace = (DialogBottom) / 4
        RBHeight = VerticalSpace * 0.65
        For i = 1 To 4
            RiktningRadioButton(i).Height = RBHeight
            RiktningRadioButton(i).Left = (DialogWidth / 2) * 0.15
            RiktningRadioButton(i).Top = ((VerticalSpace * i) - (VerticalSpace / 2))
        Next i
    End Sub

    ''' <summary>
    ''' Works from the object's fields rather than the text boxes, so a rejected red entry leaves
    ''' the last accepted value in force. Rules: X and Y must lie inside BasicInfo.WorkArea, bounds
    ''' included, and SigTyp must be 1 to 6. SigNummer must be 1 to 8 for types 1 to 3, 1 to 20 for
    ''' type 4, and 1 to 500 for types 5 and 6. Type 4 with SigNummer 25, for example, fails and
    ''' disables Apply.
    ''' </summary>
    Private Sub ValidationCheck()
        ' Kollar att alla värden finns och att de är  korrekta
        Dim Validated As Boolean = True
        ' Without an object, it returns before touching Apply or Objectvalidated.
        If IsNothing(MyGrafiklinjeObjekt) Then Exit Sub

        If MyGrafiklinjeObjekt.XPosP < BasicInfo.WorkArea.Left Or MyGrafiklinjeObjekt.XPosP > BasicInfo.WorkArea.Right Then
            Validated = False
        End If

        If MyGrafiklinjeObjekt.YPosP < BasicInfo.WorkArea.Top Or MyGrafiklinjeObjekt.YPosP > BasicInfo.WorkArea.Bottom Then
            Validated = False
        End If


        If MyGrafiklinjeObjekt.SigTyp < 1 Or MyGrafiklinjeObjekt.SigTyp > 6 Then Validated = False
        If MyGrafiklinjeObjekt.SigTyp = 1 Or MyGrafiklinjeObjekt.SigTyp = 2 Or MyGrafiklinjeObjekt.SigTyp = 3 Then
            If MyGrafiklinjeObjekt.SigNummer < 1 Or MyGrafiklinjeObjekt.SigNummer > 8 Then Validated = False
        End If

        If MyGrafiklinjeObjekt.SigTyp = 4 Then
            If MyGrafiklinjeObjekt.SigNummer < 1 Or MyGrafiklinjeObjekt.SigNummer > 20 Then Validated = False
        End If

        If MyGrafiklinjeObjekt.SigTyp = 5 Then
            If MyGrafiklinjeObjekt.SigNummer < 1 Or MyGrafiklinjeObjekt.SigNummer > 500 Then Validated = False
        End If

        If MyGrafiklinjeObjekt.SigTyp = 6 Then
            If MyGrafiklinjeObjekt.SigNummer < 1 Or MyGrafiklinjeObjekt.SigNummer > 500 Then Validated = False
        End If

        ' Only Apply follows the result here. OK is enabled by Apply and is not switched off again
        ' here.
        ApplyButton.Enabled = Validated
        Objectvalidated = Validated
    End Sub

    ''' <summary>
    ''' Copies position, width, length, B index and thickness from the object into the boxes. Each
    ''' assignment raises TextChanged, which clears any red error colour.
    ''' </summary>
    Sub PopulatePosTextBoxes()
        XPosTextBox.Text = MyGrafiklinjeObjekt.XPosP
        YPosTextBox.Text = MyGrafiklinjeObjekt.YPosP
        BreddTextBox.Text = MyGrafiklinjeObjekt.BreddP
        LängdTextBox.Text = MyGrafiklinjeObjekt.LängdP
        BTextBox.Text = MyGrafiklinjeObjekt.BIndex
        TjockTextBox.Text = MyGrafiklinjeObjekt.Tjocklek
        ' Focus goes back to the hidden TextBox1 so the arrow keys keep moving the line.
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Stores the picture, the object and its list tag. When the object is Nothing, the tag stays
    ''' -1 and Load creates the object.
    ''' </summary>
    Sub New(ByVal ThisBild As Integer, ByRef ThisGrafiklinjeObjekt As ClassGrafikLinje, ByVal ThisObjectTag As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        ValdBild = ThisBild
        If Not IsNothing(ThisGrafiklinjeObjekt) Then
            MyGrafiklinjeObjekt = ThisGrafiklinjeObjekt
            ObjectTag = ThisObjectTag
        End If
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub BValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then

            ValidationCheck()

        End If
    End Sub

    ''' <summary>
    ''' Enter only revalidates here; the typed number is taken over in LostFocus.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then

            ValidationCheck()

        End If
    End Sub

    ''' <summary>
    ''' Accepts whole numbers 1 to 10 as the load index; CLng rounds input such as "4.6" to 5 first.
    ''' Anything else turns the box red and leaves SigNummer unchanged.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim InputText As String
        Dim i As Integer

        InputText = LValueTextBox.Text
        If IsNumeric(InputText) Then
            i = CLng(InputText)
            If i > 0 And i < 11 Then
                LValueTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.SigNummer = i
            Else
                LValueTextBox.BackColor = Color.Red
            End If
        Else
            LValueTextBox.BackColor = Color.Red
        End If


        ' Validation runs even after a rejection, so Apply reflects the unchanged object.
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Any edit clears the red error mark. The other input boxes follow the same pattern.
    ''' </summary>
    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Draws a black frame 5 pixels below the top, leaving a gap from x=10 to x=50 for the caption,
    ''' sized from the client rectangle. LocationChanged calls Refresh, which invalidates the whole
    ''' box, so the clip then covers the full area.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        Dim gr As Graphics = e.Graphics
        Dim BlackPen As New Pen(System.Drawing.Color.Black, 1.0F)
        Const DownOffset As Integer = 5

        ' Draw line to screen.
        gr.DrawLine(BlackPen, 0, DownOffset, 0, GroupBox1.ClientRectangle.Height - 2)
        gr.DrawLine(BlackPen, 0, DownOffset, 10, DownOffset)
        gr.DrawLine(BlackPen, 50, DownOffset, GroupBox1.ClientRectangle.Width - 2, DownOffset)
        gr.DrawLine(BlackPen, GroupBox1.ClientRectangle.Width - 2, DownOffset, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2)
        gr.DrawLine(BlackPen, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2, 0, GroupBox1.ClientRectangle.Height - 2)
        BlackPen.Dispose()


    End Sub

    ''' <summary>
    ''' Marking Enter as handled and suppressed stops the key from reaching the text box. The value
    ''' itself is taken over in LostFocus.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()

        End If
    End Sub

    ''' <summary>
    ''' Accepts whole numbers 1 to 499 as the A index; otherwise the box turns red and SigNummer is
    ''' kept.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim InputText As String
        Dim i As Integer

        InputText = AValueTextBox.Text
        If IsNumeric(InputText) Then
            i = CLng(InputText)
            If i > 0 And i < 500 Then
                AValueTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.SigNummer = i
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
    ''' The same frame as GroupBox1, with a wider gap from x=10 to x=102 for the longer caption.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        Dim gr As Graphics = e.Graphics
        Dim BlackPen As New Pen(System.Drawing.Color.Black, 1.0F)
        Const DownOffset As Integer = 5

        ' Draw line to screen.
        gr.DrawLine(BlackPen, 0, DownOffset, 0, GroupBox2.ClientRectangle.Height - 2)
        gr.DrawLine(BlackPen, 0, DownOffset, 10, DownOffset)
        gr.DrawLine(BlackPen, 102, DownOffset, GroupBox2.ClientRectangle.Width - 2, DownOffset)
        gr.DrawLine(BlackPen, GroupBox2.ClientRectangle.Width - 2, DownOffset, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2)
        gr.DrawLine(BlackPen, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2)
        BlackPen.Dispose()


    End Sub

    ''' <summary>
    ''' The gap runs from x=5 to x=55 for this caption.
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint
        Dim gr As Graphics = e.Graphics
        Dim BlackPen As New Pen(System.Drawing.Color.Black, 1.0F)
        Const DownOffset As Integer = 5

        ' Draw line to screen.
        gr.DrawLine(BlackPen, 0, DownOffset, 0, GroupBox3.ClientRectangle.Height - 2)
        gr.DrawLine(BlackPen, 0, DownOffset, 5, DownOffset)
        gr.DrawLine(BlackPen, 55, DownOffset, GroupBox3.ClientRectangle.Width - 2, DownOffset)
        gr.DrawLine(BlackPen, GroupBox3.ClientRectangle.Width - 2, DownOffset, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2)
        gr.DrawLine(BlackPen, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2, 0, GroupBox3.ClientRectangle.Height - 2)
        BlackPen.Dispose()
    End Sub



    ''' <summary>
    ''' The dialog opens at the current colour, and cancelling changes nothing. BlinkTimer_Tick
    ''' reads linjeColor, so the blinking preview shows a new colour on its next visible phase.
    ''' </summary>
    Private Sub ColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorLabel.Click
        ColorDialog1.Color = MyGrafiklinjeObjekt.linjeColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            MyGrafiklinjeObjekt.linjeColor = ColorDialog1.Color
            ColorLabel.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Moving the window repaints the three hand-drawn frames and puts the form on top again.
    ''' </summary>
    Private Sub GrafiklinjeFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GroupBox1.Refresh()
        GroupBox2.Refresh()
        GroupBox3.Refresh()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Enter applies the value at once. If the whole object then passes validation, the preview
    ''' label's Left moves to the new X. LostFocus applies the same value but does not move the
    ''' label.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyXPos()

            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafiklinjeObjekt.linjeLabel) Then MyGrafiklinjeObjekt.linjeLabel.Left = MyGrafiklinjeObjekt.XPosP
            End If

        End If
    End Sub
    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub

    ''' <summary>
    ''' Shared by Enter and LostFocus. Example: "250" inside the work area sets XPosP to 250 and
    ''' rewrites the text as " 250". "abc", or a number outside the work area, turns the box red and
    ''' leaves XPosP as it was. CInt rounds, so "12.5" becomes 12.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim InputText As String
        Dim i As Integer

        InputText = XPosTextBox.Text
        If IsNumeric(InputText) Then
            i = CInt(InputText)
            If i >= BasicInfo.WorkArea.Left And i <= BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.XPosP = i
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
    ''' Apply rechecks the object, creates its label and adds it to the main form as a preview. It
    ''' then starts the blinking, enables OK, shows the instructions and focuses the hidden key box.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Verkställ, alltså lägg till linjen i grafiklistan
        ValidationCheck()
        If Not Objectvalidated Then Exit Sub
        MyGrafiklinjeObjekt.InitiatelinjeLabel()

        ' The preview label is a child of the main form; OK and Avbryt both remove it.
        HuvudFormulär.Controls.Add(MyGrafiklinjeObjekt.linjeLabel)


        ' At the 500 ms interval, the label alternates every half second, one full blink per
        ' second.
        BlinkTimer.Enabled = True
        OKButton.Enabled = True
        InfoPlaceLabel.Visible = True
        TextBox1.Select()

    End Sub

    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick


        ' Before Apply there is no label to blink.
        If IsNothing(MyGrafiklinjeObjekt.linjeLabel) Then Exit Sub

        BlinkStatus = Not BlinkStatus
        If BlinkStatus Then
            MyGrafiklinjeObjekt.linjeLabel.ForeColor = Color.Transparent
        Else
            MyGrafiklinjeObjekt.linjeLabel.ForeColor = MyGrafiklinjeObjekt.linjeColor
        End If
    End Sub

    ''' <summary>
    ''' Each arrow key moves the line by one pixel. Screen Y grows downward, so Up subtracts; from
    ''' XPosP 100, Right gives 101 and Placelinjelabel moves the label there.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Flyttar linjen med piltangenterna
        Dim Upd As Boolean = False
        Select Case e.KeyCode


            Case Keys.Right

                MyGrafiklinjeObjekt.XPosP = MyGrafiklinjeObjekt.XPosP + 1
                MyGrafiklinjeObjekt.Placelinjelabel(MyGrafiklinjeObjekt.XPosP, MyGrafiklinjeObjekt.YPosP)
                ' Handled stops the arrow from also moving the caret in the text box.
                e.Handled = True

            Case Keys.Left
                MyGrafiklinjeObjekt.XPosP = MyGrafiklinjeObjekt.XPosP - 1
                MyGrafiklinjeObjekt.Placelinjelabel(MyGrafiklinjeObjekt.XPosP, MyGrafiklinjeObjekt.YPosP)
                e.Handled = True

            Case Keys.Up
                MyGrafiklinjeObjekt.YPosP = MyGrafiklinjeObjekt.YPosP - 1
                MyGrafiklinjeObjekt.Placelinjelabel(MyGrafiklinjeObjekt.XPosP, MyGrafiklinjeObjekt.YPosP)
                e.Handled = True

            Case Keys.Down
                MyGrafiklinjeObjekt.YPosP = MyGrafiklinjeObjekt.YPosP + 1
                MyGrafiklinjeObjekt.Placelinjelabel(MyGrafiklinjeObjekt.XPosP, MyGrafiklinjeObjekt.YPosP)
                e.Handled = True


        End Select
        ' This runs for every key, arrow or not, so StreckLabel and the text boxes follow the
        ' current position.
        MyGrafiklinjeObjekt.PlaceStreckLabel(MyGrafiklinjeObjekt)
        PopulatePosTextBoxes()
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' Enter applies the Y value and, if the object validates, moves the preview label's Top.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyYPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafiklinjeObjekt.linjeLabel) Then MyGrafiklinjeObjekt.linjeLabel.Top = MyGrafiklinjeObjekt.YPosP
            End If

        End If
    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        ApplyYPos()
    End Sub

    ''' <summary>
    ''' Works like ApplyXPos, but checks against WorkArea.Top to WorkArea.Bottom.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim InputText As String
        Dim i As Integer

        InputText = YPosTextBox.Text
        If IsNumeric(InputText) Then
            i = CInt(InputText)
            If i >= BasicInfo.WorkArea.Top And i <= BasicInfo.WorkArea.Bottom Then
                YPosTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.YPosP = i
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
    ''' OK stops the blinking and replaces any old list entry with the edited object. It then
    ''' removes both preview labels, builds the permanent label for the new entry and closes the
    ''' form.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        BlinkTimer.Enabled = False
        ' Deleting before adding means ObjectTag still points at the old entry when that entry is
        ' removed.
        If ObjectTag >= 0 Then Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
        Grafik.AddLinjeObjectToList(MyGrafiklinjeObjekt, BasicInfo.VBild)
        HuvudFormulär.Controls.Remove(MyGrafiklinjeObjekt.linjeLabel)
        HuvudFormulär.Controls.Remove(MyGrafiklinjeObjekt.StreckLabel)
        ' The last entry, at Count-1, is taken as the object just added; with 7 entries that is
        ' index 6.
        Dim i As Integer = Grafik.Grafiklista(BasicInfo.VBild).Count
        Grafik.CreateAndPlaceLinjeLabel(Grafik.Grafiklista(BasicInfo.VBild)(i - 1))
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Enter applies the width and, if the object validates, resizes the preview label's Width.
    ''' </summary>
    Private Sub BreddTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyBredd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafiklinjeObjekt.linjeLabel) Then MyGrafiklinjeObjekt.linjeLabel.Width = MyGrafiklinjeObjekt.BreddP
            End If

        End If

    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        ApplyBredd()
    End Sub

    ''' <summary>
    ''' Widths of 0 and above are accepted, so "0" is valid but "-1" turns the box red.
    ''' </summary>
    Private Sub ApplyBredd()
        Dim InputText As String
        Dim i As Integer

        InputText = BreddTextBox.Text
        If IsNumeric(InputText) Then
            i = CInt(InputText)
            If i >= 0 Then
                BreddTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.BreddP = i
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
    ''' Enter applies the length and, if the object validates, sets the preview label's Height.
    ''' </summary>
    Private Sub LängdTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyLängd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                If Not IsNothing(MyGrafiklinjeObjekt.linjeLabel) Then MyGrafiklinjeObjekt.linjeLabel.Height = MyGrafiklinjeObjekt.LängdP
            End If

        End If

    End Sub

    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        ApplyLängd()
    End Sub

    ''' <summary>
    ''' The length must be at least 1, so "0" turns the box red and keeps the old LängdP.
    ''' </summary>
    Private Sub ApplyLängd()
        Dim InputText As String
        Dim i As Integer

        InputText = LängdTextBox.Text
        If IsNumeric(InputText) Then
            i = CInt(InputText)
            If i > 0 Then
                LängdTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.LängdP = i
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
    ''' Same flow as the line colour, but for the alternative colour.
    ''' </summary>
    Private Sub LarmColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmColorLabel.Click
        ColorDialog1.Color = MyGrafiklinjeObjekt.AlternativlinjeColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            MyGrafiklinjeObjekt.AlternativlinjeColor = ColorDialog1.Color
            LarmColorLabel.BackColor = ColorDialog1.Color
        End If
    End Sub


    ''' <summary>
    ''' The length grows by one only while it is positive. The label is then resized, StreckLabel is
    ''' repositioned and the boxes are refreshed.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        ' Ökar storleken av Linjen
        If MyGrafiklinjeObjekt.LängdP <= 0 Then Exit Sub
        MyGrafiklinjeObjekt.LängdP = MyGrafiklinjeObjekt.LängdP + 1
        MyGrafiklinjeObjekt.Sizelinjelabel(MyGrafiklinjeObjekt)
        MyGrafiklinjeObjekt.PlaceStreckLabel(MyGrafiklinjeObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' The length shrinks by one while it is above 1, followed by the same resize, reposition and refresh.
    ''' </summary>
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        ' Minskar storleken av Linjen
        If MyGrafiklinjeObjekt.LängdP <= 1 Then Exit Sub
        MyGrafiklinjeObjekt.LängdP = MyGrafiklinjeObjekt.LängdP - 1
        MyGrafiklinjeObjekt.Sizelinjelabel(MyGrafiklinjeObjekt)
        MyGrafiklinjeObjekt.PlaceStreckLabel(MyGrafiklinjeObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Accepts B index 0 to 499. ValidationCheck does not look at BIndex, so this value never
    ''' changes whether Apply is enabled.
    ''' </summary>
    Private Sub BTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTextBox.LostFocus
        Dim InputText As String
        Dim i As Integer

        InputText = BTextBox.Text
        If IsNumeric(InputText) Then
            i = CInt(InputText)
            If i >= 0 And i < 500 Then
                BTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.BIndex = i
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
    ''' <summary>
    ''' The thickness must be at least 0 and below the current LängdP. With LängdP 10, values 0 to 9
    ''' are accepted, so the length has to be set first.
    ''' </summary>
    Private Sub TjockTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TjockTextBox.LostFocus
        Dim InputText As String
        Dim i As Integer

        InputText = TjockTextBox.Text
        If IsNumeric(InputText) Then
            i = CInt(InputText)
            If i >= 0 And i < MyGrafiklinjeObjekt.LängdP Then
                TjockTextBox.Text = Str(i)
                MyGrafiklinjeObjekt.Tjocklek = i
            Else
                TjockTextBox.BackColor = Color.Red
            End If
        Else
            TjockTextBox.BackColor = Color.Red
        End If


        ValidationCheck()
    End Sub

    Private Sub TjockTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TjockTextBox.TextChanged
        TjockTextBox.BackColor = Color.White
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Steps up only while the result stays below LängdP. With LängdP 10 and thickness 8, it
    ''' becomes 9; at thickness 9 this button does nothing, and from 0 it steps to 1.
    ''' </summary>
    Private Sub TjockincButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TjockincButton.Click
        ' Ökar tjockleken av Linjen
        If MyGrafiklinjeObjekt.Tjocklek >= 0 And MyGrafiklinjeObjekt.Tjocklek + 1 < MyGrafiklinjeObjekt.LängdP Then
            MyGrafiklinjeObjekt.Tjocklek = MyGrafiklinjeObjekt.Tjocklek + 1
            MyGrafiklinjeObjekt.Sizelinjelabel(MyGrafiklinjeObjekt)
            MyGrafiklinjeObjekt.PlaceStreckLabel(MyGrafiklinjeObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Steps down by one, stopping at 0.
    ''' </summary>
    Private Sub TjcokDecButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TjcokDecButton.Click
        ' Minskar tjockleken av Linjen
        If MyGrafiklinjeObjekt.Tjocklek > 0 Then
            MyGrafiklinjeObjekt.Tjocklek = MyGrafiklinjeObjekt.Tjocklek - 1
            MyGrafiklinjeObjekt.Sizelinjelabel(MyGrafiklinjeObjekt)
            MyGrafiklinjeObjekt.PlaceStreckLabel(MyGrafiklinjeObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Every keystroke goes into the object at once, without validation.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafiklinjeObjekt.Comment = CommentTextBox.Text
    End Sub

    ''' <summary>
    ''' The width steps down by one while it is above 0, followed by the same resize and refresh as
    ''' the length buttons.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        ' Minskar storleken av Linjen
        If MyGrafiklinjeObjekt.BreddP <= 0 Then Exit Sub
        MyGrafiklinjeObjekt.BreddP = MyGrafiklinjeObjekt.BreddP - 1
        MyGrafiklinjeObjekt.Sizelinjelabel(MyGrafiklinjeObjekt)
        MyGrafiklinjeObjekt.PlaceStreckLabel(MyGrafiklinjeObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' The width steps up by one, followed by the same resize, reposition and refresh.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        ' Ökar storleken av Linjen
        MyGrafiklinjeObjekt.BreddP = MyGrafiklinjeObjekt.BreddP + 1
        MyGrafiklinjeObjekt.Sizelinjelabel(MyGrafiklinjeObjekt)
        MyGrafiklinjeObjekt.PlaceStreckLabel(MyGrafiklinjeObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Stores the choice. PopulateForm then refreshes every field and enables the rate box only
    ''' when an own timer is used.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafiklinjeObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Accepts any positive Single, such as "0.5", and writes it back through CStr. Zero, a negative
    ''' number or text turns the box red and keeps the old rate.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim InputText As String
        Dim s As Single
        InputText = UpdateRateTextBox.Text
        If IsNumeric(InputText) Then
            s = CSng(InputText)
            If s > 0 Then
                UpdateRateTextBox.Text = CStr(s)
                MyGrafiklinjeObjekt.UpdateRate = s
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
    ''' Tooltips explain the per-object update rate and the choice between it and the page's
    ''' standard timing.
    ''' </summary>
    Sub SetToolTips()

        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")

        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eget val av uppdateringstid. (Standardtid ställs in under huvudmeny-inställningar-Tider)")

    End Sub

End Class
