Imports Microsoft.VisualBasic.FileIO.FileSystem
''' <summary>
''' Edits one spray graphic. The form works on MyGrafikSprayObjekt directly: each input handler
''' checks its text, writes the value into that object and reruns ValidationCheck, which decides
''' whether Apply is enabled. Apply converts the spray area to pixels, puts a blinking temporary
''' panel on the main form and swaps the input groups for placement instructions. Only after that is
''' OK enabled, which stores the object in the current page's graphics list. Cancel removes the
''' temporary panel and redraws the page from the list.
''' </summary>
Public Class GrafikSprayFormulär

    ''' <summary>
    ''' Signal-type buttons, indexed 1 to 6 so that the index equals SigTyp. Index 0 is never
    ''' filled, and index 5 is created but never added to the form or wired to a handler.
    ''' </summary>
    Private ValueRadioButton() As RadioButton       'Radiobuttons med val av börvärde, ärvärde...
    ''' <summary>
    ''' Indexed 1 to 8, matching the regulator numbers and the SigNummer range accepted for signal
    ''' types 1 to 3.
    ''' </summary>
    Private RegRadioButton() As RadioButton         'Radiobuttons med val av regulator, Välj regulator till spray.
    Private RiktningRadioButton() As RadioButton    'Radiobuttons med val av regulator, Välj regulator till spray.
    ''' <summary>
    ''' Indexed 1 and 2, matching the DropType values: 1 draws a rectangle, anything else an
    ''' ellipse.
    ''' </summary>
    Private DroppFormRadioButton() As RadioButton    'Radiobuttons med val av droppform, Välj rektangel eller elipsform
    ''' <summary>
    ''' Picture number from the constructor; here it only feeds the window title.
    ''' </summary>
    Private ValdBild As Integer
    Private MyGrafikSprayObjekt As ClassGrafikSpray
    ''' <summary>
    ''' Result of the latest ValidationCheck. The Enter handlers read it to decide whether to resize
    ''' and move the spray panel, and Apply does nothing while it is False.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    ''' <summary>
    ''' Phase of the blink, flipped on every BlinkTimer tick.
    ''' </summary>
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' Stays -1 for a new object. OK deletes the old list entry only when this is 0 or more.
    ''' </summary>
    Private ObjectTag As Integer = -1                                         ' Grafikobjektets tag i listan.

    ''' <summary>
    ''' Cancel removes the temporary panel that Apply added and converts the spray area back to
    ''' relative coordinates. It then clears the page and redraws it from the graphics list, so the
    ''' screen shows the stored objects again.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        HuvudFormulär.Controls.Remove(MyGrafikSprayObjekt.SprayPanel)
        MyGrafikSprayObjekt.ConvertSprayAreaToRel()
        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
        ' Dispose closes the window and raises Disposed, which clears the edit-open flag.
        Dispose()
    End Sub
    ''' <summary>
    ''' Runs for both OK and Cancel, since both end by disposing the form, so the open flag and the
    ''' saved position are updated on either exit.
    ''' </summary>
    Private Sub GrafikSprayFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location                ' Spara aktuell propertyposition. Används vid nyöppning av att formen.

    End Sub
    Private Sub GrafikSprayFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' Startup order matters. The radio-button arrays must exist before PopulateForm selects
    ''' entries in them, and ValidationCheck then sets Apply from the object's loaded values.
    ''' </summary>
    Private Sub GrafikSprayFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        Dim SText As String

        '''''Placera om formen till sista kända position
        Me.Location = Grafik.EditFormPos

        ' Placement instructions, shown in InfoPlaceLabel after Apply hides the input groups. Each
        ' line ends with a line feed followed by a carriage return.
        SText = "Dra Spray till önskad position." & ControlChars.Lf & ControlChars.Cr & "Dra i nedre högra hörnet för att justera storlek" & ControlChars.Lf & ControlChars.Cr & "Finjustera med piltangenterna på tangentbordet." & ControlChars.Lf & ControlChars.Cr & "Klicka på OK"
        s = ControlChars.Lf & ControlChars.Cr & ControlChars.Lf & ControlChars.Cr & "Justera bredd och höjd med kontrollerna nedan."
        InfoPlaceLabel.Text = SText & s
        ' When the constructor got Nothing, a fresh object is made here. ObjectTag stays -1, so OK
        ' adds the object without deleting anything.
        If IsNothing(MyGrafikSprayObjekt) Then
            MyGrafikSprayObjekt = New ClassGrafikSpray
        End If

        CreateMValueSelectRadioButtons()
        CreateRegValueSelectRadioButtons()
        CreateDropFormSelectRadioButtons()


        ' Str puts a leading space before the number, so the title gets two spaces after Bild; for
        ' picture 3 it starts "Spray på Bild  3 ".
        Text = "Spray på Bild " & Str(ValdBild) & " " & BildEgenskaper(ValdBild).ÖverskriftText

        PopulateForm()

        ' OK stays disabled until Apply has succeeded. Apply is disabled here and may be
        ' re-enabled by ValidationCheck below.
        ApplyButton.Enabled = False
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        ' The instruction label starts hidden so the input groups can be used. The paint handlers
        ' of GroupBox1 and GroupBox2 skip their borders while it is visible.
        InfoPlaceLabel.Visible = False
        ' DummyTextBox is made borderless and given the form's colour. It is then invisible but
        ' can still hold focus and receive the arrow keys that nudge the spray panel.
        DummyTextBox.BorderStyle = BorderStyle.None

        DummyTextBox.BackColor = Me.BackColor


        ValidationCheck()

        ' Stäng ner Listform

        GrafikListaFormulär.Dispose()

        'Tvinga formen i topposition

        Me.TopMost = True
        Me.Activate()

        ' Marks an edit form as open; the Disposed handler clears the flag again.
        Grafik.EditFormOpen = True
        ' SetSprayColor runs before the colour preview is drawn, the same order Panel1_Click uses
        ' after a colour change.
        MyGrafikSprayObjekt.SetSprayColor()

        DrawPolygonPoint()

        SetToolTips()

        ' Setting the text raises CommentTextBox.TextChanged, which writes the same text straight
        ' back to Comment.
        CommentTextBox.Text = MyGrafikSprayObjekt.Comment


    End Sub


    ''' <summary>
    ''' Re-applies the placement layout while the instruction label is showing: the input groups are
    ''' hidden and the label is brought to the front.
    ''' </summary>
    Public Sub SetBGP(ByRef MyObject As ClassGrafikSpray)
        If InfoPlaceLabel.Visible Then
            HideControls()
            InfoPlaceLabel.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Builds the signal-type buttons. Each Tag holds Str(i), for example " 3" with a leading
    ''' space, which the click handler converts back to the integer 3. Button 5 is constructed but
    ''' never wired or added, so signal type 5 cannot be picked here.
    ''' </summary>
    Private Sub CreateMValueSelectRadioButtons()
        Dim i As Integer

        ReDim ValueRadioButton(6)
        For i = 1 To 6
            ValueRadioButton(i) = New RadioButton
            ValueRadioButton(i).Tag = Str(i)
            ValueRadioButton(i).AutoSize = True
            If i <> 5 Then
                AddHandler ValueRadioButton(i).Click, AddressOf Me.HandleDynamicRadioButtonClicked
                GroupBox1.Controls.Add(ValueRadioButton(i))
            End If
        Next
        ValueRadioButton(1).Text = "Börvärde"
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(6).Text = "A()"

        PlaceSigTypRadioButtons()
        ' Shows the L box, the A box or the regulator group to match the object's current type.
        SetValueTextBoxes(MyGrafikSprayObjekt.SigTyp, MyGrafikSprayObjekt.SigNummer)

    End Sub
    ''' <summary>
    ''' Click handler shared by all signal-type buttons. The tag becomes SigTyp, but SigNummer is
    ''' kept. Switching from A() with number 250 to Börvärde leaves SigNummer at 250, which fails
    ''' the 1..8 regulator check and disables Apply until a regulator is clicked.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim MyRadioButton As RadioButton

        Dim value As Integer

        MyRadioButton = DirectCast(sender, RadioButton)
        ' Tag holds the string from Str(i); the assignment converts it to Integer.
        value = MyRadioButton.Tag           ' Set to typ of object


        MyGrafikSprayObjekt.SigTyp = value
        SetValueTextBoxes(MyGrafikSprayObjekt.SigTyp, MyGrafikSprayObjekt.SigNummer)


        ValidationCheck()

    End Sub
    ''' <summary>
    ''' Lays out the signal-type buttons in GroupBox1 on six rows. With the designer size 131x156
    ''' and a font height of 13, the usable height is 0.95*156-6.5 = 141.7 and the row pitch is
    ''' 23.6. That gives a button height of about 15 and tops of 12, 35, 59 and 83. Button 6 takes
    ''' the fifth row at 106, because button 5 is never shown.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()

        Dim xPosRect As Single          ' De fyra gränserna i groupbox
        Dim yPosRect As Single
        Dim yLengthRect As Single
        Dim XLengthRect As Single
        Dim yDeltaRect As Single        ' Y avstånd mellan knapparna
        Dim ButtonYLength As Single     ' Antal pixlar som knappen har i höjd
        Dim FontYLength As Single       ' Antal pixlar i höjd om en font
        Dim I As Integer                ' Loop counter

        FontYLength = CSng(GroupBox1.Font.Height / 2)
        xPosRect = GroupBox1.Left
        yPosRect = GroupBox1.Top
        yLengthRect = CSng(0.95 * GroupBox1.ClientRectangle.Height - FontYLength)
        XLengthRect = GroupBox1.ClientRectangle.Width
        yDeltaRect = CSng(yLengthRect / 6)
        ButtonYLength = CSng(yDeltaRect * 0.65)

        For I = 1 To 6
            If I <> 5 Then
                ValueRadioButton(I).Height = ButtonYLength
                ValueRadioButton(I).Left = CInt(XLengthRect * 0.15)
                ' The L and A buttons are kept narrow, at 40% of the box width, so their number
                ' boxes fit beside them; the others get 80%. For a width of 131 that is 52 against
                ' 105 pixels.
                If I = 4 Or I = 6 Then
                    ValueRadioButton(I).Width = CInt(XLengthRect * 0.4)
                Else
                    ValueRadioButton(I).Width = CInt(XLengthRect * 0.8)
                End If

                If I < 6 Then
                    ValueRadioButton(I).Top = CInt(CSng((yDeltaRect * I) - (yDeltaRect / 2!)))
                Else
                    ValueRadioButton(I).Top = CInt(CSng((yDeltaRect * 5) - (yDeltaRect / 2!)))
                End If
            End If
        Next

        'LvalueTextbox
        LValueTextBox.Width = CInt(XLengthRect * 0.3)
        LValueTextBox.Height = ButtonYLength
        ' The L box sits on the same row as the Last() button, 7 pixels to its right; the A box
        ' sits the same way beside A().
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7

        'AvalueTextbox
        AValueTextBox.Width = CInt(XLengthRect * 0.3)
        AValueTextBox.Height = ButtonYLength
        AValueTextBox.Top = ValueRadioButton(6).Top
        AValueTextBox.Left = ValueRadioButton(6).Right + 7


    End Sub
    ''' <summary>
    ''' Copies every value of the object into the controls. It also runs again from
    ''' OwnTimerUsedCheckBox_CheckedChanged, so any typed text not yet applied is overwritten by the
    ''' object's stored values.
    ''' </summary>
    Sub PopulateForm()

        ' SigTyp 0 means no type has been chosen, so no button is selected.
        If MyGrafikSprayObjekt.SigTyp > 0 Then
            ValueRadioButton(MyGrafikSprayObjekt.SigTyp).Select()
        End If

        SetValueTextBoxes(MyGrafikSprayObjekt.SigTyp, MyGrafikSprayObjekt.SigNummer)

        ' A regulator button is selected only for the three regulator signal types and a number
        ' above 0. For types 4 and 6, SigNummer is an L or A index, not a regulator.
        If (MyGrafikSprayObjekt.SigTyp = 1 Or MyGrafikSprayObjekt.SigTyp = 2 Or MyGrafikSprayObjekt.SigTyp = 3) AndAlso MyGrafikSprayObjekt.SigNummer > 0 Then
            RegRadioButton(MyGrafikSprayObjekt.SigNummer).Select()
        End If


        If MyGrafikSprayObjekt.DropType = 1 Then DroppFormRadioButton(1).Select()
        If MyGrafikSprayObjekt.DropType = 2 Then DroppFormRadioButton(2).Select()

        ' These are assigned directly, so unlike the intensity box below they get no leading space
        ' from Str.
        DroppBreddTextBox.Text = MyGrafikSprayObjekt.DroppBredd
        DroppHöjdTextBox.Text = MyGrafikSprayObjekt.DroppHöjd
        IntensitetTextBox.Text = Str(MyGrafikSprayObjekt.Intensitet)

        DrawDropType()
        PopulatePosTextBoxesAndTrapetsoid()

        ' If this changes Checked, CheckedChanged runs PopulateForm again. In that nested call
        ' Checked already matches the object, so no further event fires and the recursion stops
        ' after one level.
        OwnTimerUsedCheckBox.Checked = MyGrafikSprayObjekt.OwnTimerUsed
        ' The rate is shown rounded to two decimals, written in the current culture: 1.5 becomes
        ' "1.5" or "1,5".
        UpdateRateTextBox.Text = CStr(Math.Round(CDbl(MyGrafikSprayObjekt.UpdateRate), 2))

        'Kolla om egen timer används.

        If MyGrafikSprayObjekt.OwnTimerUsed Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Hides both number boxes, then shows the one that matches the type: L for 4, A for 6. Types 1
    ''' to 3 show the regulator group instead. Any other type, including 0, shows none of them.
    ''' </summary>
    Private Sub SetValueTextBoxes(ByVal SigTyp As Integer, ByVal SigNummer As Integer)
        Dim Index As Integer
        LValueTextBox.Visible = False
        AValueTextBox.Visible = False

        Select Case SigTyp
            Case 4
                LValueTextBox.Visible = True
                LValueTextBox.Text = Str(SigNummer)
            Case 6
                AValueTextBox.Visible = True
                AValueTextBox.Text = Str(SigNummer)
        End Select

        If SigTyp > 0 And SigTyp < 4 Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Builds one button per regulator, 1 to 8. Each is labelled with the number and the circuit
    ''' name from Reg.Regulator, for example " 2  " followed by the name.
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()
        Dim i As Integer

        ReDim RegRadioButton(8)             ' Antal radiobuttons som skall skapas.
        For i = 1 To 8                      ' Loopa alla regulatorer.
            RegRadioButton(i) = New RadioButton                 ' Skapa en radiobutton
            RegRadioButton(i).Tag = Str(i)
            RegRadioButton(i).Text = Str(i) & "  " & Reg.Regulator(i).KretsNamn      'Sätt namn på radioknapp till regulatorns nummer och kretsnamn.
            AddHandler RegRadioButton(i).Click, AddressOf Me.HandleDynamicRegRadioButtonClicked
            GroupBox2.Controls.Add(RegRadioButton(i))
        Next
        PlaceRegRadioButtons()
    End Sub

    ''' <summary>
    ''' Stores the regulator number from the button tag as SigNummer and leaves SigTyp alone. The
    ''' regulator group is visible only while types 1 to 3 are selected, so only those types can
    ''' reach this handler.
    ''' </summary>
    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim MyRadioButton As RadioButton
        Dim Index As Integer                            ' Radiobuttons index
        Dim value As Integer

        MyRadioButton = DirectCast(sender, RadioButton)
        value = MyRadioButton.Tag           ' Set to typ of object

        'Set Regulatornummer
        MyGrafikSprayObjekt.SigNummer = value
        ValidationCheck()


    End Sub
    ''' <summary>
    ''' Stores 1 (rectangle) or 2 (round) as DropType, then redraws the drop preview in the new
    ''' shape.
    ''' </summary>
    Private Sub HandleDynamicDroppFormRadioButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim MyRadioButton As RadioButton
        Dim Index As Integer                            ' Radiobuttons index
        Dim value As Integer
        MyRadioButton = DirectCast(sender, RadioButton)
        value = MyRadioButton.Tag           ' Set to typ of object

        MyGrafikSprayObjekt.DropType = value
        ValidationCheck()
        DrawDropType()


    End Sub
    ''' <summary>
    ''' Stacks the eight regulator buttons in GroupBox2. With the designer size 151x200 and a font
    ''' height of 13, the usable height is 0.95*200-6.5 = 183.5 and the pitch is 22.9. Tops run from
    ''' 11 for regulator 1 to 172 for regulator 8, with the left edge at CInt(75.5*0.15) = 11.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()

        Dim xPosRect As Single          ' De fyra gränserna i groupbox
        Dim yPosRect As Single
        Dim yLengthRect As Single
        Dim XLengthRect As Single
        Dim yDeltaRect As Single        ' Y avstånd mellan knapparna
        Dim ButtonYLength As Single     ' Antal pixlar som knappen har i höjd
        Dim FontYLength As Single       ' Antal pixlar i höjd om en font
        Dim I As Integer                ' Loop counter

        FontYLength = CSng(GroupBox2.Font.Height / 2)
        yLengthRect = CSng(0.95 * GroupBox2.ClientRectangle.Height - FontYLength)
        XLengthRect = GroupBox2.ClientRectangle.Width

        yDeltaRect = CSng(yLengthRect / 8)  ' 8 radioknappar på höjden
        ButtonYLength = CSng(yDeltaRect * 0.65)

        For I = 1 To 8
            RegRadioButton(I).Height = ButtonYLength
            RegRadioButton(I).Left = CInt((XLengthRect / 2!) * 0.15)
            RegRadioButton(I).Top = CInt(CSng((yDeltaRect * I) - (yDeltaRect / 2!)))
        Next
    End Sub
    ''' <summary>
    ''' Uses the same layout rule as the regulator buttons, but with five row slots of which only
    ''' the first two are used, so both buttons stay above the drop-size fields. For 177x165 the
    ''' pitch is (156.75-6.5)/5 = 30.05, giving tops of 15 and 45 and a left edge of 13.
    ''' </summary>
    Private Sub PlaceDroppFormSelectRadioButtons()

        Dim xPosRect As Single          ' De fyra gränserna i groupbox
        Dim yPosRect As Single
        Dim yLengthRect As Single
        Dim XLengthRect As Single
        Dim yDeltaRect As Single        ' Y avstånd mellan knapparna
        Dim ButtonYLength As Single     ' Antal pixlar som knappen har i höjd
        Dim FontYLength As Single       ' Antal pixlar i höjd om en font
        Dim I As Integer                ' Loop counter

        FontYLength = CSng(GroupBox5.Font.Height / 2)
        yLengthRect = CSng(0.95 * GroupBox5.ClientRectangle.Height - FontYLength)
        XLengthRect = GroupBox5.ClientRectangle.Width

        yDeltaRect = CSng(yLengthRect / 5)
        ButtonYLength = CSng(yDeltaRect * 0.65)

        For I = 1 To 2
            DroppFormRadioButton(I).Height = ButtonYLength
            DroppFormRadioButton(I).Left = CInt((XLengthRect / 2!) * 0.15)
            DroppFormRadioButton(I).Top = CInt(CSng((yDeltaRect * I) - (yDeltaRect / 2!)))
        Next
    End Sub
    ''' <summary>
    ''' Tags " 1" and " 2" become DropType 1 and 2 in the click handler.
    ''' </summary>
    Private Sub CreateDropFormSelectRadioButtons()
        Dim i As Integer

        ReDim DroppFormRadioButton(2)             ' Antal radiobuttons som skall skapas.
        For i = 1 To 2
            DroppFormRadioButton(i) = New RadioButton              ' Skapa en radiobutton
            DroppFormRadioButton(i).Tag = Str(i)
            AddHandler DroppFormRadioButton(i).Click, AddressOf Me.HandleDynamicDroppFormRadioButtonClicked
            GroupBox5.Controls.Add(DroppFormRadioButton(i))
        Next
        DroppFormRadioButton(1).Text = "Rektangel"
        DroppFormRadioButton(2).Text = "Rund"
        PlaceDroppFormSelectRadioButtons()
    End Sub
    ''' <summary>
    ''' Recomputes whether the object can be applied and copies the result to both the Apply button
    ''' and Objectvalidated. Every check can only clear the flag, so one failed rule is enough. With
    ''' no object it exits before touching either, leaving their earlier state.
    ''' </summary>
    Private Sub ValidationCheck()


        Dim validated As Boolean = True

        If IsNothing(MyGrafikSprayObjekt) Then Exit Sub

        ' The position must lie inside BasicInfo.WorkArea, edges included.
        If MyGrafikSprayObjekt.XPosP < BasicInfo.WorkArea.Left Or MyGrafikSprayObjekt.XPosP > BasicInfo.WorkArea.Right Then validated = False
        If MyGrafikSprayObjekt.YPosP < BasicInfo.WorkArea.Top Or MyGrafikSprayObjekt.YPosP > BasicInfo.WorkArea.Bottom Then validated = False

        ' SigTyp must be 1 to 6, and the number range then depends on the type: regulators 1..8, L
        ' 1..20, A 1..500. Type 5 passes with any number.
        If MyGrafikSprayObjekt.SigTyp < 1 Or MyGrafikSprayObjekt.SigTyp > 6 Then validated = False
        If (MyGrafikSprayObjekt.SigTyp = 1 Or MyGrafikSprayObjekt.SigTyp = 2 Or MyGrafikSprayObjekt.SigTyp = 3) AndAlso (MyGrafikSprayObjekt.SigNummer < 1 Or MyGrafikSprayObjekt.SigNummer > 8) Then validated = False
        If MyGrafikSprayObjekt.SigTyp = 4 AndAlso (MyGrafikSprayObjekt.SigNummer < 1 Or MyGrafikSprayObjekt.SigNummer > 20) Then validated = False
        If MyGrafikSprayObjekt.SigTyp = 6 AndAlso (MyGrafikSprayObjekt.SigNummer < 1 Or MyGrafikSprayObjekt.SigNummer > ClassblockListor.maxA) Then validated = False

        ' Drop width, drop height, drop type and intensity must each be at least 1. The cone's
        ' widths, height and max level are not checked here.
        If MyGrafikSprayObjekt.DroppBredd < 1 Or MyGrafikSprayObjekt.DroppHöjd < 1 Then validated = False
        If MyGrafikSprayObjekt.DropType < 1 Then validated = False
        If MyGrafikSprayObjekt.Intensitet < 1 Then validated = False

        ApplyButton.Enabled = validated
        Objectvalidated = validated

    End Sub

    ''' <summary>
    ''' Recomputes the trapezoid, repaints the spray panel if it exists and refreshes all geometry
    ''' boxes from the object. It ends by focusing DummyTextBox. That moves focus out of whichever
    ''' text box was active and raises its LostFocus, which reruns its apply routine on the same
    ''' text.
    ''' </summary>
    Sub PopulatePosTextBoxesAndTrapetsoid()

        ' Uppdatera Positionsrutor

        If IsNothing(MyGrafikSprayObjekt) Then Exit Sub
        MyGrafikSprayObjekt.CalcTrapetsoidCoordinates()                ' Beräkna punkterna a trapertsen
        If Not IsNothing(MyGrafikSprayObjekt.SprayPanel) Then MyGrafikSprayObjekt.SprayPanel.Refresh()      ' Uppdatera skärm om panel finns
        XPosTextBox.Text = CStr(MyGrafikSprayObjekt.XPosP)
        YPosTextBox.Text = CStr(MyGrafikSprayObjekt.YPosP)
        BottomWidthTextBox.Text = CStr(MyGrafikSprayObjekt.BottomWidthP)
        HöjdTextBox.Text = CStr(MyGrafikSprayObjekt.HeightP)
        TopWidthTextBox.Text = CStr(MyGrafikSprayObjekt.TopWidthP)
        ' The max level is a percentage, shown with one decimal.
        MaxLevelTextBox.Text = FormatNumber(MyGrafikSprayObjekt.MaxLevelRel, 1)
        'Maxlevelrutan
        BottomIndexTextBox.Text = CStr(MyGrafikSprayObjekt.AIndex)
        'Indexrutan
        ActivateGroupBox4()
        DummyTextBox.Select()
    End Sub

    ''' <summary>
    ''' The max-level controls are enabled only when an A index drives the bottom level, that is,
    ''' when AIndex is above 0.
    ''' </summary>
    Sub ActivateGroupBox4()
        If MyGrafikSprayObjekt.AIndex > 0 Then

            Label9.Enabled = True
            MaxLevelTextBox.Enabled = True
            MaxLevelIncButton.Enabled = True
            MaxlevelDecButton.Enabled = True

        Else

            Label9.Enabled = False
            MaxLevelTextBox.Enabled = False
            MaxLevelIncButton.Enabled = False
            MaxlevelDecButton.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Receives the object to edit, or Nothing for a new spray. ThisObjectTag is recorded only for
    ''' a non-Nothing object, so a new spray keeps ObjectTag at -1.
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikSprayObjekt As ClassGrafikSpray, ByVal ThisObjectTag As Integer)


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Spara värden lokala variabler
        ValdBild = ThisBild

        If Not IsNothing(ThisGrafikSprayObjekt) Then
            MyGrafikSprayObjekt = ThisGrafikSprayObjekt
            ObjectTag = ThisObjectTag                        ' Spara objektets tag för senaste delete. Används för att kunna delete objektet och redigera utan ny.
        End If

    End Sub


    Private Sub BValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then ValidationCheck()
    End Sub

    ''' <summary>
    ''' Enter only revalidates; the typed number itself is read in LostFocus.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then ValidationCheck()
    End Sub

    ''' <summary>
    ''' Accepts whole L numbers from 1 to 10. CLng rounds, so "3.6" becomes 4. Any other input turns
    ''' the box red and leaves SigNummer at its last accepted value.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av l-värde

        TestText = LValueTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CLng(TestText)
            If Svar > 0 And Svar < 11 Then
                ' Writing the normalised text raises TextChanged, which also resets the background
                ' to white.
                LValueTextBox.Text = Str(Svar)
                MyGrafikSprayObjekt.SigNummer = Svar
            Else
                LValueTextBox.BackColor = Color.Red
            End If
        Else
            LValueTextBox.BackColor = Color.Red

        End If
        ValidationCheck()

    End Sub
    ''' <summary>
    ''' Any edit clears the red error colour; the value is checked again only on LostFocus.
    ''' </summary>
    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Draws the group border by hand in black, leaving a gap from x=10 to x=50 in the top line for
    ''' the title. The lines follow the box's client rectangle.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint

        Dim g As Graphics

        ' While the placement instructions are shown this group is hidden, so no border is drawn.
        If InfoPlaceLabel.Visible Then Exit Sub
        g = e.Graphics
        Dim PenKoord As New Pen(Color.Black, 1)
        g.DrawLine(PenKoord, 0, 5, 0, GroupBox1.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, 0, 5, 10, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, 50, 5, GroupBox1.ClientRectangle.Width - 2, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, GroupBox1.ClientRectangle.Width - 2, 5, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2, 0, GroupBox1.ClientRectangle.Height - 2)
        PenKoord.Dispose()

    End Sub

    ''' <summary>
    ''' Enter is swallowed so the text box does not beep, and the form then revalidates. The typed
    ''' number is read only in LostFocus.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If
    End Sub
    ''' <summary>
    ''' Accepts A numbers from 1 to 499, handled like the L box: rounded and rewritten with a
    ''' leading space, or else marked red and ignored.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av A-värde

        TestText = AValueTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CLng(TestText)
            If Svar > 0 And Svar < 500 Then
                AValueTextBox.Text = Str(Svar)
                MyGrafikSprayObjekt.SigNummer = Svar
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
    ''' Same hand-drawn border as GroupBox1, with the title gap widened to x=10..102 for the longer
    ''' heading.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint

        Dim g As Graphics

        If InfoPlaceLabel.Visible Then Exit Sub

        g = e.Graphics
        Dim PenKoord As New Pen(Color.Black, 1)
        g.DrawLine(PenKoord, 0, 5, 0, GroupBox2.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, 0, 5, 10, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, 102, 5, GroupBox2.ClientRectangle.Width - 2, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, GroupBox2.ClientRectangle.Width - 2, 5, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2)
        PenKoord.Dispose()
    End Sub

    ''' <summary>
    ''' Border for the spray-area group, with a title gap from x=5 to 85. It is drawn even while the
    ''' instructions are visible, because this group stays shown.
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint
        Dim g As Graphics

        Dim PenKoord As New Pen(Color.Black, 1)

        g = e.Graphics
        g.DrawLine(PenKoord, 0, 5, 0, GroupBox3.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, 0, 5, 5, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, 85, 5, GroupBox3.ClientRectangle.Width - 2, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, GroupBox3.ClientRectangle.Width - 2, 5, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2, 0, GroupBox3.ClientRectangle.Height - 2)
        PenKoord.Dispose()
    End Sub
    ''' <summary>
    ''' Same border, with a title gap from x=5 to 70.
    ''' </summary>
    Private Sub GroupBox4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox4.Paint
        Dim g As Graphics
        Dim PenKoord As New Pen(Color.Black, 1)

        g = e.Graphics
        g.DrawLine(PenKoord, 0, 5, 0, GroupBox4.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, 0, 5, 5, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, 70, 5, GroupBox4.ClientRectangle.Width - 2, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, GroupBox4.ClientRectangle.Width - 2, 5, GroupBox4.ClientRectangle.Width - 2, GroupBox4.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, GroupBox4.ClientRectangle.Width - 2, GroupBox4.ClientRectangle.Height - 2, 0, GroupBox4.ClientRectangle.Height - 2)
        PenKoord.Dispose()

    End Sub
    Private Sub GroupBox5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox5.Paint
        Dim g As Graphics

        Dim PenKoord As New Pen(Color.Black, 1)

        g = e.Graphics
        g.DrawLine(PenKoord, 0, 5, 0, GroupBox5.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, 0, 5, 5, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, 70, 5, GroupBox5.ClientRectangle.Width - 2, 5)               'Del av vänsterlinjen
        g.DrawLine(PenKoord, GroupBox5.ClientRectangle.Width - 2, 5, GroupBox5.ClientRectangle.Width - 2, GroupBox5.ClientRectangle.Height - 2)
        g.DrawLine(PenKoord, GroupBox5.ClientRectangle.Width - 2, GroupBox5.ClientRectangle.Height - 2, 0, GroupBox5.ClientRectangle.Height - 2)
        PenKoord.Dispose()
    End Sub


    ''' <summary>
    ''' Moving the window refreshes all five groups so their hand-drawn borders are repainted in
    ''' full, then sets TopMost again.
    ''' </summary>
    Private Sub GrafikSprayFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        'Rita om grrupperingsboxarna med linjer 


        GroupBox1.Refresh()
        GroupBox2.Refresh()
        GroupBox3.Refresh()
        GroupBox4.Refresh()
        GroupBox5.Refresh()
        'Forcera formen till topposition.
        Me.TopMost = True


    End Sub

    ''' <summary>
    ''' Enter applies the X value at once. If the object then validates, the trapezoid and boxes are
    ''' refreshed and the spray panel is resized and moved to the new position. Without Enter the
    ''' value is still applied in LostFocus, but the panel is not moved.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            'Din som finns kod här vid KeyEnter
            e.SuppressKeyPress = True
            XposApply()                 ' Applicera ifyllt X-pos värde

            If Objectvalidated Then
                PopulatePosTextBoxesAndTrapetsoid()
                MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
                MyGrafikSprayObjekt.PlaceSprayPanel(MyGrafikSprayObjekt.XPosP, MyGrafikSprayObjekt.YPosP)
            End If


        End If

    End Sub

    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        XposApply()
    End Sub
    ''' <summary>
    ''' Accepts X only inside WorkArea.Left..Right, and CInt rounds fractional input. Text that is
    ''' out of range or not numeric turns the box red and keeps the previous XPosP.
    ''' </summary>
    Private Sub XposApply()

        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av X-position

        TestText = XPosTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar >= BasicInfo.WorkArea.Left And Svar <= BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(Svar)
                MyGrafikSprayObjekt.XPosP = Svar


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
    ''' Apply converts the spray area to pixels, builds the temporary spray panel and shows it
    ''' blinking on the main form. The input groups are then hidden behind the instruction label and
    ''' OK becomes available. Focus goes to DummyTextBox so the arrow keys nudge the panel.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        ValidationCheck()

        ' Validated again right before use, so Apply does nothing on a failing object.
        If Objectvalidated = True Then

            ' Konvertera sprayarea till pixelantal
            MyGrafikSprayObjekt.ConvertSprayAreaToPixels()

            ' Initiera spraypanel. 
            MyGrafikSprayObjekt.InitiateSprayPanel()

            ' The panel becomes a child of the main form so it is drawn over the page; Cancel and
            ' OK remove it again.
            HuvudFormulär.Controls.Add(MyGrafikSprayObjekt.SprayPanel)
            StartBlinkTimer()
            OKButton.Enabled = True
            HideControls()
            DummyTextBox.Select()
        End If


    End Sub

    ''' <summary>
    ''' While BlinkState on the object stays True the timer keeps blinking. Once it is False, the
    ''' next tick hides the panel and stops the timer.
    ''' </summary>
    Sub StartBlinkTimer()

        BlinkTimer.Enabled = True
        MyGrafikSprayObjekt.BlinkState = True

    End Sub

    ''' <summary>
    ''' Hides the two selection groups and shows the instruction label. The label belongs to
    ''' GroupBox1 in the designer, so it is reparented to the form; otherwise it would stay hidden
    ''' along with that group.
    ''' </summary>
    Private Sub HideControls()
        GroupBox1.Visible = False
        GroupBox2.Visible = False

        InfoPlaceLabel.Visible = True
        InfoPlaceLabel.Parent = Me                  ' Placerainfoblockettpå sig själv så inte formen 1 använder den.
        InfoPlaceLabel.BringToFront()

    End Sub

    ''' <summary>
    ''' Draws a fixed trapezoid in Panel1 as a preview of the spray colour, using the object's
    ''' polygon pen: the top runs from 35 to 55 at y=5, the bottom from 10 to 80 at y=120. Drawing
    ''' done through CreateGraphics is not kept, so Panel1_Paint calls this again on every repaint.
    ''' </summary>
    Sub DrawPolygonPoint()

        Dim A, B, C, D As Point
        A = New Point(35, 5)
        B = New Point(55, 5)
        C = New Point(80, 120)
        D = New Point(10, 120)
        Dim Punkte() As Point = {A, B, C, D}

        Using pg As Graphics = Panel1.CreateGraphics
            pg.DrawPolygon(MyGrafikSprayObjekt.SprayPolygonPen, Punkte)
        End Using

    End Sub
    ''' <summary>
    ''' Draws the drop preview in DropPanel. xCenter and yCenter are the top-left corner that
    ''' centres the drop. For the 46x43 panel and a 10x6 drop that is CInt(23-5) = 18 and
    ''' CInt(21.5-3) = CInt(18.5) = 18, because CInt rounds halves to even.
    ''' </summary>
    Sub DrawDropType()

        Dim xCenter As Integer            ' Centrum x
        Dim yCenter As Integer
        Dim xLength As Integer
        Dim yLength As Integer

        Dim g As Graphics       'Grafikobjekt
        Dim b As Bitmap

        xLength = DropPanel.Width
        yLength = DropPanel.Height
        xCenter = CInt(xLength / 2.0 - MyGrafikSprayObjekt.DroppBredd / 2.0)
        yCenter = CInt(yLength / 2.0 - MyGrafikSprayObjekt.DroppHöjd / 2.0)

        'Ställ in grafikkontrollverktyg

        MyGrafikSprayObjekt.SprayDrawDropBrush = New SolidBrush(MyGrafikSprayObjekt.SprayColor)
        ' Pen for the one-pixel line drawn when the drop is too thin to fill.
        Dim Mpen As New Pen(MyGrafikSprayObjekt.SprayColor)


        'Rita bilden

        Dim OldImage As Image = DropPanel.BackgroundImage
        DropPanel.BackgroundImage = Nothing
        If Not IsNothing(OldImage) Then OldImage.Dispose()
        DropPanel.Refresh()

        ' When both sides are above 1 pixel, a filled rectangle or ellipse is drawn straight on
        ' the panel surface after Refresh has cleared the previous drawing.
        If MyGrafikSprayObjekt.DroppBredd > 1 And MyGrafikSprayObjekt.DroppHöjd > 1 Then
            DropPanel.Refresh()
            Using pg As Graphics = DropPanel.CreateGraphics
                If MyGrafikSprayObjekt.DropType = 1 Then           'Droppform rektangel
                    pg.FillRectangle(MyGrafikSprayObjekt.SprayDrawDropBrush, xCenter, yCenter, MyGrafikSprayObjekt.DroppBredd, MyGrafikSprayObjekt.DroppHöjd)
                Else                                                    'Droppform rund
                    pg.FillEllipse(MyGrafikSprayObjekt.SprayDrawDropBrush, xCenter, yCenter, MyGrafikSprayObjekt.DroppBredd, MyGrafikSprayObjekt.DroppHöjd)
                End If
            End Using
        Else                                                    ' Bredd mindre än 2 pixlar
            '   Rita en linje istället

            b = New Bitmap(xLength, yLength)
            g = Graphics.FromImage(b)

            ' Width 1 gives a vertical line; any other width here gives a horizontal one. For a
            ' 1x8 drop, xCenter = CInt(22.5) = 22 and yCenter = CInt(17.5) = 18, so the line runs
            ' at x=22 from y=14 to y=25. It is drawn into a bitmap used as BackgroundImage, so it
            ' survives repaints.
            If MyGrafikSprayObjekt.DroppBredd = 1 Then                 ' Vertikal linje
                g.DrawLine(Mpen, xCenter, yCenter - CInt(MyGrafikSprayObjekt.DroppHöjd / 2), xCenter, yCenter + MyGrafikSprayObjekt.DroppHöjd - 1)
                DropPanel.BackgroundImage = b

            Else                                                        'Horizontell linje
                g.DrawLine(Mpen, xCenter - CInt(MyGrafikSprayObjekt.DroppBredd / 2), yCenter, xCenter + MyGrafikSprayObjekt.DroppBredd - 1, yCenter)
                DropPanel.BackgroundImage = b
            End If
            g.Dispose()
        End If
        Mpen.Dispose()
    End Sub

    ''' <summary>
    ''' Tooltips for the bottom-level and update-rate fields. The max-level text is put on both the
    ''' box and its label.
    ''' </summary>
    Sub SetToolTips()
        'Set up ToolTip text for object
        Dim TipText As String                                                 'Sträng med ToolTIp , meddelanden till användaren

        TipText = "Om värdet är större än 0, styr värdet av A() hur långt ner spraykonen når. Används t.ex i en tank med nivåstapel."
        ToolTip1.SetToolTip(Me.BottomIndexTextBox, TipText)

        TipText = "Sätt nivån till samma som högsta nivån för nivåstapeln som är placerad under spraykonen !"
        ToolTip1.SetToolTip(Me.MaxLevelTextBox, TipText)
        ToolTip1.SetToolTip(Me.Label9, TipText)

        TipText = "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)"
        ToolTip1.SetToolTip(Me.UpdateRateTextBox, TipText)

        TipText = "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eget val av uppdateringstid. (Standardtid ställs in under huvudmeny-inställningar-Tider)"
        ToolTip1.SetToolTip(Me.OwnTimerUsedCheckBox, TipText)

    End Sub
    ''' <summary>
    ''' With the designer interval of 500 ms, the panel alternates between the spray colour and
    ''' transparent, one full blink per second. Nothing happens until the object has a panel.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick

        If IsNothing(MyGrafikSprayObjekt.SprayPanel) Then Exit Sub


        BlinkStatus = Not (BlinkStatus)

        If MyGrafikSprayObjekt.BlinkState = False Then

            MyGrafikSprayObjekt.SprayPanel.BackColor = Color.Transparent            ' Göm panelen
            BlinkTimer.Enabled = False                              ' stäng av timern, Räknaren använder asynkron delegate och måste avbrytas specifikt.
        Else
            If BlinkStatus = True Then
                MyGrafikSprayObjekt.SprayPanel.BackColor = MyGrafikSprayObjekt.SprayColor
            Else
                MyGrafikSprayObjekt.SprayPanel.BackColor = Color.Transparent
            End If
        End If

    End Sub

    ''' <summary>
    ''' The arrow keys on the hidden DummyTextBox move the spray panel one pixel per press, and Up
    ''' lowers Y because screen Y grows downward. Every key, arrow or not, refreshes the boxes and
    ''' returns focus here, so repeated presses keep nudging the panel.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DummyTextBox.KeyDown

        Dim positiondata As String
        Dim MoveVar As Boolean = False

        Select Case e.KeyCode

            Case Keys.Right
                MyGrafikSprayObjekt.XPosP = MyGrafikSprayObjekt.XPosP + 1
                MyGrafikSprayObjekt.PlaceSprayPanel(MyGrafikSprayObjekt.XPosP, MyGrafikSprayObjekt.YPosP)
                e.Handled = True

            Case Keys.Left
                MyGrafikSprayObjekt.XPosP = MyGrafikSprayObjekt.XPosP - 1
                MyGrafikSprayObjekt.PlaceSprayPanel(MyGrafikSprayObjekt.XPosP, MyGrafikSprayObjekt.YPosP)
                e.Handled = True

            Case Keys.Up
                MyGrafikSprayObjekt.YPosP = MyGrafikSprayObjekt.YPosP - 1
                MyGrafikSprayObjekt.PlaceSprayPanel(MyGrafikSprayObjekt.XPosP, MyGrafikSprayObjekt.YPosP)
                e.Handled = True

            Case Keys.Down
                MyGrafikSprayObjekt.YPosP = MyGrafikSprayObjekt.YPosP + 1
                MyGrafikSprayObjekt.PlaceSprayPanel(MyGrafikSprayObjekt.XPosP, MyGrafikSprayObjekt.YPosP)
                e.Handled = True

        End Select

        PopulatePosTextBoxesAndTrapetsoid()
        DummyTextBox.Select()

    End Sub

    ''' <summary>
    ''' Same flow as for X: Enter applies the value, and a valid object gets its panel resized and
    ''' moved.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            'Din som finns kod här vid KeyEnter
            e.SuppressKeyPress = True
            YposApply()
            If Objectvalidated Then
                PopulatePosTextBoxesAndTrapetsoid()
                MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
                MyGrafikSprayObjekt.PlaceSprayPanel(MyGrafikSprayObjekt.XPosP, MyGrafikSprayObjekt.YPosP)
            End If

        End If
    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        YposApply()
    End Sub
    ''' <summary>
    ''' Y only has to be 0 or more here. ValidationCheck afterwards disables Apply for a Y outside
    ''' WorkArea. Unlike X, the text is not rewritten and stays as typed.
    ''' </summary>
    Private Sub YposApply()
        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av Y-position

        TestText = YPosTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar >= 0 Then
                MyGrafikSprayObjekt.YPosP = Svar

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
    ''' OK stores the edit. Blinking stops, an edited object first has its old list entry deleted by
    ''' tag, and the object is converted to relative coordinates and added to the current page's
    ''' list. The temporary panel is removed, then the last list entry gets a permanent panel and is
    ''' written back to the same slot before the form closes.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        Dim ObjectCount As Integer
        Dim mySprayObject As ClassGrafikSpray

        ' Slå av blinktimer
        BlinkTimer.Enabled = False

        ' Only an object opened for editing has a tag of 0 or more; a new spray skips the delete.
        If ObjectTag >= 0 Then
            Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)                         ' Ta bort befintligt grafikobjekt om det ändrades av användare.
        End If

        MyGrafikSprayObjekt.ConvertSprayAreaToRel()                             'Konvertera Panel koordinater till oberoende koordinateer.
        Grafik.AddSprayObjectToList(MyGrafikSprayObjekt, BasicInfo.VBild)              'Lägga till grafikobjekt till lista med grafikobjekt.

        HuvudFormulär.Controls.Remove(MyGrafikSprayObjekt.SprayPanel)           ' Tag bort temporär spraypanel från skärmen och
        ' skapa en ny ordinarie.
        ObjectCount = Grafik.Grafiklista(BasicInfo.VBild).Count

        With Grafik
            ' The entry at index ObjectCount - 1, the last one in the list, is the one given the
            ' permanent panel.
            mySprayObject = CType(.Grafiklista(BasicInfo.VBild)(ObjectCount - 1), ClassGrafikSpray)
            .CreateAndPlaceSprayPanel(mySprayObject)  'Skapa spraypanel
            .Grafiklista(BasicInfo.VBild)(ObjectCount - 1) = mySprayObject
        End With

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Enter applies the bottom width. If the object is valid, the trapezoid is refreshed and the
    ''' panel is resized without being moved.
    ''' </summary>
    Private Sub BottomWidthTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BottomWidthTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Du kan skriva kod här som skall utföras vid KeyEnter
            e.SuppressKeyPress = True
            BreddApply()
            If Objectvalidated Then
                PopulatePosTextBoxesAndTrapetsoid()
                MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
            End If
        End If

    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomWidthTextBox.LostFocus
        BreddApply()
    End Sub
    ''' <summary>
    ''' The bottom width may be 0 or more, so a cone that ends in a point is allowed. Negative or
    ''' non-numeric text turns the box red.
    ''' </summary>
    Private Sub BreddApply()
        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av bredd undersida

        TestText = BottomWidthTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar >= 0 Then
                MyGrafikSprayObjekt.BottomWidthP = Svar

            Else
                BottomWidthTextBox.BackColor = Color.Red
            End If
        Else
            BottomWidthTextBox.BackColor = Color.Red

        End If
        ValidationCheck()

    End Sub

    Private Sub BreddTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomWidthTextBox.TextChanged
        BottomWidthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Stops at 0: from width 1 a press gives 0, and at 0 nothing changes. The panel is resized
    ''' before the boxes are refreshed.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click

        If MyGrafikSprayObjekt.BottomWidthP < 1 Then Exit Sub
        MyGrafikSprayObjekt.BottomWidthP = MyGrafikSprayObjekt.BottomWidthP - 1
        MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
        PopulatePosTextBoxesAndTrapetsoid()


    End Sub

    ''' <summary>
    ''' There is no upper limit; each press widens the bottom by one pixel.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikSprayObjekt.BottomWidthP = MyGrafikSprayObjekt.BottomWidthP + 1
        MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
        PopulatePosTextBoxesAndTrapetsoid()
    End Sub

    ''' <summary>
    ''' Height grows by one pixel per press. Down stops at 0 in the same way that Left does for the
    ''' width.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        MyGrafikSprayObjekt.HeightP = MyGrafikSprayObjekt.HeightP + 1
        MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
        PopulatePosTextBoxesAndTrapetsoid()
    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        If MyGrafikSprayObjekt.HeightP < 1 Then Exit Sub
        MyGrafikSprayObjekt.HeightP = MyGrafikSprayObjekt.HeightP - 1
        MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
        PopulatePosTextBoxesAndTrapetsoid()
    End Sub


    ''' <summary>
    ''' The top width goes through ConvertSprayAreaToRel instead of resizing the panel, unlike the
    ''' bottom width and the height.
    ''' </summary>
    Private Sub TopWidthTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TopWidthTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Du kan skriva kod här som skall utföras vid KeyEnter
            e.SuppressKeyPress = True
            RecWidthApply()
            If Objectvalidated Then
                MyGrafikSprayObjekt.ConvertSprayAreaToRel()
                PopulatePosTextBoxesAndTrapetsoid()
            End If

        End If

    End Sub
    Private Sub RecWidthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopWidthTextBox.LostFocus
        RecWidthApply()
    End Sub
    ''' <summary>
    ''' The top width must be at least 1, unlike the bottom width, which may be 0.
    ''' </summary>
    Private Sub RecWidthApply()

        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av bredd översida

        TestText = TopWidthTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar > 0 Then
                MyGrafikSprayObjekt.TopWidthP = Svar

            Else
                TopWidthTextBox.BackColor = Color.Red
            End If
        Else
            TopWidthTextBox.BackColor = Color.Red

        End If
        ValidationCheck()

    End Sub

    ''' <summary>
    ''' Clicking the colour preview opens the colour dialog preset to the current colour. Only OK in
    ''' the dialog stores the new colour, updates the object's colour and redraws the preview.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click

        ColorDialog1.Color = MyGrafikSprayObjekt.SprayColor

        If ColorDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            'Register Change
            MyGrafikSprayObjekt.SprayColor = ColorDialog1.Color
            MyGrafikSprayObjekt.SetSprayColor()
            DrawPolygonPoint()
        End If

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        DrawPolygonPoint()
    End Sub

    ''' <summary>
    ''' Stops at 1, so this button cannot take the top width below the lower bound RecWidthApply
    ''' accepts.
    ''' </summary>
    Private Sub TopWidthDecButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopWIdthDecButton.Click
        If MyGrafikSprayObjekt.TopWidthP <= 1 Then Exit Sub

        MyGrafikSprayObjekt.TopWidthP = MyGrafikSprayObjekt.TopWidthP - 1
        MyGrafikSprayObjekt.ConvertSprayAreaToRel()
        PopulatePosTextBoxesAndTrapetsoid()

    End Sub

    Private Sub TopWIdthIncButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TopWIdthIncButton.Click
        MyGrafikSprayObjekt.TopWidthP = MyGrafikSprayObjekt.TopWidthP + 1
        MyGrafikSprayObjekt.ConvertSprayAreaToRel()
        PopulatePosTextBoxesAndTrapetsoid()

    End Sub

    ''' <summary>
    ''' Accepts an A index from 0 to 500 for the bottom level. 0 means no index and disables the
    ''' max-level controls. Invalid text turns the box red and keeps the old AIndex.
    ''' </summary>
    Private Sub BottomIndexTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomIndexTextBox.LostFocus

        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av A-index för bottennivå

        TestText = BottomIndexTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar <= 500 And Svar >= 0 Then
                BottomIndexTextBox.Text = Str(Svar)
                MyGrafikSprayObjekt.AIndex = Svar

            Else
                BottomIndexTextBox.BackColor = Color.Red
            End If
        Else
            BottomIndexTextBox.BackColor = Color.Red

        End If
        ActivateGroupBox4()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke but only reflects the stored AIndex, since the new text is not read
    ''' until LostFocus.
    ''' </summary>
    Private Sub BottomIndexTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BottomIndexTextBox.TextChanged
        BottomIndexTextBox.BackColor = Color.White
        ActivateGroupBox4()
    End Sub

    Private Sub MaxLevelTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaxLevelTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            'Din som finns kod här vid KeyEnter
            e.SuppressKeyPress = True
            MaxLevelApply()
            If Objectvalidated Then
                MyGrafikSprayObjekt.ConvertSprayAreaToRel()
                PopulatePosTextBoxesAndTrapetsoid()
            End If
        End If

    End Sub
    Private Sub MaxLevelTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxLevelTextBox.LostFocus
        MaxLevelApply()
    End Sub

    ''' <summary>
    ''' The max level is a percentage from 0 to 100 of the cone height, stored both as the
    ''' percentage and in pixels. 75% of a 120-pixel height gives MaxlevelP 90, and 33.3% of 100
    ''' gives CInt(33.3) = 33.
    ''' </summary>
    Private Sub MaxLevelApply()
        Dim TestText As String
        Dim Svar As Single

        'Kontroll och inläsning av maxnivå

        TestText = MaxLevelTextBox.Text

        If IsNumeric(TestText) Then
            Svar = CSng(TestText)
            If Svar >= 0 And Svar <= 100 Then
                MyGrafikSprayObjekt.MaxLevelRel = Svar
                MyGrafikSprayObjekt.MaxlevelP = CInt(CSng(Svar / 100) * MyGrafikSprayObjekt.HeightP)

                MyGrafikSprayObjekt.ConvertSprayAreaToRel()
                PopulatePosTextBoxesAndTrapetsoid()

            Else
                MaxLevelTextBox.BackColor = Color.Red
            End If
        Else
            MaxLevelTextBox.BackColor = Color.Red

        End If
        ValidationCheck()
    End Sub


    Private Sub MaxLevelTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxLevelTextBox.TextChanged
        MaxLevelTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Steps MaxlevelP by one pixel without setting MaxLevelRel here, then converts to relative
    ''' coordinates and refreshes the boxes.
    ''' </summary>
    Private Sub MaxLevelIncButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxLevelIncButton.Click
        MyGrafikSprayObjekt.MaxlevelP = MyGrafikSprayObjekt.MaxlevelP + 1
        MyGrafikSprayObjekt.ConvertSprayAreaToRel()
        PopulatePosTextBoxesAndTrapetsoid()
    End Sub

    ''' <summary>
    ''' Stops at 1 pixel.
    ''' </summary>
    Private Sub MaxlevelDecButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxlevelDecButton.Click
        If MyGrafikSprayObjekt.MaxlevelP <= 1 Then Exit Sub

        MyGrafikSprayObjekt.MaxlevelP = MyGrafikSprayObjekt.MaxlevelP - 1
        MyGrafikSprayObjekt.ConvertSprayAreaToRel()
        PopulatePosTextBoxesAndTrapetsoid()

    End Sub

    ''' <summary>
    ''' The drop width must be a whole number of at least 1. The preview is redrawn even when the
    ''' input was rejected, showing the unchanged drop.
    ''' </summary>
    Private Sub DroppBreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DroppBreddTextBox.LostFocus

        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av droppbredd

        TestText = DroppBreddTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar >= 1 Then
                DroppBreddTextBox.Text = Str(Svar)
                MyGrafikSprayObjekt.DroppBredd = Svar

            Else
                DroppBreddTextBox.BackColor = Color.Red
            End If
        Else
            DroppBreddTextBox.BackColor = Color.Red

        End If

        ValidationCheck()
        DrawDropType()
    End Sub

    Private Sub DroppBreddTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DroppBreddTextBox.TextChanged
        DroppBreddTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Same rule for the drop height: at least 1, then revalidate and redraw the preview.
    ''' </summary>
    Private Sub DroppHöjdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DroppHöjdTextBox.LostFocus
        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av dropphöjd

        TestText = DroppHöjdTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar >= 1 Then
                DroppHöjdTextBox.Text = Str(Svar)
                MyGrafikSprayObjekt.DroppHöjd = Svar

            Else
                DroppHöjdTextBox.BackColor = Color.Red
            End If
        Else
            DroppHöjdTextBox.BackColor = Color.Red

        End If

        ValidationCheck()
        DrawDropType()

    End Sub

    Private Sub DroppHöjdTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DroppHöjdTextBox.TextChanged
        DroppHöjdTextBox.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' Intensity must be at least 1; it does not change the preview.
    ''' </summary>
    Private Sub IntensitetTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntensitetTextBox.LostFocus
        Dim TestText As String
        Dim Svar As Integer

        'Kontroll och inläsning av intensitet

        TestText = IntensitetTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CInt(TestText)
            If Svar >= 1 Then
                IntensitetTextBox.Text = Str(Svar)
                MyGrafikSprayObjekt.Intensitet = Svar

            Else
                IntensitetTextBox.BackColor = Color.Red
            End If
        Else
            IntensitetTextBox.BackColor = Color.Red

        End If

        ValidationCheck()

    End Sub

    Private Sub IntensitetTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntensitetTextBox.TextChanged
        IntensitetTextBox.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' The comment is written to the object on every keystroke, so it needs no apply step.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikSprayObjekt.Comment = CommentTextBox.Text
    End Sub

    ''' <summary>
    ''' Enter applies the height; if the object is valid, the boxes are refreshed and the panel is
    ''' resized.
    ''' </summary>
    Private Sub HöjdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HöjdTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            HöjdApply()
            If Objectvalidated Then
                PopulatePosTextBoxesAndTrapetsoid()
                MyGrafikSprayObjekt.SizeSprayPanel(MyGrafikSprayObjekt)
            End If
        End If
    End Sub

    Private Sub HöjdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HöjdTextBox.LostFocus
        HöjdApply()
    End Sub
    ''' <summary>
    ''' The height must be above 0. It is written to both YLengthP and HeightP before converting to
    ''' relative coordinates.
    ''' </summary>
    Private Sub HöjdApply()
        Dim TestText As String
        Dim Svar As Integer

        ' Kontroll inläsning av höjd

        TestText = HöjdTextBox.Text
        If IsNumeric(TestText) = True Then
            Svar = CInt(TestText)
            If Svar > 0 Then
                MyGrafikSprayObjekt.YLengthP = Svar
                MyGrafikSprayObjekt.HeightP = Svar
                MyGrafikSprayObjekt.ConvertSprayAreaToRel()

            Else
                HöjdTextBox.BackColor = Color.Red
            End If
        Else
            HöjdTextBox.BackColor = Color.Red

        End If
        ValidationCheck()

    End Sub

    Private Sub HöjdTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HöjdTextBox.TextChanged
        HöjdTextBox.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' Stores the checkbox state, then reruns PopulateForm, which enables or disables the rate box
    ''' to match.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged

        'Register Change
        MyGrafikSprayObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked

        PopulateForm()

    End Sub

    ''' <summary>
    ''' The update rate must be a number above 0, and fractions are allowed. Str rewrites the text,
    ''' so "2.5" becomes " 2.5". The rate plays no part in ValidationCheck.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus

        Dim TestText As String
        Dim Svar As Single

        'Kontroll och inläsning av uppdateringshastighet

        TestText = UpdateRateTextBox.Text
        If IsNumeric(TestText) Then
            Svar = CSng(TestText)
            If Svar > 0 Then
                UpdateRateTextBox.Text = CStr(Svar)          ' Sätt kontrollfältet till siffra, Tar bort ev tecken.
                MyGrafikSprayObjekt.UpdateRate = Svar     'Spara siffra i cellen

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

End Class
