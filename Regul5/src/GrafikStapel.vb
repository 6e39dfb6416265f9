''' <summary>
''' Edits one bar object, MyGrafikStapelObjekt, for screen ValdBild. The constructor stores the
''' screen, an optional existing object and that object's list tag. Load builds the signal-type,
''' regulator and direction radio buttons at runtime, fills every control from the object and runs
''' ValidationCheck. Each handler writes its value straight into the object and then calls
''' ValidationCheck, which stores the result in Objectvalidated and enables Apply. Apply creates a
''' blinking preview label on HuvudFormulär, which the operator can move with the arrow keys, and
''' only then enables OK. OK puts the object in the screen's list, while Cancel redraws the screen
''' from the list; both dispose the form, and the Disposed handler clears Grafik.EditFormOpen.
''' </summary>
Public Class GrafikStapelFormulär
    ''' <summary>
    ''' The three radio button arrays are used from index 1. ReDim makes each array one element
    ''' longer than the loop count and the loops start at 1, so element 0 stays Nothing and a
    ''' button's index equals the value it stands for.
    ''' </summary>
    Private ValueRadioButton() As System.Windows.Forms.RadioButton
    Private RegRadioButton() As System.Windows.Forms.RadioButton
    Private RiktningRadioButton() As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Screen number being edited. It is set in the constructor and used for the title, the list
    ''' lookups and the redraw calls.
    ''' </summary>
    Dim ValdBild As Integer

    ''' <summary>
    ''' The object being edited. It is the instance passed to the constructor when there is one,
    ''' otherwise a new ClassGrafikStapel(0) created in Load.
    ''' </summary>
    Private MyGrafikStapelObjekt As ClassGrafikStapel
    ''' <summary>
    ''' Result of the last ValidationCheck. Apply and the Enter handlers of the position and size
    ''' boxes act only when it is True.
    ''' </summary>
    Private Objectvalidated As Boolean = False

    ''' <summary>
    ''' Flipped on each BlinkTimer tick, which the designer sets to 500 ms, so the preview label
    ''' alternates between hidden and coloured.
    ''' </summary>
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' -1 marks a new object. A value of 0 or more is the tag of an existing list entry, which OK
    ''' deletes before adding the edited object.
    ''' </summary>
    Private ObjectTag As Integer = -1


    ''' <summary>
    ''' Removes the preview label, then clears and rebuilds every graphic object on the screen. The
    ''' screen is therefore redrawn from Grafik's stored list rather than from this dialog's
    ''' preview.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        HuvudFormulär.Controls.Remove(MyGrafikStapelObjekt.StapelLabel)
        Grafik.RemoveAllGraphicObjectsOnScreen(ValdBild)
        Grafik.CreateAndDrawAllObjects(ValdBild)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs after both OK and Cancel, because both end in Me.Dispose. Load reads EditFormPos, so
    ''' the next edit dialog opens where this one was closed.
    ''' </summary>
    Private Sub GrafikStapelFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location
    End Sub

    Private Sub GrafikStapelFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' The order of steps matters. The object must exist before the Create...RadioButtons calls,
    ''' because they read SigTyp and SigNummer, and PopulateForm indexes the arrays those calls
    ''' build.
    ''' </summary>
    Private Sub GrafikStapelFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Location = Grafik.EditFormPos
        ' Replaces the designer text with a longer instruction. Each vbLf & vbCr pair starts a new
        ' line in the label.
        InfoPlaceLabel.Text = "Dra stapeln till önskad position." & vbLf & vbCr & "Dra i nedre högra hörnet för att justera storlek" & vbLf & vbCr & "Finjustera med piltangenterna." & vbLf & vbCr & "Klicka på OK"

        ' Om formuläret har öppnas utan angivande av stapelobjekt så skapas ett nytt stapelobjekt.
        If IsNothing(MyGrafikStapelObjekt) Then MyGrafikStapelObjekt = New ClassGrafikStapel(0)
        ' Also runs PlaceSigTypRadioButtons and SetValueTextBoxes, so the L or A value box for the
        ' current SigTyp is visible before PopulateForm.
        CreateMValueSelectRadioButtons()
        CreateRegValueSelectRadioButtons()
        CreateRiktningSelectRadioButtons()
        ' Str puts a leading space before a positive number. For screen 3 the title becomes
        ' "Stapel på Bild  3 " followed by the screen heading.
        Me.Text = "Stapel på Bild " & Str(ValdBild) & " " & BildEgenskaper(ValdBild).ÖverskriftText
        PopulateForm()
        ' OK is enabled only by ApplyButton_Click. Apply is turned off here and switched back on
        ' by ValidationCheck below if the loaded object already passes the checks.
        ApplyButton.Enabled = False
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False


        ' TextBox1 is made borderless and the colour of the form so it is hard to see, and the
        ' designer places it at y = -4. It serves as the focus target for arrow keys:
        ' PopulatePosTextBoxes and Apply select it, and its KeyDown handler moves the bar.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = Me.BackColor
        ColorLabel.Text = ""
        ValidationCheck()

        GrafikListaFormulär.Dispose()

        SetToolTips()
        Me.TopMost = True
        Me.Activate()
        ' Set last in Load and cleared in the Disposed handler, so EditFormOpen is True exactly
        ' while this dialog is alive.
        Grafik.EditFormOpen = True

        'Populate controls
        CommentTextBox.Text = MyGrafikStapelObjekt.Comment
    End Sub


    ''' <summary>
    ''' Builds the five signal-type buttons inside GroupBox1. Each Tag is Str(i), for example " 4",
    ''' and the click handler turns it back into the SigTyp value 4.
    ''' </summary>
    Private Sub CreateMValueSelectRadioButtons()
        Dim i As Integer
        ReDim ValueRadioButton(5)
        For i = 1 To 5
            ValueRadioButton(i) = New RadioButton
            ValueRadioButton(i).Tag = Str(i)
            ValueRadioButton(i).AutoSize = True
            AddHandler ValueRadioButton(i).Click, AddressOf HandleDynamicRadioButtonClicked
            GroupBox1.Controls.Add(ValueRadioButton(i))
        Next
        'populate MValueRadioButton Text
        ValueRadioButton(1).Text = "Börvärde"
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(5).Text = "A()"

        ' Buttons 4 and 5 must already be placed here, because the L and A value boxes are
        ' positioned to the right of them.
        PlaceSigTypRadioButtons()
        SetValueTextBoxes(MyGrafikStapelObjekt.SigTyp, MyGrafikStapelObjekt.SigNummer)

    End Sub

    ''' <summary>
    ''' Sets only SigTyp. SigNummer keeps its old value, so a regulator number chosen before
    ''' switching to Last() or A() shows up in the newly visible value box and is then checked
    ''' against that type's range.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim WhichButton As RadioButton = DirectCast(sender, RadioButton)

        ' Get the Tag to know which button has been clicked
        Dim SigTyp As Integer = WhichButton.Tag

        MyGrafikStapelObjekt.SigTyp = SigTyp
        SetValueTextBoxes(MyGrafikStapelObjekt.SigTyp, MyGrafikStapelObjekt.SigNummer)
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Divides the usable height of GroupBox1 into six rows and places buttons 1 to 5 in the
    ''' middles of the first five. At the designer size of 131 × 156 with a 13-pixel font, GapHeight
    ''' is 6.5 and ActHeight is 0.95 × 156 − 6.5 = 141.7. RowHeight is then 23.6 and ButtonHeight
    ''' 15.4. Tops run from 11.8 for i = 1 to 106.3 for i = 5, and Left is 131 × 0.15 = 19.65, which
    ''' rounds to 20.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()
        Dim ButtonHeight As Single
        Dim RowHeight As Single
        Dim GapHeight As Single
        Dim i As Integer
        Dim LocLeft As Single
        Dim LocTop As Single
        Dim ActHeight As Single
        Dim ActWidth As Single

        GapHeight = GroupBox1.Font.Height / 2
        LocLeft = GroupBox1.Left
        LocTop = GroupBox1.Top
        ActHeight = 0.95 * GroupBox1.ClientRectangle.Height - GapHeight
        ActWidth = GroupBox1.ClientRectangle.Width

        RowHeight = ActHeight / 6
        ButtonHeight = RowHeight * 0.65
        For i = 1 To 5
            ValueRadioButton(i).Height = ButtonHeight
            ValueRadioButton(i).Left = ActWidth * 0.15

            ' Last() and A() get 40 % of the width instead of 80 %, which leaves room to their
            ' right for LValueTextBox and AValueTextBox.
            If i = 4 Or i = 5 Or i = 6 Then
                ValueRadioButton(i).Width = ActWidth * 0.4
            Else
                ValueRadioButton(i).Width = ActWidth * 0.8
            End If

            ValueRadioButton(i).Top = RowHeight * i - RowHeight / 2
        Next i

        ' The value boxes are 30 % of the width, about 39 pixels. Each sits on the row of its
        ' button, 7 pixels to the right of it.
        LValueTextBox.Width = ActWidth * 0.3
        LValueTextBox.Height = ButtonHeight
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7

        AValueTextBox.Width = ActWidth * 0.3
        AValueTextBox.Height = ButtonHeight
        AValueTextBox.Top = ValueRadioButton(5).Top
        AValueTextBox.Left = ValueRadioButton(5).Right + 7

    End Sub

    ''' <summary>
    ''' Copies the object into the controls and can be called again at any time, as
    ''' OwnTimerUsedCheckBox_CheckedChanged does. The Riktning line assumes a value from 1 to 4,
    ''' because RiktningRadioButton(0) is never created.
    ''' </summary>
    Sub PopulateForm()
        If MyGrafikStapelObjekt.SigTyp > 0 Then ValueRadioButton(MyGrafikStapelObjekt.SigTyp).Select()
        'SigNummer
        SetValueTextBoxes(MyGrafikStapelObjekt.SigTyp, MyGrafikStapelObjekt.SigNummer)

        ' Regulator buttons matter only for types 1 to 3, the same types for which
        ' SetValueTextBoxes shows GroupBox2.
        If MyGrafikStapelObjekt.SigTyp = 1 Or MyGrafikStapelObjekt.SigTyp = 2 Or MyGrafikStapelObjekt.SigTyp = 3 Then
            If MyGrafikStapelObjekt.SigNummer > 0 Then RegRadioButton(MyGrafikStapelObjekt.SigNummer).Select()
        End If
        'Riktning
        RiktningRadioButton(MyGrafikStapelObjekt.Riktning).Select()

        ColorLabel.BackColor = MyGrafikStapelObjekt.StapelColor
        LarmColorLabel.BackColor = MyGrafikStapelObjekt.AlternativStapelColor
        If MyGrafikStapelObjekt.Border = True Then RamCheckBox.Checked = True Else RamCheckBox.Checked = False
        PopulatePosTextBoxes()


        OwnTimerUsedCheckBox.Checked = MyGrafikStapelObjekt.OwnTimerUsed
        ' Rounds to two decimals, written in the current culture: 2.456 becomes "2.46" or "2,46".
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikStapelObjekt.UpdateRate, 2))
        ' Setting Checked raises CheckedChanged only when the value changes. The handler calls
        ' PopulateForm, which sets Checked to the value it already has, so the nesting stops after
        ' one level.
        If MyGrafikStapelObjekt.OwnTimerUsed Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Hides both value boxes first, then shows the L box for type 4 or the A box for type 5 with
    ''' SigNummer in it. For any other type both stay hidden, and GroupBox2 is shown only for types
    ''' 1 to 3.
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
        If SigTyp > 0 And SigTyp < 4 Then GroupBox2.Visible = True Else GroupBox2.Visible = False
    End Sub

    ''' <summary>
    ''' Builds eight regulator buttons in GroupBox2. Each Tag is the regulator number and each Text
    ''' is the number plus the regulator's KretsNamn, for example " 1  " followed by the name.
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()
        Dim i As Integer
        ReDim RegRadioButton(8)
        For i = 1 To 8
            RegRadioButton(i) = New RadioButton
            RegRadioButton(i).Tag = Str(i)
            RegRadioButton(i).Text = Str(i) & "  " & Reg.Regulator(i).KretsNamn
            AddHandler RegRadioButton(i).Click, AddressOf HandleDynamicRegRadioButtonClicked
            GroupBox2.Controls.Add(RegRadioButton(i))
        Next
        PlaceRegRadioButtons()
    End Sub

    ''' <summary>
    ''' Index 0 is an empty placeholder so that Riktning 1 to 4 maps straight to Upp, Höger, Ner and
    ''' Vänster. The field is declared As Object, so RiktText(i) is resolved at run time.
    ''' </summary>
    Private RiktText As Object = New String() {"", "Upp", "Höger", "Ner", "Vänster"}

    Private Sub CreateRiktningSelectRadioButtons()
        Dim i As Integer
        ReDim RiktningRadioButton(4)
        For i = 1 To 4
            RiktningRadioButton(i) = New RadioButton
            RiktningRadioButton(i).Tag = Str(i)
            RiktningRadioButton(i).Text = RiktText(i)
            AddHandler RiktningRadioButton(i).Click, AddressOf HandleDynamicRiktningRadioButtonClicked
            GroupBox3.Controls.Add(RiktningRadioButton(i))
        Next
        PlaceRiktningRadioButtons()
    End Sub

    ''' <summary>
    ''' Stores the regulator number as SigNummer. ValidationCheck accepts it in the 1 to 8 range
    ''' only while SigTyp is 1, 2 or 3.
    ''' </summary>
    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim WhichButton As RadioButton = DirectCast(sender, RadioButton)

        ' Get the Tag to know which button has been clicked
        Dim RegNummer As Integer = WhichButton.Tag

        MyGrafikStapelObjekt.SigNummer = RegNummer
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Stores the direction number from 1 to 4 taken from the button's Tag.
    ''' </summary>
    Private Sub HandleDynamicRiktningRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim WhichButton As RadioButton = DirectCast(sender, RadioButton)

        ' Get the Tag to know which button has been clicked
        Dim RiktningsNummer As Integer = WhichButton.Tag

        MyGrafikStapelObjekt.Riktning = RiktningsNummer
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Same row layout as the signal-type buttons, but with eight rows. At the designer size of 134
    ''' × 200, ActHeight is 190 − 6.5 = 183.5 and RowHeight is 22.9. Tops run from 11.5 to 172, and
    ''' Left is 134 / 2 × 0.15 ≈ 10.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()
        Dim ButtonHeight As Single
        Dim RowHeight As Single
        Dim GapHeight As Single
        Dim i As Integer
        Dim ActHeight As Single
        Dim ActWidth As Single

        GapHeight = GroupBox2.Font.Height / 2
        ActHeight = 0.95 * GroupBox2.ClientRectangle.Height - GapHeight
        ActWidth = GroupBox2.ClientRectangle.Width

        RowHeight = ActHeight / 8
        ButtonHeight = RowHeight * 0.65

        For i = 1 To 8
            RegRadioButton(i).Height = ButtonHeight
            RegRadioButton(i).Left = ActWidth / 2 * 0.15
            RegRadioButton(i).Top = RowHeight * i - RowHeight / 2
        Next i
    End Sub

    ''' <summary>
    ''' Four rows for the four directions. At the designer size of 131 × 156, RowHeight is 141.7 / 4
    ''' ≈ 35.4, which gives tops of about 17.7, 53.1, 88.6 and 124.
    ''' </summary>
    Private Sub PlaceRiktningRadioButtons()
        Dim ButtonHeight As Single
        Dim RowHeight As Single
        Dim GapHeight As Single
        Dim i As Integer
        Dim ActHeight As Single
        Dim ActWidth As Single

        GapHeight = GroupBox3.Font.Height / 2
        ActHeight = 0.95 * GroupBox3.ClientRectangle.Height - GapHeight
        ActWidth = GroupBox3.ClientRectangle.Width

        RowHeight = ActHeight / 4
        ButtonHeight = RowHeight * 0.65

        For i = 1 To 4
            RiktningRadioButton(i).Height = ButtonHeight
            RiktningRadioButton(i).Left = ActWidth / 2 * 0.15
            RiktningRadioButton(i).Top = RowHeight * i - RowHeight / 2
        Next i
    End Sub

    ''' <summary>
    ''' The only place Objectvalidated and Apply's Enabled state are set after Load. Position is
    ''' checked against BasicInfo.WorkArea only when BasicInfo.PMode is below 3. SigTyp must be 1 to
    ''' 6, and SigNummer must be 1 to 8 for types 1 to 3, 1 to 20 for type 4 and 1 to 500 for types
    ''' 5 and 6. Width, length, BIndex and update rate are not checked here.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim AllOK As Boolean

        AllOK = True
        ' When this early exit is taken, Objectvalidated and Apply keep their previous state.
        If IsNothing(MyGrafikStapelObjekt) And ValdBild > 0 Then Exit Sub
        'Check XPos
        If BasicInfo.PMode < 3 Then
            If MyGrafikStapelObjekt.XposP < BasicInfo.WorkArea.Left Or MyGrafikStapelObjekt.XposP > BasicInfo.WorkArea.Right Then AllOK = False
            'Check YPos
            If MyGrafikStapelObjekt.YposP < BasicInfo.WorkArea.Top Or MyGrafikStapelObjekt.YposP > BasicInfo.WorkArea.Bottom Then AllOK = False
        End If

        'Check SigTyp
        If MyGrafikStapelObjekt.SigTyp < 1 Or MyGrafikStapelObjekt.SigTyp > 6 Then AllOK = False
        'Check SigNummer
        If MyGrafikStapelObjekt.SigTyp = 1 Or MyGrafikStapelObjekt.SigTyp = 2 Or MyGrafikStapelObjekt.SigTyp = 3 Then
            If MyGrafikStapelObjekt.SigNummer < 1 Or MyGrafikStapelObjekt.SigNummer > 8 Then AllOK = False
        End If
        If MyGrafikStapelObjekt.SigTyp = 4 Then
            If MyGrafikStapelObjekt.SigNummer < 1 Or MyGrafikStapelObjekt.SigNummer > 20 Then AllOK = False
        End If
        If MyGrafikStapelObjekt.SigTyp = 5 Then
            If MyGrafikStapelObjekt.SigNummer < 1 Or MyGrafikStapelObjekt.SigNummer > 500 Then AllOK = False
        End If
        If MyGrafikStapelObjekt.SigTyp = 6 Then
            If MyGrafikStapelObjekt.SigNummer < 1 Or MyGrafikStapelObjekt.SigNummer > 500 Then AllOK = False
        End If

        ' Only Apply depends on the result. OK stays as Apply left it, so an object that becomes
        ' invalid after Apply can still be confirmed with OK.
        ApplyButton.Enabled = AllOK

        Objectvalidated = AllOK
    End Sub


    ''' <summary>
    ''' Writes the object's numbers back into the boxes through implicit conversion to text. It then
    ''' focuses TextBox1 so arrow keys move the bar. Taking focus from a position or size box raises
    ''' that box's LostFocus, which runs its Apply routine once more on the rewritten value.
    ''' </summary>
    Sub PopulatePosTextBoxes()
        XPosTextBox.Text = MyGrafikStapelObjekt.XposP
        YPosTextBox.Text = MyGrafikStapelObjekt.YposP
        BreddTextBox.Text = MyGrafikStapelObjekt.BreddP
        LängdTextBox.Text = MyGrafikStapelObjekt.LängdP
        BTextBox.Text = MyGrafikStapelObjekt.BIndex
        TextBox1.Select()
    End Sub

    Sub SetToolTips()
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eget val av uppdateringstid. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub

    ''' <summary>
    ''' Without an object, ObjectTag stays -1 and Load creates a new bar, so OK only adds it. With
    ''' an object, its tag is kept so OK can delete the old entry first.
    ''' </summary>
    Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikStapelObjekt As ClassGrafikStapel, ByVal ThisObjectTag As Integer)
        ' InitializeComponent är nödvändig för Designer.
        InitializeComponent()

        ' Ange alla initialiseringar som ska utföras under InitializeComponent()-anropet.
        ValdBild = ThisBild
        If Not IsNothing(ThisGrafikStapelObjekt) Then
            MyGrafikStapelObjekt = ThisGrafikStapelObjekt
            ObjectTag = ThisObjectTag
        End If
    End Sub

    Private Sub BValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Enter only re-validates here. The text is parsed and stored in LValueTextBox_LostFocus.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Accepts whole values from 1 to 10. A non-numeric or out-of-range entry turns the box red and
    ''' leaves SigNummer unchanged. CType to Long rounds half to even, so "3.6" becomes 4 and "2.5"
    ''' becomes 2.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim ValueString As String
        Dim TestInteger As Integer

        ValueString = LValueTextBox.Text
        If IsNumeric(ValueString) Then
            TestInteger = CType(ValueString, Long)
            'check range
            If TestInteger > 0 And TestInteger < 11 Then
                LValueTextBox.Text = Str(TestInteger)
                MyGrafikStapelObjekt.SigNummer = TestInteger
            Else
                LValueTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            LValueTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Any edit clears the red marking, including the rewrite done by LostFocus when it accepts a
    ''' value.
    ''' </summary>
    Private Sub LValueTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Draws a one-pixel frame inside the group box from the size of its client rectangle. The top
    ''' edge is drawn in two pieces, leaving x = 10 to 50 undrawn.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        ' Handles the Paint event.
        ' Create pen.
        Dim Graf As Graphics = e.Graphics
        Dim blackPen As New Pen(Color.Black, 1)

        Graf.DrawLine(blackPen, 0, 5, 0, GroupBox1.ClientRectangle.Height - 2)
        Graf.DrawLine(blackPen, 0, 5, 10, 5)
        Graf.DrawLine(blackPen, 50, 5, GroupBox1.ClientRectangle.Width - 2, 5)

        Graf.DrawLine(blackPen, GroupBox1.ClientRectangle.Width - 2, 5, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2)
        Graf.DrawLine(blackPen, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2, 0, GroupBox1.ClientRectangle.Height - 2)
        blackPen.Dispose()

    End Sub

    ''' <summary>
    ''' Stops the Enter keystroke from reaching the text box, then re-validates. Parsing still
    ''' happens on LostFocus.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Same parsing as the L box, but accepts values from 1 to 499, so 500 turns the box red.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim ValueString As String
        Dim TestInteger As Integer

        ValueString = AValueTextBox.Text
        If IsNumeric(ValueString) Then
            TestInteger = CType(ValueString, Long)
            'check range
            If TestInteger > 0 And TestInteger < 500 Then
                AValueTextBox.Text = Str(TestInteger)
                MyGrafikStapelObjekt.SigNummer = TestInteger
            Else
                AValueTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            AValueTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub AValueTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AValueTextBox.TextChanged
        AValueTextBox.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub GroupBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        ' Create pen.
        Dim Graf As Graphics = e.Graphics
        Dim blackPen As New Pen(Color.Black, 1)

        Graf.DrawLine(blackPen, 0, 5, 0, GroupBox2.ClientRectangle.Height - 2)
        Graf.DrawLine(blackPen, 0, 5, 10, 5)
        ' Same frame as GroupBox1, with the top edge broken from x = 10 to x = 102.
        Graf.DrawLine(blackPen, 102, 5, GroupBox2.ClientRectangle.Width - 2, 5)

        Graf.DrawLine(blackPen, GroupBox2.ClientRectangle.Width - 2, 5, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2)
        Graf.DrawLine(blackPen, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2)
        blackPen.Dispose()

    End Sub

    Private Sub GroupBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint
        ' Create pen.
        Dim Graf As Graphics = e.Graphics
        Dim blackPen As New Pen(Color.Black, 1)

        Graf.DrawLine(blackPen, 0, 5, 0, GroupBox3.ClientRectangle.Height - 2)
        Graf.DrawLine(blackPen, 0, 5, 5, 5)
        ' Same frame again, with the top edge broken from x = 5 to x = 55.
        Graf.DrawLine(blackPen, 55, 5, GroupBox3.ClientRectangle.Width - 2, 5)

        Graf.DrawLine(blackPen, GroupBox3.ClientRectangle.Width - 2, 5, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2)
        Graf.DrawLine(blackPen, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2, 0, GroupBox3.ClientRectangle.Height - 2)
        blackPen.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the dialog preset to the current bar colour. Cancel leaves both the object and the
    ''' swatch unchanged.
    ''' </summary>
    Private Sub ColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorLabel.Click
        ' Show the color dialog.
        ColorDialog1.Color = MyGrafikStapelObjekt.StapelColor
        Dim result As DialogResult = ColorDialog1.ShowDialog

        ' See if user clicked OK.
        If (result = DialogResult.OK) Then
            MyGrafikStapelObjekt.StapelColor = ColorDialog1.Color
            ColorLabel.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Moving the form repaints the three group boxes so their frames are redrawn whole, and sets
    ''' TopMost again to keep the dialog above the main screen.
    ''' </summary>
    Private Sub GrafikStapelFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        GroupBox1.Refresh()
        GroupBox2.Refresh()

        GroupBox3.Refresh()

        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Enter stores the typed X value. If the whole object then validates, the boxes are refreshed
    ''' and the preview label is moved directly to the new XposP.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyXPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikStapelObjekt.StapelLabel.Left = MyGrafikStapelObjekt.XposP
            End If
        End If
    End Sub

    Private Sub XPosTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub
    ''' <summary>
    ''' Accepts only X values from BasicInfo.WorkArea.Left to WorkArea.Right inclusive, whatever
    ''' PMode is. CType to Integer rounds, so "120.5" gives 120 and "121.5" gives 122. A rejected
    ''' value turns the box red and keeps the old XposP.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim ValueString As String
        Dim TestInteger As Integer

        ValueString = XPosTextBox.Text
        If IsNumeric(ValueString) Then
            TestInteger = CType(ValueString, Integer)
            'check range
            If TestInteger >= BasicInfo.WorkArea.Left And TestInteger <= BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(TestInteger)
                MyGrafikStapelObjekt.XposP = TestInteger
            Else
                XPosTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            XPosTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub XPosTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPosTextBox.TextChanged
        XPosTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Re-validates first, so Apply does nothing for an invalid object. It then builds the preview
    ''' label, adds it to HuvudFormulär, starts blinking, enables OK and focuses TextBox1 for
    ''' arrow-key moves.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ValidationCheck()
        If Objectvalidated = False Then Exit Sub

        MyGrafikStapelObjekt.InitiateStapelLabel()
        HuvudFormulär.Controls.Add(MyGrafikStapelObjekt.StapelLabel)
        BlinkTimer.Enabled = True
        OKButton.Enabled = True
        InfoPlaceLabel.Visible = True
        TextBox1.Select()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Ticks that arrive before a label exists do nothing. Otherwise each 500 ms tick switches
    ''' ForeColor between Transparent and StapelColor.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        If IsNothing(MyGrafikStapelObjekt.StapelLabel) Then Exit Sub
        BlinkStatus = Not BlinkStatus
        If BlinkStatus Then MyGrafikStapelObjekt.StapelLabel.ForeColor = Color.Transparent Else MyGrafikStapelObjekt.StapelLabel.ForeColor = MyGrafikStapelObjekt.StapelColor
    End Sub

    ''' <summary>
    ''' Each arrow key moves the bar one pixel. X grows to the right and Y grows downward, so Up
    ''' subtracts 1. The label is moved with PlaceStapellabel, and e.Handled keeps the key from its
    ''' default handling. Any key, arrow or not, ends by rewriting the position boxes and refocusing
    ''' TextBox1.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim CheckValid As Boolean = False

        'SHIFT TEXTBOX-POSITION 1PIXEL UP,DOWN LEFT RIGHT, ALSO MOVE GAUGE AND PLACE MEASUREPOSITION
        Select Case e.KeyCode
            Case Keys.Right
                MyGrafikStapelObjekt.XposP = MyGrafikStapelObjekt.XposP + 1
                MyGrafikStapelObjekt.PlaceStapellabel(MyGrafikStapelObjekt.XposP, MyGrafikStapelObjekt.YposP)
                e.Handled = True
            Case Keys.Left
                MyGrafikStapelObjekt.XposP = MyGrafikStapelObjekt.XposP - 1
                MyGrafikStapelObjekt.PlaceStapellabel(MyGrafikStapelObjekt.XposP, MyGrafikStapelObjekt.YposP)
                e.Handled = True
            Case Keys.Up
                MyGrafikStapelObjekt.YposP = MyGrafikStapelObjekt.YposP - 1

                MyGrafikStapelObjekt.PlaceStapellabel(MyGrafikStapelObjekt.XposP, MyGrafikStapelObjekt.YposP)

                e.Handled = True
            Case Keys.Down
                MyGrafikStapelObjekt.YposP = MyGrafikStapelObjekt.YposP + 1

                MyGrafikStapelObjekt.PlaceStapellabel(MyGrafikStapelObjekt.XposP, MyGrafikStapelObjekt.YposP)

                e.Handled = True
        End Select
        PopulatePosTextBoxes()
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Same as the X box: Enter stores the typed Y value and, when the object validates, moves the
    ''' preview label's Top to it.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyYPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikStapelObjekt.StapelLabel.Top = MyGrafikStapelObjekt.YposP
            End If
        End If
    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        ApplyYPos()
    End Sub
    ''' <summary>
    ''' Accepts only Y values from WorkArea.Top to WorkArea.Bottom inclusive. A rejected value turns
    ''' the box red and keeps the old YposP.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim ValueString As String
        Dim TestInteger As Integer

        ValueString = YPosTextBox.Text
        If IsNumeric(ValueString) Then
            TestInteger = CType(ValueString, Integer)
            'check range
            If TestInteger >= BasicInfo.WorkArea.Top And TestInteger <= BasicInfo.WorkArea.Bottom Then
                YPosTextBox.Text = Str(TestInteger)
                MyGrafikStapelObjekt.YposP = TestInteger
            Else
                YPosTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            YPosTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub YPosTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YPosTextBox.TextChanged
        YPosTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Blinking stops first so the tick handler no longer changes the label. When editing an
    ''' existing entry, that entry is deleted before the object is added, so the screen does not
    ''' hold both.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        BlinkTimer.Enabled = False

        If ObjectTag >= 0 Then Grafik.DeleteGraphicObject(ValdBild, ObjectTag)

        Grafik.AddStapelObjectToList(MyGrafikStapelObjekt, ValdBild)
        HuvudFormulär.Controls.Remove(MyGrafikStapelObjekt.StapelLabel)

        Dim i As Integer
        ' Takes the list's last entry, index Count − 1 (for 7 entries, Item(6)), and creates and
        ' places its label. This relies on the object just added being last in the list.
        i = Grafik.Grafiklista(ValdBild).Count
        Grafik.CreateAndPlaceStapelLabel(Grafik.Grafiklista(ValdBild).Item(i - 1))


        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Enter stores the typed width and, when the object validates, sets the preview label's Width
    ''' to it.
    ''' </summary>
    Private Sub BreddTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        'Apply the settings
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyBredd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikStapelObjekt.StapelLabel.Width = MyGrafikStapelObjekt.BreddP
            End If
        End If
    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        ApplyBredd()
    End Sub
    ''' <summary>
    ''' Accepts any whole width of 0 or more. Length, by contrast, must be above 0.
    ''' </summary>
    Private Sub ApplyBredd()
        Dim ValueString As String
        Dim TestInteger As Integer

        ValueString = BreddTextBox.Text

        If IsNumeric(ValueString) Then
            TestInteger = CType(ValueString, Integer)
            'check range
            If TestInteger >= 0 Then
                BreddTextBox.Text = Str(TestInteger)
                MyGrafikStapelObjekt.BreddP = TestInteger
            Else
                BreddTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            BreddTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub BreddTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BreddTextBox.TextChanged
        BreddTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Enter stores the typed length and, when the object validates, sets the preview label's
    ''' Height to it.
    ''' </summary>
    Private Sub LängdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        'Apply the settings
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyLängd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikStapelObjekt.StapelLabel.Height = MyGrafikStapelObjekt.LängdP
            End If
        End If
    End Sub

    Private Sub LängdTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        ApplyLängd()
    End Sub
    ''' <summary>
    ''' Accepts whole lengths above 0. A rejected entry turns red and keeps the old LängdP.
    ''' </summary>
    Private Sub ApplyLängd()
        Dim ValueString As String
        Dim TestInteger As Integer

        ValueString = LängdTextBox.Text
        If IsNumeric(ValueString) Then
            TestInteger = CType(ValueString, Integer)
            'check range
            If TestInteger > 0 Then
                LängdTextBox.Text = Str(TestInteger)
                MyGrafikStapelObjekt.LängdP = TestInteger
            Else
                LängdTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            LängdTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub LängdTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LängdTextBox.TextChanged
        LängdTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same as ColorLabel_Click, but for AlternativStapelColor.
    ''' </summary>
    Private Sub LarmColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmColorLabel.Click
        ' Show the color dialog.
        ColorDialog1.Color = MyGrafikStapelObjekt.AlternativStapelColor
        Dim result As DialogResult = ColorDialog1.ShowDialog

        ' See if user clicked OK.
        If (result = DialogResult.OK) Then
            MyGrafikStapelObjekt.AlternativStapelColor = ColorDialog1.Color
            LarmColorLabel.BackColor = ColorDialog1.Color
        End If
    End Sub


    ''' <summary>
    ''' Grows the length by one pixel with no upper limit, resizes the preview label through
    ''' SizeStapellabel and refreshes the boxes.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        MyGrafikStapelObjekt.LängdP = MyGrafikStapelObjekt.LängdP + 1
        MyGrafikStapelObjekt.SizeStapellabel(MyGrafikStapelObjekt)
        PopulatePosTextBoxes()
    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        ' Shrinks the length by one only while it is above 0, so the length can go down to 0 but
        ' never below it.
        If MyGrafikStapelObjekt.LängdP > 0 Then
            MyGrafikStapelObjekt.LängdP = MyGrafikStapelObjekt.LängdP - 1
            MyGrafikStapelObjekt.SizeStapellabel(MyGrafikStapelObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Stores the frame flag directly. It is not part of ValidationCheck.
    ''' </summary>
    Private Sub RamCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RamCheckBox.CheckedChanged
        MyGrafikStapelObjekt.Border = RamCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Accepts a B index from 0 to 499. Unlike the A box, 0 is allowed.
    ''' </summary>
    Private Sub BTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTextBox.LostFocus
        Dim ValueString As String
        Dim TestInteger As Integer

        ValueString = BTextBox.Text
        If IsNumeric(ValueString) Then
            TestInteger = CType(ValueString, Integer)
            'check range
            If TestInteger >= 0 And TestInteger < 500 Then
                BTextBox.Text = Str(TestInteger)
                MyGrafikStapelObjekt.BIndex = TestInteger
            Else
                BTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            BTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub BTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTextBox.TextChanged
        BTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Copies the comment into the object on every keystroke, so no separate apply step is needed.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikStapelObjekt.Comment = CommentTextBox.Text
    End Sub

    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        ' Narrows the bar by one pixel, down to no less than 0. RightButton widens it with no
        ' upper limit.
        If MyGrafikStapelObjekt.BreddP > 0 Then
            MyGrafikStapelObjekt.BreddP -= 1
            MyGrafikStapelObjekt.SizeStapellabel(MyGrafikStapelObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikStapelObjekt.BreddP += 1
        MyGrafikStapelObjekt.SizeStapellabel(MyGrafikStapelObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Stores the flag, then reruns PopulateForm, which enables UpdateRateTextBox only when the
    ''' object's own timer is used.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikStapelObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Accepts any rate above 0, which the tooltip describes as updates per second. For example,
    ''' "2.5" is stored and shown as " 2.5". A non-numeric or non-positive entry turns the box red
    ''' and keeps the old UpdateRate.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim ValueTekst As String
        Dim TestSingle As Single

        ValueTekst = UpdateRateTextBox.Text
        If IsNumeric(ValueTekst) Then
            TestSingle = CType(ValueTekst, Single)
            'check range
            If TestSingle > 0.0 Then
                UpdateRateTextBox.Text = CStr(TestSingle)
                MyGrafikStapelObjekt.UpdateRate = TestSingle
            Else
                UpdateRateTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            UpdateRateTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub UpdateRateTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateRateTextBox.TextChanged
        UpdateRateTextBox.BackColor = System.Drawing.Color.White
    End Sub
End Class
