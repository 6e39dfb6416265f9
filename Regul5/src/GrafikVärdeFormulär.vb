''' <summary>
''' Edits one ClassGrafikVärde value display for a graphics page. The constructor receives the
''' object to edit and its list tag; if no object is passed, Load creates a new one, and every
''' control writes its value straight into that shared object. Load builds the signal-type and
''' controller radio buttons at run time, fills the controls from the object and runs
''' ValidationCheck, which is rerun after each edit and decides from the object's fields alone
''' whether Verkställ is enabled. Verkställ puts a blinking preview label on HuvudFormulär, which
''' the user nudges with the arrow keys through the borderless TextBox1 or places by typing X/Y
''' values. OK replaces the page's list entry and draws the final label, while Avbryt removes the
''' preview and redraws the page; both dispose the form, and its Disposed handler clears
''' Grafik.EditFormOpen and stores the form position for the next Load.
''' </summary>
Public Class GrafikVärdeFormulär
    ''' <summary>
    ''' Signal-type buttons, filled at indexes 1 to 6 so that the index equals SigTyp; element 0
    ''' stays empty.
    ''' </summary>
    Private ValueRadioButton() As RadioButton
    ''' <summary>
    ''' Controller buttons at indexes 1 to 8, so that the index equals SigNummer for signal types 1
    ''' to 3.
    ''' </summary>
    Private RegRadioButton() As RadioButton
    ''' <summary>
    ''' Page number passed to the constructor; it is used only in the window title.
    ''' </summary>
    Private ValdBild As Integer
    Private MyGrafikVärdeObjekt As ClassGrafikVärde
    ''' <summary>
    ''' Result of the last ValidationCheck. Verkställ and the Enter handlers of the position boxes
    ''' read it instead of rechecking.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' Stays -1 when no object was passed in, which marks a new object; OK deletes the old list
    ''' entry only when this is 0 or more.
    ''' </summary>
    Private ObjectTag As Integer = -1

    Private Sub AvbrytButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        ' Only the preview label added by Verkställ is removed; the page is then cleared and
        ' rebuilt from the stored list, so an edited object shows again with its saved settings.
        HuvudFormulär.Controls.Remove(MyGrafikVärdeObjekt.VärdeLabel)
        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)  'Lägger till objekten beroende på om de finns eller ej.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs for both Avbryt and OK, since both end with Me.Dispose, so the edit flag is always
    ''' reset and the position is kept for the next Load.
    ''' </summary>
    Private Sub GrafikVärdeFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location
    End Sub

    Private Sub GrafikVärdeFormulär_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub GrafikVärdeFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub GrafikVärdeFormulär_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
    End Sub

    Private Sub GrafikVärdeFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the position saved by the Disposed handler, so each new edit dialog opens where
        ' the last one closed.
        Me.Location = Grafik.EditFormPos

        ' A new object is needed before the radio buttons are built, because
        ' CreateMValueSelectRadioButtons reads SigTyp and SigNummer from it.
        If IsNothing(MyGrafikVärdeObjekt) Then
            MyGrafikVärdeObjekt = New ClassGrafikVärde()
        End If

        'Identifierar och placerar ut Alternativvalsknappar för val av börvärde mm 
        CreateMValueSelectRadioButtons()

        'Identifierar och placerar ut Alternativvalsknappar för val av regulatornummer
        Call CreateRegValueSelectRadioButtons()

        ' Str puts a leading space before a positive number, so the page number is separated from
        ' the preceding word.
        Me.Text = "Värdesvisning på Bild " & Str(ValdBild) & BildEgenskaper(ValdBild).ÖverskriftText

        ' Must come after both Create calls, because PopulateForm indexes ValueRadioButton and
        ' RegRadioButton by the stored SigTyp and SigNummer.
        Call PopulateForm()

        ' Both buttons start disabled; the ValidationCheck below re-enables Verkställ if the
        ' loaded object passes, and OK is enabled only after Verkställ has placed a preview.
        ApplyButton.Enabled = False
        OKButton.Enabled = False

        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False
        ' TextBox1 is made to blend into the form background; it only serves as the focus target
        ' whose KeyDown moves the preview label.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = Me.BackColor

        'Nolla färgen för etiketten
        ColorLabel.Text = ""

        ' Runs on the values just loaded, so an existing valid object can be applied at once.
        Call ValidationCheck()

        GrafikListaFormulär.Dispose()

        ' Keeps the dialog above HuvudFormulär while the user works with the preview label there.
        Me.TopMost = True

        Me.Activate()

        Grafik.EditFormOpen = True

        CommentTextBox.Text = MyGrafikVärdeObjekt.Comment


        'Ställer in Ballongtips
        Me.SetToolTips()

    End Sub

    ''' <summary>
    ''' Builds the six signal-type buttons inside GroupBox1, all wired to one click handler. Each
    ''' button's Tag holds its number, and that number becomes SigTyp.
    ''' </summary>
    Private Sub CreateMValueSelectRadioButtons()

        Dim LoopCounter As Integer

        ' ReDim of 6 gives indexes 0 to 6; only 1 to 6 are filled.
        ReDim ValueRadioButton(6)

        For LoopCounter = 1 To 6
            ValueRadioButton(LoopCounter) = New RadioButton
            ' Str gives the number with a leading space, for example " 3"; CInt in the click
            ' handler reads it back as 3.
            ValueRadioButton(LoopCounter).Tag = Str(LoopCounter)
            ValueRadioButton(LoopCounter).AutoSize = True
            AddHandler ValueRadioButton(LoopCounter).Click, AddressOf HandleDynamicRadioButtonClicked
            GroupBox1.Controls.Add(ValueRadioButton(LoopCounter))
        Next LoopCounter

        ValueRadioButton(1).Text = "Börvärde"
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(5).Text = "B()"
        ValueRadioButton(6).Text = "A()"

        ' Positioning runs after all buttons exist and before SetValueTextBoxes, whose visibility
        ' changes apply to the boxes placed here.
        Call PlaceSigTypRadioButtons()  ' Placerar ut radioknapparna
        SetValueTextBoxes(MyGrafikVärdeObjekt.SigTyp, MyGrafikVärdeObjekt.SigNummer)
    End Sub

    ' This routine handles the Click event for any radio button that was added
    ' to the group box in this form. 
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As Object, _
        ByVal e As EventArgs)

        ' Get the radio button that was clicked.
        Dim rb As RadioButton = DirectCast(sender, RadioButton)

        ' Get a number from the RadioButton's Tag property.
        Dim number_is As Integer = CInt(rb.Tag)

        ' Only the type changes. SigNummer keeps its old meaning, so a value of 250 left over from
        ' B() fails validation after a switch to Börvärde until a controller button is clicked.
        MyGrafikVärdeObjekt.SigTyp = number_is

        SetValueTextBoxes(MyGrafikVärdeObjekt.SigTyp, MyGrafikVärdeObjekt.SigNummer)

        ValidationCheck()

    End Sub

    ''' <summary>
    ''' Spreads the six buttons evenly down GroupBox1. With the designer size of 131x166 and a font
    ''' height of 13, the work height is 0.95*166-6.5 = 151.2, so the step is 25.2 and each button
    ''' is 16.38 high. The tops fall at 12.6, 37.8, 63 and so on up to 138.6, rounded when stored in
    ''' the Integer properties.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()

        'Sätter storleken och placerar ut alternativknapparna

        Dim RadioButtonHeight As Single
        Dim MText As Single
        Dim RadioButtonHeightDif As Single
        Dim RadioButtonCount As Integer
        Dim GroupStartToClose As Single
        Dim GroupStartToTop As Single
        Dim WorkAreaHeight As Single
        Dim WorkAreaWidth As Single


        ' Half a text line is taken off the usable height, leaving room for the group caption.
        MText = GroupBox1.Font.Height / 2

        ' These two values are computed but not used in the layout below.
        GroupStartToClose = GroupBox1.Left
        GroupStartToTop = GroupBox1.Top

        WorkAreaHeight = 0.95 * GroupBox1.ClientRectangle.Height - MText
        WorkAreaWidth = GroupBox1.ClientRectangle.Width

        ' One sixth of the height per button: the vertical spacing between the buttons.
        RadioButtonHeightDif = WorkAreaHeight / 6

        'Radioknapparnas höjd
        RadioButtonHeight = RadioButtonHeightDif * 0.65

        'Placerar ut radio knapparna 
        For RadioButtonCount = 1 To 6
            ValueRadioButton(RadioButtonCount).Height = RadioButtonHeight
            ValueRadioButton(RadioButtonCount).Left = WorkAreaWidth * 0.15
            ' Buttons 4 to 6 are made half as wide (0.4 against 0.8 of 131, giving 52 and 105
            ' pixels) so that a number box fits to their right.
            If RadioButtonCount = 4 Or RadioButtonCount = 5 Or RadioButtonCount = 6 Then
                ValueRadioButton(RadioButtonCount).Width = WorkAreaWidth * 0.4
            Else
                ValueRadioButton(RadioButtonCount).Width = WorkAreaWidth * 0.8
            End If
            ' Centres each button in its slot: slot n runs from (n-1)*step to n*step, and the top
            ' is placed at its middle.
            ValueRadioButton(RadioButtonCount).Top = ((RadioButtonHeightDif * RadioButtonCount) - RadioButtonHeightDif / 2)

        Next RadioButtonCount

        'Placerar ut Ltextbox
        LValueTextBox.Width = WorkAreaWidth * 0.3
        LValueTextBox.Height = RadioButtonHeight
        ' Each number box shares the top of its button and starts 7 pixels past the button's right
        ' edge: LValueTextBox with Last(), BValueTextBox with B() and AValueTextBox with A().
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7

        'Placerar ut BValuetextbox
        BValueTextBox.Width = WorkAreaWidth * 0.3
        BValueTextBox.Height = RadioButtonHeight
        BValueTextBox.Top = ValueRadioButton(5).Top
        BValueTextBox.Left = ValueRadioButton(5).Right + 7

        'Placerar ut AvalueTextBox
        AValueTextBox.Width = WorkAreaWidth * 0.3
        AValueTextBox.Height = RadioButtonHeight
        AValueTextBox.Top = ValueRadioButton(6).Top
        AValueTextBox.Left = ValueRadioButton(6).Right + 7

    End Sub

    ''' <summary>
    ''' Copies every stored property of the object into the controls. It needs the radio-button
    ''' arrays to exist and the object to be set.
    ''' </summary>
    Public Sub PopulateForm()
        'Val av radioknapp för SigTyp
        If MyGrafikVärdeObjekt.SigTyp > 0 Then ValueRadioButton(MyGrafikVärdeObjekt.SigTyp).Select()
        'Ställer in värde
        SetValueTextBoxes(MyGrafikVärdeObjekt.SigTyp, MyGrafikVärdeObjekt.SigNummer)

        'Kontrollerar de olika radioknapparna
        If MyGrafikVärdeObjekt.SigTyp = 1 Or MyGrafikVärdeObjekt.SigTyp = 2 Or MyGrafikVärdeObjekt.SigTyp = 3 Then
            ' SigNummer indexes the controller buttons only for types 1 to 3. For types 4 to 6 it
            ' is a signal number that may be as large as 500, far beyond the array.
            If MyGrafikVärdeObjekt.SigNummer > 0 Then RegRadioButton(MyGrafikVärdeObjekt.SigNummer).Select()
        End If

        'Visar Antal decimaler
        DecTextBox.Text = Str(MyGrafikVärdeObjekt.DecAntal)

        PreTextBox.Text = MyGrafikVärdeObjekt.PreText
        EndTextBox.Text = MyGrafikVärdeObjekt.EndText
        ColorLabel.BackColor = MyGrafikVärdeObjekt.TextColor
        FontLabel.Font = MyGrafikVärdeObjekt.TextFont

        FontLabel.ForeColor = MyGrafikVärdeObjekt.TextColor
        ' The font label previews the text in its own font and colour, showing the description
        ' returned by CreateFontInfo.
        FontLabel.Text = BasicMethod.CreateFontInfo(MyGrafikVärdeObjekt.TextFont)

        TextOffTextBox.Text = MyGrafikVärdeObjekt.TextOff
        TextOnTextBox.Text = MyGrafikVärdeObjekt.TextOn

        ToolTipTextBox.Text = MyGrafikVärdeObjekt.ToolTipText

        ' Also moves focus to TextBox1 at the end, so arrow keys are caught from the start.
        Call PopulatePosTextBoxes()

        'Kollar om det beöver visas fält för On/Offtext
        If MyGrafikVärdeObjekt.SigTyp = 5 Then
            ' This repeats what SetValueTextBoxes already did for type 5; either way, the on/off
            ' fields are shown only for B().
            SetBinObjects(True)
        Else
            SetBinObjects(False)
        End If

        'Updaterate
        OwnTimerUsedCheckBox.Checked = MyGrafikVärdeObjekt.OwnTimerUsed

        ' The rate is shown rounded to 2 decimals, and the box is editable only while the
        ' own-timer option is set, as the branch below makes sure.
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikVärdeObjekt.UpdateRate, 2))

        If MyGrafikVärdeObjekt.OwnTimerUsed = True Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Shows only the controls that fit the signal type: one number box for types 4 to 6, the
    ''' controller group for 1 to 3, the decimals field for everything except 0 and 5, and the
    ''' on/off texts only for 5. Each box starts hidden so that a switch of type never leaves the
    ''' previous one visible.
    ''' </summary>
    Private Sub SetValueTextBoxes(ByVal SigTyp As Integer, ByVal SigNummer As Integer)
        'Ställer in textboxarna beroende på signaltyp
        'Döljer befintliga värdeboxar

        LValueTextBox.Visible = False
        BValueTextBox.Visible = False
        AValueTextBox.Visible = False

        Select Case SigTyp

            Case 4
                LValueTextBox.Visible = True
                LValueTextBox.Text = Str(SigNummer)
            Case 5
                BValueTextBox.Visible = True
                BValueTextBox.Text = Str(SigNummer)
                SetBinObjects(True) 'Måste visa On and off - texterna!
            Case 6
                AValueTextBox.Visible = True
                AValueTextBox.Text = Str(SigNummer)
        End Select

        ' Types 1 to 3 (Börvärde, Ärvärde and Utsignal) choose a controller instead of typing a
        ' number.
        If SigTyp > 0 And SigTyp < 4 Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If

        ' A type of 0 (none chosen) or 5 (on/off value) has no decimals to set.
        If SigTyp = 0 Or SigTyp = 5 Then
            DecLabel.Visible = False
            DecTextBox.Visible = False
        Else
            DecLabel.Visible = True
            DecTextBox.Visible = True
        End If

        ' Done last, so that type 5 keeps the on/off fields that its Case branch turned on.
        If SigTyp <> 5 Then
            Call SetBinObjects(False)
        End If

    End Sub
    Public Sub SetBinObjects(ByVal State As Boolean)
        TextOffLabel.Visible = State
        TextOnLabel.Visible = State
        TextOffTextBox.Visible = State
        TextOnTextBox.Visible = State
    End Sub

    ''' <summary>
    ''' Builds eight controller buttons in GroupBox2, each labelled with its number and the
    ''' controller's KretsNamn, for example " 3  " followed by that name.
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()
        Dim LoopCounter As Integer

        ReDim RegRadioButton(8)

        For LoopCounter = 1 To 8
            RegRadioButton(LoopCounter) = New RadioButton
            RegRadioButton(LoopCounter).Tag = Str(LoopCounter)
            RegRadioButton(LoopCounter).Text = Str(LoopCounter) & "  " & Reg.Regulator(LoopCounter).KretsNamn
            AddHandler RegRadioButton(LoopCounter).Click, AddressOf HandleDynamicRegRadioButtonClicked
            GroupBox2.Controls.Add(RegRadioButton(LoopCounter))
        Next LoopCounter

        'Placerar ut radioknapparna
        Call PlaceRegRadioButtons()
    End Sub

    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As Object, _
        ByVal e As EventArgs)

        ' Get the radio button that was clicked.
        Dim rb As RadioButton = DirectCast(sender, RadioButton)

        ' Get a number from the RadioButton's Tag property.
        Dim number_is As Integer = CInt(rb.Tag)

        ' Only the number is set; SigTyp is left alone, so the choice counts only while SigTyp is
        ' 1 to 3.
        MyGrafikVärdeObjekt.SigNummer = number_is

        ValidationCheck()

    End Sub

    ''' <summary>
    ''' Same spacing rule as for the signal-type buttons, over 8 slots. At 134x203 with a font
    ''' height of 13, the work height is 0.95*203-6.5 = 186.35, so the step is about 23.3 and the
    ''' tops fall at about 11.6, 34.9 and so on. Left is 134/2*0.15 = 10.05, stored as 10.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()
        'Sätter storleken och placerar ut alternativknapparna

        Dim RadioButtonHeight As Single
        Dim MText As Single
        Dim RadioButtonHeightDif As Single
        Dim RadioButtonCount As Integer
        Dim WorkAreaHeight As Single
        Dim WorkAreaWidth As Single


        MText = GroupBox2.Font.Height / 2

        WorkAreaHeight = 0.95 * GroupBox2.ClientRectangle.Height - MText
        WorkAreaWidth = GroupBox2.ClientRectangle.Width

        RadioButtonHeightDif = WorkAreaHeight / 8

        'Radioknapparnas höjdskillnad
        RadioButtonHeight = RadioButtonHeightDif * 0.65

        'Placerar ut radio knapparna 
        For RadioButtonCount = 1 To 8
            RegRadioButton(RadioButtonCount).Height = RadioButtonHeight
            RegRadioButton(RadioButtonCount).Left = ((WorkAreaWidth / 2) * 0.15)
            RegRadioButton(RadioButtonCount).Top = ((RadioButtonHeightDif * RadioButtonCount) - RadioButtonHeightDif / 2)
        Next RadioButtonCount

    End Sub

    ''' <summary>
    ''' Checks the object's stored fields, not the text boxes, and passes only if every rule holds.
    ''' AllOK starts True and any failed rule sets it to False. The result enables Verkställ and
    ''' sets Objectvalidated.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim AllOK As Boolean

        'Rutin som kollar om värdena i objektet ligger inom "rimliga" gränser.
        'Temporär kontroll.. måste kalibreras mot en given fasta gränser

        AllOK = True

        ' Also covers the TextChanged events raised while InitializeComponent sets the designer
        ' texts, before the constructor has assigned the object; in that case nothing is changed.
        If IsNothing(MyGrafikVärdeObjekt) Then Exit Sub

        ' The position is checked against BasicInfo.WorkArea only while PMode is below 3;
        ' otherwise any position passes.
        If BasicInfo.PMode < 3 Then
            If MyGrafikVärdeObjekt.XPosP < BasicInfo.WorkArea.Left Or MyGrafikVärdeObjekt.XPosP > BasicInfo.WorkArea.Right Then
                AllOK = False
            End If

            If MyGrafikVärdeObjekt.YPosP < BasicInfo.WorkArea.Top Or MyGrafikVärdeObjekt.YPosP > BasicInfo.WorkArea.Bottom Then
                AllOK = False
            End If
        End If


        'Test av SigTyp
        If MyGrafikVärdeObjekt.SigTyp < 1 Or MyGrafikVärdeObjekt.SigTyp > 6 Then
            ' SigTyp must be one of the six radio-button types, so a new object with type 0 cannot
            ' be applied.
            AllOK = False
        End If

        'Kollar Regulatornumret
        If MyGrafikVärdeObjekt.SigTyp = 1 Or MyGrafikVärdeObjekt.SigTyp = 2 Or MyGrafikVärdeObjekt.SigTyp = 3 Then
            ' For types 1 to 3, SigNummer must be a controller number from 1 to 8.
            If MyGrafikVärdeObjekt.SigNummer < 1 Or MyGrafikVärdeObjekt.SigNummer > 8 Then
                AllOK = False
            End If
        End If

        'Kollar talinmatatningen
        If MyGrafikVärdeObjekt.SigTyp = 4 AndAlso (MyGrafikVärdeObjekt.SigNummer < 1 Or MyGrafikVärdeObjekt.SigNummer > 20) Then
            ' Type 4 accepts numbers 1 to 20 here, while types 5 and 6 below accept 1 to 500.
            AllOK = False
        End If

        'Kollar Binvärden
        If MyGrafikVärdeObjekt.SigTyp = 5 AndAlso (MyGrafikVärdeObjekt.SigNummer < 1 Or MyGrafikVärdeObjekt.SigNummer > ClassblockListor.maxB) Then
            AllOK = False
        End If

        'Kollar Analogvärden
        If MyGrafikVärdeObjekt.SigTyp = 6 AndAlso (MyGrafikVärdeObjekt.SigNummer < 1 Or MyGrafikVärdeObjekt.SigNummer > ClassblockListor.maxA) Then
            AllOK = False
        End If

        ' Between 0 and 6 decimals, the same range that DecTextBox_LostFocus accepts.
        If MyGrafikVärdeObjekt.DecAntal < 0 Or MyGrafikVärdeObjekt.DecAntal > 6 Then
            AllOK = False
        End If

        ApplyButton.Enabled = AllOK
        Objectvalidated = AllOK
    End Sub

    ''' <summary>
    ''' Text is assigned the Integer positions through implicit conversion. Focus goes back to
    ''' TextBox1 so that the next arrow key moves the label again.
    ''' </summary>
    Public Sub PopulatePosTextBoxes()

        XPosTextBox.Text = MyGrafikVärdeObjekt.XPosP
        YPosTextBox.Text = MyGrafikVärdeObjekt.YPosP
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' ThisGrafiVärdeObjekt is kept as a reference, so all edits change the caller's object
    ''' directly even if the dialog is cancelled. When it is Nothing, Load creates a new object and
    ''' ObjectTag stays -1.
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafiVärdeObjekt As ClassGrafikVärde, ByVal ThisObjectTag As Integer)
        ' Detta anrop är krävs av Windows Formulärdesigner.
        InitializeComponent()

        'Detta värde kommer att användas av funktionerna för att centrera formen.
        ValdBild = ThisBild

        'Om Textobjektet är känt se till att det är med
        If IsNothing(ThisGrafiVärdeObjekt) = False Then
            MyGrafikVärdeObjekt = ThisGrafiVärdeObjekt
            ObjectTag = ThisObjectTag
        End If

    End Sub
    Private Sub BValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BValueTextBox.KeyDown
        ' Enter only rechecks the stored object; the typed number is stored when the box loses
        ' focus.
        If e.KeyCode = Keys.Enter Then
            Call ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Accepts whole numbers from 1 to 499. A valid value is rewritten through Str (so it gains a
    ''' leading space) and stored as SigNummer; anything else turns the box red and leaves the
    ''' object unchanged.
    ''' </summary>
    Private Sub BValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BValueTextBox.LostFocus
        Dim TextbValue As String
        Dim ValueVar As Integer

        TextbValue = BValueTextBox.Text

        If IsNumeric(TextbValue) Then
            ' IsNumeric also accepts text such as "12.7"; CLng rounds it, and the assignment to
            ' the Integer keeps the rounded number, so the box shows " 13".
            ValueVar = CLng(TextbValue)
            If ValueVar > 0 And ValueVar < 500 Then
                BValueTextBox.Text = Str(ValueVar)

                MyGrafikVärdeObjekt.SigNummer = ValueVar
            Else
                BValueTextBox.BackColor = Color.Red
            End If
        Else
            BValueTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Any edit clears the red error mark. The colour therefore stays red until the user types,
    ''' even after focus leaves again.
    ''' </summary>
    Private Sub BValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BValueTextBox.TextChanged
        BValueTextBox.BackColor = Color.White
    End Sub

    Private Sub LValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the B() box, but only whole numbers from 1 to 10 are stored.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim TextLValue As String
        Dim ValueVar As Integer

        TextLValue = LValueTextBox.Text

        If IsNumeric(TextLValue) Then
            ValueVar = CLng(TextLValue)
            If ValueVar > 0 And ValueVar < 11 Then
                LValueTextBox.Text = Str(ValueVar)

                MyGrafikVärdeObjekt.SigNummer = ValueVar
            Else
                LValueTextBox.BackColor = Color.Red
            End If
        Else
            LValueTextBox.BackColor = Color.Red
        End If

        ValidationCheck()
    End Sub

    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = Color.White
    End Sub

    Private Sub GroupBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GroupBox1.KeyDown

    End Sub

    ''' <summary>
    ''' Draws a 1-pixel black frame by hand along the edges of the box, with the top edge
    ''' 5 pixels down and a gap left between x=10 and x=50. Since the size is taken from the box's
    ''' client rectangle, the frame matches the box even when only part of it is repainted.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        'Rita ramen
        Dim MyPen As System.Drawing.Pen
        Dim MyGraphic As System.Drawing.Graphics
        MyGraphic = e.Graphics
        MyPen = New Pen(Color.Black, 1)
        'Vänsterlodrätt nedåt
        MyGraphic.DrawLine(MyPen, 0, 5, 0, GroupBox1.ClientRectangle.Height - 2)
        'Övre vänsterköna från vänsterlodrätt
        MyGraphic.DrawLine(MyPen, 0, 5, 10, 5)
        'Övre högerköna
        MyGraphic.DrawLine(MyPen, 50, 5, GroupBox1.ClientRectangle.Width - 2, 5)
        'Högerlodrätt
        MyGraphic.DrawLine(MyPen, GroupBox1.ClientRectangle.Width - 2, 5, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2)
        'Nedre vågräta
        MyGraphic.DrawLine(MyPen, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2, 0, GroupBox1.ClientRectangle.Height - 2)
        MyPen.Dispose()
    End Sub

    ''' <summary>
    ''' Handled and SuppressKeyPress keep the Enter key from reaching the text box, and the stored
    ''' value is rechecked.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Accepts whole numbers from 1 to 499 for A(), with the same red marking as the other number
    ''' boxes.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim TextAValue As String
        Dim ValueVar As Integer

        TextAValue = AValueTextBox.Text

        If IsNumeric(TextAValue) Then
            ValueVar = CLng(TextAValue)
            If ValueVar > 0 And ValueVar < 500 Then
                AValueTextBox.Text = Str(ValueVar)

                MyGrafikVärdeObjekt.SigNummer = ValueVar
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
    ''' The same hand-drawn frame as for GroupBox1, with the top-edge gap running from x=10 to
    ''' x=102.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        'Rita ramen
        Dim MyPen As System.Drawing.Pen
        Dim MyGraphic As System.Drawing.Graphics
        MyGraphic = e.Graphics
        MyPen = New Pen(Color.Black, 1)
        'Vänsterlodrätt nedåt
        MyGraphic.DrawLine(MyPen, 0, 5, 0, GroupBox2.ClientRectangle.Height - 2)
        'Övre vänsterköna från vänsterlodrätt
        MyGraphic.DrawLine(MyPen, 0, 5, 10, 5)
        'Övre högerköna
        MyGraphic.DrawLine(MyPen, 102, 5, GroupBox2.ClientRectangle.Width - 2, 5)
        'Högerlodrätt
        MyGraphic.DrawLine(MyPen, GroupBox2.ClientRectangle.Width - 2, 5, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2)
        'Nedre vågräta
        MyGraphic.DrawLine(MyPen, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2)
        MyPen.Dispose()

    End Sub


    ''' <summary>
    ''' Accepts 0 to 6 decimals; only this handler copies the number into DecAntal.
    ''' </summary>
    Private Sub DecTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecTextBox.LostFocus
        Dim TextDecValue As String
        Dim ValueVar As Integer

        TextDecValue = DecTextBox.Text

        If IsNumeric(TextDecValue) Then
            ValueVar = CInt(TextDecValue)
            If ValueVar >= 0 And ValueVar < 7 Then
                DecTextBox.Text = Str(TextDecValue)
                MyGrafikVärdeObjekt.DecAntal = ValueVar
            Else
                DecTextBox.BackColor = Color.Red
            End If
        Else
            DecTextBox.BackColor = Color.Red
        End If

        ValidationCheck()
    End Sub

    ''' <summary>
    ''' ValidationCheck here sees the DecAntal stored earlier, because the new text is only parsed
    ''' on LostFocus.
    ''' </summary>
    Private Sub DecTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecTextBox.TextChanged
        DecTextBox.BackColor = Color.White
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' The text is copied on every keystroke, with no check of its content.
    ''' </summary>
    Private Sub PreTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreTextBox.TextChanged
        'Säkerställ att Texten i en textbox tilldelas bara vid giltiga värden..
        If IsNothing(MyGrafikVärdeObjekt) Then Exit Sub

        MyGrafikVärdeObjekt.PreText = PreTextBox.Text
    End Sub

    Private Sub EndTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EndTextBox.TextChanged
        'Säkerställ att Texten i en textbox tilldelas bara vid giltiga värden..
        If IsNothing(MyGrafikVärdeObjekt) Then Exit Sub

        MyGrafikVärdeObjekt.EndText = EndTextBox.Text
    End Sub

    ''' <summary>
    ''' The same hand-drawn frame, with the top-edge gap running from x=10 to x=40.
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint
        'Rita ramen
        Dim MyPen As System.Drawing.Pen
        Dim MyGraphic As System.Drawing.Graphics
        MyGraphic = e.Graphics
        MyPen = New Pen(Color.Black, 1)
        'Vänsterlodrätt nedåt
        MyGraphic.DrawLine(MyPen, 0, 5, 0, GroupBox3.ClientRectangle.Height - 2)
        'Övre vänsterköna från vänsterlodrätt
        MyGraphic.DrawLine(MyPen, 0, 5, 10, 5)
        'Övre högerköna
        MyGraphic.DrawLine(MyPen, 40, 5, GroupBox3.ClientRectangle.Width - 2, 5)
        'Högerlodrätt
        MyGraphic.DrawLine(MyPen, GroupBox3.ClientRectangle.Width - 2, 5, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2)
        'Nedre vågräta
        MyGraphic.DrawLine(MyPen, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2, 0, GroupBox3.ClientRectangle.Height - 2)
        MyPen.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the colour dialog preset to the current text colour; a cancel changes nothing.
    ''' </summary>
    Private Sub ColorLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColorLabel.Click
        'Ställ in ursprungsfärg
        ColorDialog1.Color = MyGrafikVärdeObjekt.TextColor

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Tilldela hela objektet Textfärg
            MyGrafikVärdeObjekt.TextColor = ColorDialog1.Color

            'Visa den valda färgen
            ColorLabel.BackColor = ColorDialog1.Color

            ' The font preview label also takes the new colour, so it shows text colour and font
            ' together.
            FontLabel.ForeColor = MyGrafikVärdeObjekt.TextColor

        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a font, then shrinks the preview font until the description text fits
    ''' FontLabel. Only the preview is scaled; the object keeps the font that was chosen.
    ''' </summary>
    Private Sub FontLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontLabel.Click
        Dim PopFontSize As Single
        Dim TextWidth As Single
        Dim TextHeigth As Single

        'Ställer in fonten
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = MyGrafikVärdeObjekt.TextFont

        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Läs font
            MyGrafikVärdeObjekt.TextFont = FontDialog1.Font

            FontLabel.Font = MyGrafikVärdeObjekt.TextFont

            FontLabel.Text = BasicMethod.CreateFontInfo(MyGrafikVärdeObjekt.TextFont)
        End If

        ' Everything from here runs whether the dialog was confirmed or cancelled, so the preview
        ' is always scaled to fit.
        PopFontSize = MyGrafikVärdeObjekt.TextFont.Size

        'Mäter texten en första gång 
        Measure(FontLabel.Text, FontLabel.Font.Name, FontLabel.Font.Size, TextWidth, TextHeigth)


        'om texten är för stor.. Börja skala ner texten
        If TextHeigth > FontLabel.Height Or TextWidth > FontLabel.Width Then
            ' Each pass reduces the size by 10 %, for example 20 to 18 to 16.2, until the text is
            ' strictly smaller than the label in both directions.
            Do
                PopFontSize = PopFontSize * 0.9
                Measure(FontLabel.Text, FontLabel.Font.Name, PopFontSize, TextWidth, TextHeigth)
            Loop Until TextHeigth < FontLabel.Height And TextWidth < FontLabel.Width

            ' The shrunk preview keeps the chosen face, bold and italic, but the measuring above
            ' uses regular style only.
            FontLabel.Font = BasicMethod.CreateFont((MyGrafikVärdeObjekt.TextFont.Name), PopFontSize, MyGrafikVärdeObjekt.TextFont.Bold, MyGrafikVärdeObjekt.TextFont.Italic)

        End If

    End Sub

    ''' <summary>
    ''' Returns the text's width and height in pixels through the ByRef parameters. The 1x1 bitmap
    ''' only provides a Graphics object for MeasureString; it is disposed along with the Graphics
    ''' object.
    ''' </summary>
    Private Sub Measure(ByVal BannerText As String, ByVal FontName As String, ByVal FontSize As Single, ByRef Width As Single, ByRef Height As Single)

        ' Only name and size are passed, so the text is measured in regular style.
        Dim MyFont As Font = New Font(FontName, FontSize)
        Dim MyBitmap As Bitmap = New Bitmap(1, 1, Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim MyGraphics As Graphics = Graphics.FromImage(MyBitmap)
        Dim MySizeF As SizeF = MyGraphics.MeasureString(BannerText, MyFont)
        Width = MySizeF.Width
        Height = MySizeF.Height
        MyGraphics.Dispose()
        MyBitmap.Dispose()
        MyFont.Dispose()

    End Sub

    Private Sub SetToolTips()
        ToolTip1.SetToolTip(Label5, "Info-text som visas när man för musmarkören över värdet")
        ToolTip1.SetToolTip(ToolTipTextBox, "Info-text som visas när man för musmarkören över värdet")
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. " & "(Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eget val av uppdateringstid. " & "(Standardtid ställs in under huvudmeny-inställningar-Tider)")

    End Sub
    ''' <summary>
    ''' Refresh invalidates each whole group box, so its Paint handler gets a clip rectangle
    ''' covering the full box and draws the frame at full size after a move.
    ''' </summary>
    Private Sub GrafikVärdeFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GroupBox1.Refresh()
        GroupBox2.Refresh()
        GroupBox3.Refresh()
    End Sub

    ''' <summary>
    ''' Enter stores the typed X and, if the whole object is valid, moves the preview label to the
    ''' stored position.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps the Enter key from reaching the text box.
            e.SuppressKeyPress = True
            Call ApplyXPos()
            If Objectvalidated Then
                Call PopulatePosTextBoxes()
                ' Only Left is set here, so the label's Y is left where it is.
                MyGrafikVärdeObjekt.VärdeLabel.Left = MyGrafikVärdeObjekt.XPosP
            End If

        End If
    End Sub

    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub

    ''' <summary>
    ''' Accepts X from WorkArea.Left to WorkArea.Right inclusive. With Left 0 and Right 800, "120"
    ''' is stored as 120, while "900" or "abc" turns the box red and keeps the old XPosP.
    ''' ValidationCheck always runs afterwards.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim TextPos As String, PosVar As Integer
        'Säkerställ att Texten i en textbox tilldelas bara vid giltiga värden..

        TextPos = XPosTextBox.Text
        If IsNumeric(TextPos) Then
            PosVar = CInt(TextPos)
            If PosVar >= BasicInfo.WorkArea.Left And PosVar <= BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(PosVar)
                MyGrafikVärdeObjekt.XPosP = PosVar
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
    ''' Rechecks first, because Objectvalidated may be out of date after edits that do not trigger a
    ''' check.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Call ValidationCheck()

        If Objectvalidated = False Then Exit Sub

        'Skapar objektet
        MyGrafikVärdeObjekt.InitiateVärdeLabel()

        'Lägger till etiketten på huvudformuläret
        HuvudFormulär.Controls.Add(MyGrafikVärdeObjekt.VärdeLabel)

        'Sätter igång blinktimern så att man lägger objektet den vägen..
        BlinkTimer.Enabled = True
        ' OK becomes available only after a preview label exists, so OK always has a placed label
        ' to remove.
        OKButton.Enabled = True

        'Aktiveras och textrutan flyttas bak och fram..
        InfoPlaceLabel.Visible = True
        ' Focus goes to the hidden TextBox1 so that arrow keys reach TextBox1_KeyDown at once.
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' The timer interval is 500 ms, so the preview turns invisible and then visible again once per
    ''' second, which shows which label is being placed.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        ' The timer may tick before a label has been created; in that case nothing happens.
        If IsNothing(MyGrafikVärdeObjekt.VärdeLabel) Then Exit Sub

        BlinkStatus = Not (BlinkStatus)

        If BlinkStatus Then
            MyGrafikVärdeObjekt.VärdeLabel.ForeColor = Color.Transparent
        Else
            MyGrafikVärdeObjekt.VärdeLabel.ForeColor = MyGrafikVärdeObjekt.TextColor
        End If

    End Sub

    ''' <summary>
    ''' Each arrow key moves the object position by one pixel and redraws the label through
    ''' PlaceVärdeLabel. Up lowers Y because screen Y grows downward. Other keys only refresh the
    ''' position boxes.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim ValueChanged As Boolean = False

        'Justerings funktion: Flyttar label-objektet 1 bildpunkt
        Select Case e.KeyCode
            Case Keys.Right
                MyGrafikVärdeObjekt.XPosP = MyGrafikVärdeObjekt.XPosP + 1
                MyGrafikVärdeObjekt.PlaceVärdeLabel(MyGrafikVärdeObjekt.XPosP, MyGrafikVärdeObjekt.YPosP)
                ' Handled keeps the arrow from moving the caret inside the hidden text box.
                e.Handled = True
            Case Keys.Left
                MyGrafikVärdeObjekt.XPosP = MyGrafikVärdeObjekt.XPosP - 1
                MyGrafikVärdeObjekt.PlaceVärdeLabel(MyGrafikVärdeObjekt.XPosP, MyGrafikVärdeObjekt.YPosP)
                e.Handled = True
            Case Keys.Up
                MyGrafikVärdeObjekt.YPosP = MyGrafikVärdeObjekt.YPosP - 1
                MyGrafikVärdeObjekt.PlaceVärdeLabel(MyGrafikVärdeObjekt.XPosP, MyGrafikVärdeObjekt.YPosP)
                e.Handled = True
            Case Keys.Down
                MyGrafikVärdeObjekt.YPosP = MyGrafikVärdeObjekt.YPosP + 1
                MyGrafikVärdeObjekt.PlaceVärdeLabel(MyGrafikVärdeObjekt.XPosP, MyGrafikVärdeObjekt.YPosP)
                e.Handled = True
            Case Else

        End Select
        'Uppdaterar textboxar
        Call PopulatePosTextBoxes()
        'Flyttar fokus TILLBAKA till textboxen
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' Same as the X box: Enter stores Y and, if the object is valid, moves only the preview
    ''' label's Top.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Call ApplyYPos()
            If Objectvalidated Then
                Call PopulatePosTextBoxes()
                MyGrafikVärdeObjekt.VärdeLabel.Top = MyGrafikVärdeObjekt.YPosP
            End If
        End If
    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        Call ApplyYPos()
    End Sub

    ''' <summary>
    ''' Accepts Y from WorkArea.Top up to WorkArea.Bottom inclusive; anything else turns the box red
    ''' and keeps the old YPosP.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim TextPos As String, PosVar As Integer
        'Säkerställ att Texten i en textbox tilldelas bara vid giltiga värden..

        TextPos = YPosTextBox.Text
        If IsNumeric(TextPos) Then
            PosVar = CInt(TextPos)
            If PosVar >= BasicInfo.WorkArea.Top And PosVar <= BasicInfo.WorkArea.Bottom Then
                YPosTextBox.Text = Str(PosVar)
                MyGrafikVärdeObjekt.YPosP = PosVar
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
    ''' The on/off texts are copied on every keystroke, whether or not the fields are visible.
    ''' </summary>
    Private Sub TextOffTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextOffTextBox.TextChanged
        'Säkerställ att Texten i en textbox tilldelas bara vid giltiga värden..
        If IsNothing(MyGrafikVärdeObjekt) Then Exit Sub
        MyGrafikVärdeObjekt.TextOff = TextOffTextBox.Text
    End Sub

    Private Sub TextOnTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextOnTextBox.TextChanged
        'Säkerställ att Texten i en textbox tilldelas bara vid giltiga värden..
        If IsNothing(MyGrafikVärdeObjekt) Then Exit Sub
        MyGrafikVärdeObjekt.TextOn = TextOnTextBox.Text
    End Sub

    ''' <summary>
    ''' Stops the blinking before the preview is removed, so the timer cannot set the colour of a
    ''' label that is gone.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        'Stoppar blinktimern
        BlinkTimer.Enabled = False

        'Vid redigering.. Ta bort det gamla Värde-objektet i listan
        If ObjectTag >= 0 Then Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
        'Det nya/Gamla objektet läggs till i listan 
        Grafik.AddVärdeObjectToList(MyGrafikVärdeObjekt, BasicInfo.VBild)

        ' The blinking preview is taken off before the final label is built from the list entry.
        HuvudFormulär.Controls.Remove(MyGrafikVärdeObjekt.VärdeLabel)

        'Lägg in objektet 
        Call Grafik.CreateAndPlaceVärdeLabel(Grafik.Grafiklista(BasicInfo.VBild)(Grafik.Grafiklista(BasicInfo.VBild).Count - 1))

        Me.Dispose()
    End Sub

    Private Sub GrafikVärdeFormulär_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
    End Sub

    Private Sub InfoPlaceLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoPlaceLabel.Click

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    ''' <summary>
    ''' The info text is copied only when the box loses focus, unlike the prefix and suffix texts,
    ''' which are copied on every keystroke.
    ''' </summary>
    Private Sub ToolTipTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipTextBox.LostFocus
        MyGrafikVärdeObjekt.ToolTipText = ToolTipTextBox.Text
    End Sub

    Private Sub ToolTipTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipTextBox.TextChanged
    End Sub

    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikVärdeObjekt.Comment = CommentTextBox.Text
    End Sub

    ''' <summary>
    ''' Stores the flag, then reruns PopulateForm, which enables UpdateRateTextBox only when the
    ''' object's own timer is used.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikVärdeObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Accepts any rate above 0 (updates per second); anything else turns the box red and keeps
    ''' the old UpdateRate.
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
                MyGrafikVärdeObjekt.UpdateRate = TestSingle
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
