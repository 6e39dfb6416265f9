Imports Regul5.RegModul
Imports System.Math
Imports System.Drawing
Imports System.IO


''' <summary>
''' Edit dialog for one ClassGrafikRotameter object. New stores the page number and the object. Load
''' builds the radio-button groups and fills the controls from the object. Every edit writes
''' straight into the object and then runs ValidationCheck, which enables Verkställ only when the
''' data is valid. Verkställ builds the preview panel, starts it blinking and enables OK. OK
''' replaces the page's graphic entry with this object. Avbryt removes the preview and redraws the
''' page.
''' </summary>
Public Class GrafikRotameterFormulär
    ''' <summary>
    ''' All three button arrays are 1-based: ReDim gives slots 0..N and the loops fill 1..N, so slot
    ''' 0 stays Nothing. Each Tag holds Str(index), for example " 3", and CInt(" 3") gives back 3 in
    ''' the click handlers.
    ''' </summary>
    Private ValueRadioButton() As RadioButton
    Private RegRadioButton() As RadioButton
    Private RiktningRadioButton() as RadioButton
    ''' <summary>
    ''' Page number passed to New. Used in the title and to look up BildEgenskaper.
    ''' </summary>
    Private ValdBild As Integer
    Private MyGrafikRotameterObjekt As ClassGrafikRotameter
    ''' <summary>
    ''' Copy of the last ValidationCheck result. The Enter handlers for position and size read it
    ''' before they move or resize the live panel.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    ''' <summary>
    ''' Flipped on every BlinkTimer tick to alternate the panel colour.
    ''' </summary>
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' -1 marks a new object. A value of 0 or more identifies the existing graphic object that
    ''' OKButton_Click deletes before it adds the edited one.
    ''' </summary>
    Private ObjectTag As Integer = -1
    ''' <summary>
    ''' Indexed by the Riktning value 1..4. Index 0 is empty so a direction number can be used
    ''' directly as the index.
    ''' </summary>
    Private RiktText As Object = New String() {"", "Upp", "Höger", "Ner", "Vänster"}

    ''' <summary>
    ''' Removes the preview panel that Verkställ may have added to HuvudFormulär. It then clears and
    ''' redraws every graphic object on VBild, so the page shows its saved list again, not the edits
    ''' made here.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        HuvudFormulär.Controls.Remove(MyGrafikRotameterObjekt.RotameterPanel)
        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
        ' Dispose raises the Disposed handler, which clears EditFormOpen. OK and Avbryt both end
        ' this way.
        Dispose()
    End Sub

    ''' <summary>
    ''' Runs on both OK and Avbryt, because both call Dispose. It stores the dialog position so that
    ''' the next edit dialog's Load can reopen it at the same place.
    ''' </summary>
    Private Sub GrafikRotameterFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Location
    End Sub

    Private Sub GrafikRotameterFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' Order matters here. The object must exist before the radio buttons are created, because
    ''' CreateMValueSelectRadioButtons reads SigTyp and SigNummer through SetValueTextBoxes. All
    ''' three button groups must exist before PopulateForm calls Select on them.
    ''' </summary>
    Private Sub GrafikRotameterFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Instruction text for the overlay label that replaces the value groups once Verkställ
        ' starts the preview.
        Dim Text1 As String = "Dra Rotametern till önskad position." _
        & vbLf & vbCr _
        & "Dra i nedre högra hörnet för att justera storlek" _
        & vbLf & vbCr _
        & "Finjustera med piltangenterna på tangentbordet." _
        & vbLf & vbCr _
        & "Klicka på OK"

        Dim Text2 As String = vbLf & vbCr _
                              & vbLf & vbCr _
                              & "Justera bredd och höjd med kontrollerna nedan."

        Location = Grafik.EditFormPos
        InfoPlaceLabel.Text = Text1 & Text2
        ' Without an object from New, a fresh ClassGrafikRotameter(0) is edited. ObjectTag then
        ' stays -1, so OK only adds the object.
        If IsNothing(MyGrafikRotameterObjekt) Then
            MyGrafikRotameterObjekt = New ClassGrafikRotameter(0)
        End If
        CreateMValueSelectRadioButtons()
        CreateRegValueSelectRadioButtons()
        CreateRiktningSelectRadioButtons()
        ' Str puts a leading space before a positive number, which separates it from "Bild".
        Text = "Rotameter på Bild " & Str(ValdBild) & " " _
                                    & BildEgenskaper(ValdBild).ÖverskriftText
        PopulateForm()
        ' Both buttons start disabled. ValidationCheck below re-enables Verkställ when the data
        ' passes. OK is enabled only in ApplyButton_Click.
        ApplyButton.Enabled = False
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        ' The overlay stays hidden until Verkställ. The GroupBox1 and GroupBox2 paint handlers
        ' draw their frames only while it is hidden.
        InfoPlaceLabel.Visible = False
        ' TextBox1 is blended into the form background. It acts as the focus target whose KeyDown
        ' handler nudges the panel with the arrow keys.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = BackColor
        ' SetBGP already loads the image when BGUsed is set. BGValid is set only from the result
        ' of the second LoadImage call below.
        SetBGP(MyGrafikRotameterObjekt)
        If MyGrafikRotameterObjekt.BGUsed Then
            If LoadImage(MyGrafikRotameterObjekt.BGPictureFileName) Then _
                                              MyGrafikRotameterObjekt.BGValid = True
        End If
        ValidationCheck()
        ' Closes the graphics list dialog once this editor has taken over.
        GrafikListaFormulär.Dispose()
        SetToolTips()
        TopMost = True
        Activate()
        Grafik.EditFormOpen = True
        ' Set last. Assigning Text raises the CommentTextBox TextChanged handler, which writes the
        ' same string back to Comment.
        CommentTextBox.Text = MyGrafikRotameterObjekt.Comment
    End Sub

    ''' <summary>
    ''' Builds the four direction buttons in GroupBox5. The labels come from RiktText and each Tag
    ''' holds the direction number.
    ''' </summary>
    Private Sub CreateRiktningSelectRadioButtons()
        Dim RiktningIndex As Integer
        ReDim RiktningRadioButton(4)
        For RiktningIndex = 1 To 4
            RiktningRadioButton(RiktningIndex) = New RadioButton
            RiktningRadioButton(RiktningIndex).Tag = Str(RiktningIndex)
            RiktningRadioButton(RiktningIndex).Text = RiktText(RiktningIndex)
            AddHandler RiktningRadioButton(RiktningIndex).Click, _
              AddressOf Me.HandleDynamicRiktningRadioButtonClicked
            GroupBox5.Controls.Add(RiktningRadioButton(RiktningIndex))
        Next RiktningIndex
        PlaceRiktningRadioButtons()
    End Sub

    ''' <summary>
    ''' Stores the chosen direction number from the Tag in Riktning and then revalidates. Riktning
    ''' is not part of the ValidationCheck rules.
    ''' </summary>
    Private Sub HandleDynamicRiktningRadioButtonClicked(ByVal sender As Object, _
      ByVal e As System.EventArgs)
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        Dim ValdRiktning As Integer = CInt(rb.Tag)
        MyGrafikRotameterObjekt.Riktning = ValdRiktning
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Spreads four buttons evenly down GroupBox5. Example with the designer size 125x147 and a
    ''' font height of 13: available height = 147*0.95 - 6.5 = 133.15, RadioSpace = 33.29, height =
    ''' CInt(21.6) = 22, Left = CInt(9.4) = 9. The tops are the centres of the slots, 17 for the
    ''' first button and 117 for the fourth.
    ''' </summary>
    Private Sub PlaceRiktningRadioButtons()
        Dim RadioHeight As Single
        Dim RadioSpace As Single
        Dim RadioButtonIndex As Integer
        Dim SigTypBoxFontHeight As Single = CSng(GroupBox5.Font.Height / 2)
        Dim GroupBoxAvailableHeight As Single = CSng(GroupBox5.ClientRectangle.Height * 0.95 - SigTypBoxFontHeight)
        Dim GroupBoxWidth As Single = GroupBox5.ClientRectangle.Width
        RadioSpace = CSng(GroupBoxAvailableHeight / 4)
        RadioHeight = CSng(RadioSpace * 0.65)
        For RadioButtonIndex = 1 To 4
            RiktningRadioButton(RadioButtonIndex).Height = CInt(RadioHeight)
            RiktningRadioButton(RadioButtonIndex).Left = CInt(GroupBoxWidth / 2 * 0.15)
            RiktningRadioButton(RadioButtonIndex).Top = CInt(RadioSpace * RadioButtonIndex - CSng(RadioSpace / 2))
        Next RadioButtonIndex
    End Sub

    ''' <summary>
    ''' Brings the controls in line with BGUsed. Setting Checked raises BGPCheckBox_checkedChanged
    ''' when the state differs. That handler writes the same value back to BGUsed and calls this
    ''' method again once, and the second pass changes nothing.
    ''' </summary>
    Public Sub SetBGP(ByRef MyObject As ClassGrafikRotameter)
        Dim ImageLoadedOK as Boolean
        If MyObject.BGUsed Then
            BGPCheckBox.Checked = True
            FileTextBox.Visible = True
            PictureBox1.Visible = True
            GroupBox3.Enabled = True
            ' With a background image the picture preview is shown and the rotameter-area X/Y
            ' boxes are disabled. Only the arrow buttons move the area vertically.
            ImageLoadedOK = LoadImage(MyGrafikRotameterObjekt.BGPictureFileName)
            RecYPosTextBox.Enabled = False
            RecXPosTextBox.Enabled = False
            RecYPosUpButton.Enabled = True
            RecYPosDownButton.Enabled = True
            Label1.Enabled = False
            Label7.Enabled = False
        Else
            BGPCheckBox.Checked = False
            FileTextBox.Visible = False
            PictureBox1.Visible = False
            GroupBox3.Enabled = False
            ' Without a background image, any image already on the preview panel is cleared.
            MyGrafikRotameterObjekt.RotameterPanel.BackgroundImage = Nothing
            RecYPosTextBox.Enabled = True
            RecXPosTextBox.Enabled = True
            Label1.Enabled = True
            Label7.Enabled = True
        End If
        ' After Verkställ the overlay is visible. HideControls is run again so the value groups
        ' stay hidden and the overlay stays on top of GroupBox3's changed state.
        If InfoPlaceLabel.Visible = True Then
            HideControls()
            InfoPlaceLabel.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Builds the path from the data folder, the image folder and the object's BGPictureFileName.
    ''' ImageName is only written into FileTextBox. Returns True when PictureBox1 ends up with a
    ''' background image, and shows a message box when the file is missing or cannot be loaded.
    ''' </summary>
    Public Function LoadImage(ByVal ImageName As Object) As Boolean
        Dim PictureFullFileName As String = BasicInfo.ProgramDatafolder & Grafik.ImageFolder _
                            & MyGrafikRotameterObjekt.BGPictureFileName
        Dim PictureHeight As Integer
        Dim PictureWidth As Integer
        Dim ImageLoadedOK As Boolean = False
        PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
        If System.IO.File.Exists(PictureFullFileName) Then
            ' The file is opened once. The same Image gives width and height and is displayed,
            ' and the image it replaces is disposed.
            Dim LoadedImage As Image = Image.FromFile(PictureFullFileName)
            Dim OldImage As Image = PictureBox1.BackgroundImage
            PictureWidth = LoadedImage.Width
            PictureHeight = LoadedImage.Height
            PictureBox1.BackgroundImage = LoadedImage
            If OldImage IsNot Nothing Then OldImage.Dispose()
        Else
            MsgBox("Kan inte hitta bakgrundsbilden " _
                    & System.IO.Path.GetFileName(PictureFullFileName), , _
                           "Problem med bakgrundsbilden för rotametern")
        End If
        If PictureBox1.BackgroundImage Is Nothing Then
            MsgBox("Kan inte ladda bakgrundsbilden " _
              & System.IO.Path.GetFileName(PictureFullFileName), , _
                     "Problem med bakgrundsbilden för rotametern")
        Else
            ImageLoadedOK = True
            FileTextBox.Text = ImageName
        End If
        ' Keeps the picture's aspect ratio at the box's fixed height. Example: a 200x400 image
        ' with the 188-pixel-high box gives RelationHW = 2 and Width = 94. A zero width falls back
        ' to a ratio of 1, which makes the box square.
        Dim RelationHW As Single
        If ImageLoadedOK Then
            If PictureWidth > 0 Then
                RelationHW = CSng(PictureHeight / PictureWidth)
            Else
                RelationHW = 1.0
            End If
            PictureBox1.Width = PictureBox1.Height / RelationHW
        End If
        Return ImageLoadedOK
    End Function

    ''' <summary>
    ''' Creates slots 1..6. Slot 5 gets a RadioButton but is neither added to GroupBox1 nor wired to
    ''' a handler, so signal type 5 cannot be chosen here. Types 1-3 are setpoint, process value and
    ''' output and take a controller number. Type 4 (Last) and type 6 (A) take a number typed into
    ''' the text box beside them.
    ''' </summary>
    Private Sub CreateMValueSelectRadioButtons()
        Dim RadioButtonIndex As Integer
        ReDim ValueRadioButton(6)
        For RadioButtonIndex = 1 To 6
            ValueRadioButton(RadioButtonIndex) = New RadioButton
            ValueRadioButton(RadioButtonIndex).Tag = Str(RadioButtonIndex)
            ValueRadioButton(RadioButtonIndex).AutoSize = True
            If Not RadioButtonIndex = 5 Then
                AddHandler ValueRadioButton(RadioButtonIndex).Click, _
                  AddressOf Me.HandleDynamicRadioButtonClicked
                GroupBox1.Controls.Add(ValueRadioButton(RadioButtonIndex))
            End If
        Next RadioButtonIndex
        ValueRadioButton(1).Text = "Börvärde"
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(6).Text = "A()"
        PlaceSigTypRadioButtons()
        ' Shows the L or A number box that matches the object's current signal type.
        SetValueTextBoxes(MyGrafikRotameterObjekt.SigTyp, MyGrafikRotameterObjekt.SigNummer)
    End Sub 'CreateMValueSelectRadioButton

    ''' <summary>
    ''' Changes only SigTyp and keeps SigNummer, so switching type keeps the old number.
    ''' ValidationCheck then checks that number against the range for the new type.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As Object, _
      ByVal e As System.EventArgs)
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        Dim ValdSigTyp As Integer = CInt(rb.Tag)
        MyGrafikRotameterObjekt.SigTyp = ValdSigTyp
        SetValueTextBoxes(MyGrafikRotameterObjekt.SigTyp, MyGrafikRotameterObjekt.SigNummer)
        ValidationCheck()
    End Sub 'HandleDynamicRadioButtonClicked

    ''' <summary>
    ''' Lays out five visible buttons in six slots of GroupBox1. Designer size 131x156: available =
    ''' 148.2 - 6.5 = 141.7, RadioSpace = 23.62, height = 15, Left = 20, widths 105 for types 1-3
    ''' and 52 for types 4 and 6. Button 6 takes slot 5's position (top 106) because slot 5 is not
    ''' shown.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()
        Dim RadioHeight As Single
        Dim RadioSpace As Single
        Dim RadioButtonIndex As Integer
        Dim SigTypBoxFontHeight As Single = CSng(GroupBox1.Font.Height / 2)
        Dim GroupBoxLeft As Single = GroupBox1.Left
        Dim GroupBoxTop As Single = GroupBox1.Top
        Dim GroupBoxAvailableHeight As Single = CSng(GroupBox1.ClientRectangle.Height * 0.95 - SigTypBoxFontHeight)
        Dim GroupBoxWidth As Single = GroupBox1.ClientRectangle.Width
        RadioSpace = CSng(GroupBoxAvailableHeight / 6)
        RadioHeight = CSng(RadioSpace * 0.65)
        For RadioButtonIndex = 1 To 6
            If Not RadioButtonIndex = 5 Then
                ValueRadioButton(RadioButtonIndex).Height = CInt(RadioHeight)
                ValueRadioButton(RadioButtonIndex).Left = CInt(GroupBoxWidth * 0.15)
                If RadioButtonIndex = 4 Or RadioButtonIndex = 5 Or RadioButtonIndex = 6 Then
                    ValueRadioButton(RadioButtonIndex).Width = CInt(GroupBoxWidth * 0.4)
                Else
                    ValueRadioButton(RadioButtonIndex).Width = CInt(GroupBoxWidth * 0.8)
                End If
                ValueRadioButton(RadioButtonIndex).Top = CInt(RadioSpace * RadioButtonIndex - CSng(RadioSpace / 2))
                If RadioButtonIndex = 6 Then
                    'Exception för kontrollerna sig A-Textbox och RadioButton A
                    ValueRadioButton(RadioButtonIndex).Top = CInt(RadioSpace * (RadioButtonIndex - 1) - CSng(RadioSpace / 2))
                End If
            End If
        Next RadioButtonIndex
        ' Each number box is placed level with its button, 7 pixels to the right of the button's
        ' right edge, at 30% of the group width.
        LValueTextBox.Width = CInt(GroupBoxWidth * 0.3)
        LValueTextBox.Height = CInt(RadioHeight)
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7
        AValueTextBox.Width = CInt(GroupBoxWidth * 0.3)
        AValueTextBox.Height = CInt(RadioHeight)
        AValueTextBox.Top = ValueRadioButton(6).Top
        AValueTextBox.Left = ValueRadioButton(6).Right + 7
    End Sub

    ''' <summary>
    ''' Shows the object's values. A signal type outside 1..6 gives a beep and leaves the position
    ''' boxes unfilled. A controller button is selected only for types 1-3 with a number above 0.
    ''' </summary>
    Public Sub PopulateForm()
        If (MyGrafikRotameterObjekt.SigTyp > 0) And _
           (MyGrafikRotameterObjekt.SigTyp <= 6) Then
            If MyGrafikRotameterObjekt.SigTyp > 0 Then
                ValueRadioButton(MyGrafikRotameterObjekt.SigTyp).Select()
            End If

            SetValueTextBoxes(MyGrafikRotameterObjekt.SigTyp, MyGrafikRotameterObjekt.SigNummer)

            If (MyGrafikRotameterObjekt.SigTyp = 1 Or MyGrafikRotameterObjekt.SigTyp = 2 Or _
                MyGrafikRotameterObjekt.SigTyp = 3) AndAlso MyGrafikRotameterObjekt.SigNummer > 0 Then
                RegRadioButton(MyGrafikRotameterObjekt.SigNummer).Select()
            End If
            OvalShape1.FillColor = MyGrafikRotameterObjekt.RotameterColor
            PopulatePosTextBoxes()
        Else
            Beep()
        End If
        ' Riktning is used directly as an index into RiktningRadioButton, whose entries exist for
        ' 1 to 4.
        RiktningRadioButton(MyGrafikRotameterObjekt.Riktning).Select
    End Sub 'PopulateForm

    ''' <summary>
    ''' Shows LValueTextBox only for type 4 and AValueTextBox only for type 6. The controller list
    ''' GroupBox2 is shown for types 1-3. It also syncs the own-timer controls, where UpdateRate is
    ''' rounded to two decimals and the rate box is enabled only while OwnTimerUsed is set.
    ''' </summary>
    Private Sub SetValueTextBoxes(ByVal SigTyp As Integer, ByVal SigNummer As Integer)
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
        ' Setting Checked can raise OwnTimerUsedCheckBox_CheckedChanged, which calls PopulateForm
        ' and comes back here. Because the value already matches the object on the second pass,
        ' the chain stops.
        OwnTimerUsedCheckBox.Checked = MyGrafikRotameterObjekt.OwnTimerUsed
        UpdateRateTextBox.Text = CStr(Math.Round(CDbl( MyGrafikRotameterObjekt.UpdateRate),2))
        If MyGrafikRotameterObjekt.OwnTimerUsed Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Eight controller buttons, each labelled with its number and that controller's KretsNamn from
    ''' Reg.Regulator(1..8).
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()
        Dim RadioButtonIndex As Integer
        ReDim RegRadioButton(8)
        For RadioButtonIndex = 1 To 8
            RegRadioButton(RadioButtonIndex) = New RadioButton
            RegRadioButton(RadioButtonIndex).Tag = Str(RadioButtonIndex)
            RegRadioButton(RadioButtonIndex).Text = Str(RadioButtonIndex) & "  " _
                  & Reg.Regulator(RadioButtonIndex).KretsNamn
            AddHandler RegRadioButton(RadioButtonIndex).Click, _
              AddressOf Me.HandleDynamicRegRadioButtonClicked
            GroupBox2.Controls.Add(RegRadioButton(RadioButtonIndex))
        Next RadioButtonIndex
        PlaceRegRadioButtons()
    End Sub

    ''' <summary>
    ''' Stores the clicked controller number as SigNummer. The type is left unchanged.
    ''' </summary>
    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As Object, _
      ByVal e As System.EventArgs)
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        Dim ValdNummer As Integer = CInt(rb.Tag)
        MyGrafikRotameterObjekt.SigNummer = ValdNummer
        ValidationCheck()
    End Sub 'HandleDynamicRegRadioButtonClicked

    ''' <summary>
    ''' Same spacing as the other groups with eight slots. For 151x200: available = 183.5,
    ''' RadioSpace = 22.94, height = 15, Left = 11, tops 11 for the first button to 172 for the
    ''' eighth.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()
        Dim RadioHeight As Single
        Dim RadioSpace As Single
        Dim RadioButtonIndex As Integer
        Dim SigTypBoxFontHeight As Single = CSng(GroupBox2.Font.Height / 2)
        Dim GroupBoxAvailableHeight As Single = CSng(GroupBox2.ClientRectangle.Height * 0.95 - SigTypBoxFontHeight)
        Dim GroupBoxWidth As Single = GroupBox2.ClientRectangle.Width
        RadioSpace = CSng(GroupBoxAvailableHeight / 8)
        RadioHeight = CSng(RadioSpace * 0.65)
        For RadioButtonIndex = 1 To 8
            RegRadioButton(RadioButtonIndex).Height = CInt(RadioHeight)
            RegRadioButton(RadioButtonIndex).Left = CInt(GroupBoxWidth / 2 * 0.15)
            RegRadioButton(RadioButtonIndex).Top = CInt(RadioSpace * RadioButtonIndex _
                                                    - CSng(RadioSpace / 2))
        Next RadioButtonIndex
    End Sub 'PlaceRegRadioButtons

    ''' <summary>
    ''' Valid means X and Y lie inside BasicInfo.WorkArea (limits inclusive) and SigTyp is 1..6.
    ''' SigNummer must be 1..8 for types 1-3, 1..20 for type 4 and 1..500 for type 6; type 5 has no
    ''' number check. The text box handlers apply their own, separate limits before they write
    ''' SigNummer. Example: SigTyp 2 with SigNummer 9 fails.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim InputOk As Boolean = True
        If IsNothing(MyGrafikRotameterObjekt) Then
            Exit Sub
        End If
        If (MyGrafikRotameterObjekt.XPosP < BasicInfo.WorkArea.Left) Or _
           (MyGrafikRotameterObjekt.XPosP > BasicInfo.WorkArea.Right) Then
            InputOk = False
        End If
        If (MyGrafikRotameterObjekt.YPosP < BasicInfo.WorkArea.Top) Or _
           (MyGrafikRotameterObjekt.YPosP > BasicInfo.WorkArea.Bottom) Then
            InputOk = False
        End If
        If (MyGrafikRotameterObjekt.SigTyp < 1) Or _
           (MyGrafikRotameterObjekt.SigTyp > 6) Then
            InputOk = False
        End If
        If MyGrafikRotameterObjekt.SigTyp = 1 Or MyGrafikRotameterObjekt.SigTyp = 2 Or _
                   MyGrafikRotameterObjekt.SigTyp = 3 Then
            If (MyGrafikRotameterObjekt.SigNummer < 1) Or _
               (MyGrafikRotameterObjekt.SigNummer > 8) Then
                InputOk = False
            End If
        End If
        If MyGrafikRotameterObjekt.SigTyp = 4 Then
            If (MyGrafikRotameterObjekt.SigNummer < 1) Or _
               (MyGrafikRotameterObjekt.SigNummer > 20) Then
                InputOk = False
            End If
        End If
        If MyGrafikRotameterObjekt.SigTyp = 6 Then
            If (MyGrafikRotameterObjekt.SigNummer < 1) Or _
               (MyGrafikRotameterObjekt.SigNummer > ClassblockListor.maxA) Then
                InputOk = False
            End If
        End If
        ' Only Verkställ follows the result directly. OK stays as ApplyButton_Click left it.
        ApplyButton.Enabled = InputOk
        Objectvalidated = InputOk
    End Sub

    ''' <summary>
    ''' Copies the object's pixel values into all eight boxes, which relies on implicit
    ''' number-to-string conversion. Each assignment raises that box's TextChanged, which resets its
    ''' colour to white. Focus returns to TextBox1 so the arrow keys keep nudging the panel.
    ''' </summary>
    Public Sub PopulatePosTextBoxes()
        XPosTextBox.Text = MyGrafikRotameterObjekt.XPosP
        YPosTextBox.Text = MyGrafikRotameterObjekt.YPosP
        BreddTextBox.Text = MyGrafikRotameterObjekt.PanelBreddP
        LängdTextBox.Text = MyGrafikRotameterObjekt.PanelHöjdP
        RecYPosTextBox.Text = MyGrafikRotameterObjekt.YPosP
        RecXPosTextBox.Text = MyGrafikRotameterObjekt.XPosP
        RecWidthTextBox.Text = MyGrafikRotameterObjekt.RotBreddP
        RecLengthTextBox.Text = MyGrafikRotameterObjekt.RotLängdP
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Stores the page number. The object and its tag are taken only when an object is supplied, so
    ''' ObjectTag stays -1 for a new rotameter.
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikRotameterObjekt As ClassGrafikRotameter, ThisObjectTag As Integer)
        ' Detta anrop är obligatoriskt för Windows Form-designern.
        InitializeComponent()
        ValdBild = ThisBild
        If Not IsNothing(ThisGrafikRotameterObjekt) Then
            MyGrafikRotameterObjekt = ThisGrafikRotameterObjekt
            ObjectTag = ThisObjectTag
        End If
        ' Lägg till all initializing efter anropet till InitializeComponent().
    End Sub

    ''' <summary>
    ''' Enter only revalidates. The typed number is committed in LostFocus.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub 'LValueTextBox_KeyDown

    ''' <summary>
    ''' Accepts whole numbers 1..10 and writes them to SigNummer. Anything else turns the box red
    ''' and leaves SigNummer unchanged. The red clears on the next edit through TextChanged.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = LValueTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If TextBoxValue > 0 And TextBoxValue < 11 Then
                LValueTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.SigNummer = TextBoxValue
            Else
                LValueTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            LValueTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Draws the frame by hand, leaving a gap from x=10 to x=50 on the top line for the caption.
    ''' Skipped while the overlay covers the group.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        If Not InfoPlaceLabel.Visible = True Then
            Dim g As Graphics = e.Graphics
            Dim pen As New Pen(Color.Black, 1)
            g.DrawLine(pen, 0, 5, 0, GroupBox1.Height - 2)
            g.DrawLine(pen, 0, 5, 10, 5)
            g.DrawLine(pen, 50, 5, GroupBox1.Width - 2, 5)
            g.DrawLine(pen, GroupBox1.Width - 2, 5, _
                                GroupBox1.Width - 2, GroupBox1.Height - 2)
            g.DrawLine(pen, GroupBox1.Width - 2, _
                            GroupBox1.Height - 2, 0, GroupBox1.Height - 2)
            pen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Suppressing Enter stops the key reaching the text box. The value itself is committed in
    ''' LostFocus.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If
    End Sub 'AValueTextBox_KeyDown

    ''' <summary>
    ''' Accepts 1..499 for the A() number. Invalid input turns the box red and leaves SigNummer
    ''' unchanged.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = AValueTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If TextBoxValue > 0 And TextBoxValue < 500 Then
                MyGrafikRotameterObjekt.SigNummer = TextBoxValue
            Else
                AValueTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            AValueTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub 'AValueTextBox_LostFocus

    Private Sub AValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.TextChanged
        AValueTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same hand-drawn frame as GroupBox1, with the top-line gap widened to x=102 for the longer
    ''' caption.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        If Not InfoPlaceLabel.Visible = True Then
            Dim g As Graphics = e.Graphics
            Dim pen As New Pen(Color.Black, 1)
            g.DrawLine(pen, 0, 5, 0, GroupBox2.Height - 2)
            g.DrawLine(pen, 0, 5, 10, 5)
            g.DrawLine(pen, 102, 5, GroupBox2.Width - 2, 5)
            g.DrawLine(pen, GroupBox2.Width - 2, 5, _
                                GroupBox2.Width - 2, GroupBox2.Height - 2)
            g.DrawLine(pen, GroupBox2.Width - 2, _
                            GroupBox2.Height - 2, 0, GroupBox2.Height - 2)
            pen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Frame drawn only while a background image is used, with a caption gap from x=5 to x=85.
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint
        if not MyGrafikRotameterObjekt.BGUsed = True Then Exit Sub
            Dim g As Graphics = e.Graphics
            Dim pen As New Pen(Color.Black, 1)
            g.DrawLine(pen, 0, 5, 0, GroupBox3.Height - 2)
            g.DrawLine(pen, 0, 5, 5, 5)
            g.DrawLine(pen, 85, 5, GroupBox3.Width - 2, 5)
            g.DrawLine(pen, GroupBox3.Width - 2, 5, _
                                GroupBox3.Width - 2, GroupBox3.Height - 2)
            g.DrawLine(pen, GroupBox3.Width - 2, _
                            GroupBox3.Height - 2, 0, GroupBox3.Height - 2)
            pen.Dispose()
    End Sub

    ''' <summary>
    ''' Always drawn, with a caption gap from x=5 to x=95.
    ''' </summary>
    Private Sub GroupBox4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox4.Paint
            Dim g As Graphics = e.Graphics
            Dim pen As New Pen(Color.Black, 1)
            g.DrawLine(pen, 0, 5, 0, GroupBox4.Height - 2)
            g.DrawLine(pen, 0, 5, 5, 5)
            g.DrawLine(pen, 95, 5, GroupBox4.Width - 2, 5)
            g.DrawLine(pen, GroupBox4.Width - 2, 5, _
                                GroupBox4.Width - 2, GroupBox4.Height - 2)
            g.DrawLine(pen, GroupBox4.Width - 2, _
                            GroupBox4.Height - 2, 0, GroupBox4.Height - 2)
            pen.Dispose()
    End Sub
    ''' <summary>
    ''' Repaints the hand-drawn frames after the dialog moves and keeps the dialog above the main
    ''' window.
    ''' </summary>
    Private Sub GrafikRotameterFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GroupBox1.Refresh()
        GroupBox2.Refresh()
        GroupBox3.Refresh()
        GroupBox4.Refresh()
        GroupBox5.Refresh()
        TopMost = True
    End Sub
    ''' <summary>
    ''' Enter commits the X value. Only when the whole object is valid are the boxes refreshed and
    ''' the live panel moved to the new Left.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyXPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikRotameterObjekt.RotameterPanel.Left = MyGrafikRotameterObjekt.XPosP
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box commits the value as well but does not move the panel.
    ''' </summary>
    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub

    ''' <summary>
    ''' Accepts a whole number within WorkArea.Left..Right inclusive. Example: with a work area
    ''' 0..1919, the value 2000 turns the box red and XPosP keeps its old value.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = XPosTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If (TextBoxValue >= BasicInfo.WorkArea.Left) And (TextBoxValue <= _
                                                  BasicInfo.WorkArea.Right) Then
                XPosTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.XPosP = TextBoxValue
            Else
                XPosTextBox.BackColor = Color.Red
            End If
        Else
            XPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub 'ApplyXPos

    Private Sub XPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.TextChanged
        XPosTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Re-checks before building anything. It locks the background choice, then builds the preview
    ''' either with the image or without it. Only the background variant adds the panel to
    ''' HuvudFormulär here, which is why OK and Avbryt remove it again.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ValidationCheck()
        If Objectvalidated = False Then Exit Sub
        BGPCheckbox.Enabled  = False
        FileTextBox.Visible =False
        If MyGrafikRotameterObjekt.BGUsed Then
            MyGrafikRotameterObjekt.InitiateRotameterWithBG()
            HuvudFormulär.Controls.Add(MyGrafikRotameterObjekt.RotameterPanel)
        Else
            MyGrafikRotameterObjekt.InitiateRotameterNoBG()
        End If
        ' Starts the blink preview and enables OK, then swaps the value groups for the instruction
        ' overlay.
        StartBlinkTimer()
        OKButton.Enabled = True
        HideControls()
        TextBox1.Select
    End Sub

    ''' <summary>
    ''' BlinkState must be True as well, or the first tick switches the timer off again.
    ''' </summary>
    Public Sub StartBlinkTimer()
        BlinkTimer.Enabled = True
        MyGrafikRotameterObjekt.BlinkState = True
    End Sub

    ''' <summary>
    ''' Moves InfoPlaceLabel from GroupBox1 to the form itself so it stays visible while GroupBox1
    ''' is hidden.
    ''' </summary>
    Private Sub HideControls()
        GroupBox1.Visible = False
        GroupBox2.Visible = False
        InfoPlaceLabel.Visible = True
        InfoPlaceLabel.Parent = Me
        InfoPlaceLabel.BringToFront()
    End Sub

    ''' <summary>
    ''' With the designer interval of 500 ms, the panel alternates between RotameterColor and
    ''' Transparent, one full cycle per second. When BlinkState turns False, the next tick leaves
    ''' the panel transparent and stops the timer.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        If IsNothing(MyGrafikRotameterObjekt.RotameterPanel) Then Exit Sub
        BlinkStatus = Not BlinkStatus
        If Not MyGrafikRotameterObjekt.BlinkState Then
            MyGrafikRotameterObjekt.RotameterPanel.BackColor = Color.Transparent
            BlinkTimer.Enabled = False
            Exit Sub
        End If
        If BlinkStatus Then
            MyGrafikRotameterObjekt.RotameterPanel.BackColor = MyGrafikRotameterObjekt.RotameterColor
        Else
            MyGrafikRotameterObjekt.RotameterPanel.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Each arrow key moves the object one pixel and repositions the panel. Up lowers Y because
    ''' screen Y grows downward. The boxes are then refreshed and focus is kept here.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim Shifted As Boolean = False
        Select Case e.KeyCode
            Case Keys.Right
                MyGrafikRotameterObjekt.XPosP += 1
                MyGrafikRotameterObjekt.PlaceRotameterPanel(MyGrafikRotameterObjekt.XPosP, MyGrafikRotameterObjekt.YPosP)
                e.Handled = True
            Case Keys.Left
                MyGrafikRotameterObjekt.XPosP -= 1
                MyGrafikRotameterObjekt.PlaceRotameterPanel(MyGrafikRotameterObjekt.XPosP, MyGrafikRotameterObjekt.YPosP)
                e.Handled = True
            Case Keys.Up
                MyGrafikRotameterObjekt.YPosP -= 1
                MyGrafikRotameterObjekt.PlaceRotameterPanel(MyGrafikRotameterObjekt.XPosP, MyGrafikRotameterObjekt.YPosP) 
                e.Handled = True
            Case Keys.Down
                MyGrafikRotameterObjekt.YPosP += 1
                MyGrafikRotameterObjekt.PlaceRotameterPanel(MyGrafikRotameterObjekt.XPosP, MyGrafikRotameterObjekt.YPosP)
                e.Handled = True
        End Select
        PopulatePosTextBoxes()
        ValidationCheck()
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Same flow as the X box, applied to Y and the panel's Top.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyYPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikRotameterObjekt.RotameterPanel.Top = MyGrafikRotameterObjekt.YPosP
            End If
        End If
    End Sub
    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        ApplyYPos()
    End Sub
    ''' <summary>
    ''' Accepts a whole number within WorkArea.Top..Bottom inclusive. Otherwise the box turns red
    ''' and YPosP is unchanged.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = YPosTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If (TextBoxValue >= BasicInfo.WorkArea.Top) And (TextBoxValue <= _
                                                  BasicInfo.WorkArea.Bottom) Then
                YPosTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.YPosP = TextBoxValue
            Else
                YPosTextBox.BackColor = Color.Red
            End If
        Else
            YPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub 'ApplyYPos
    Private Sub YPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.TextChanged
        YPosTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Stops the preview and removes the old entry when an existing object is being edited. The
    ''' area is converted to pixels before the object is added to the page list. The preview panel
    ''' is then dropped, and a new panel is built from the last entry of Grafiklista(VBild).
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim ImageObjectCount As Integer
        Dim HÖjd As Integer  
        Dim Bredd As Integer
        ValidationCheck()
        If Objectvalidated = False Then Exit Sub
        blinkTimer.Enabled = False
        If ObjectTag >= 0 Then Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
        Bredd = MyGrafikRotameterObjekt.PanelBreddP
        HÖjd = MyGrafikRotameterObjekt.PanelHöjdP
        MyGrafikRotameterObjekt.ConvertRotAreaToPixels
        Grafik.AddRotameterObjectToList(MyGrafikRotameterObjekt, BasicInfo.VBild)
        HuvudFormulär.Controls.Remove(MyGrafikRotameterObjekt.RotameterPanel)
        ImageObjectCount = Grafik.Grafiklista(BasicInfo.VBild).Count
        Grafik.CreateAndPlacerotameterPanel(Grafik.Grafiklista(BasicInfo.VBild)(ImageObjectCount -1))
        MyGrafikRotameterObjekt.RotameterPanel.Refresh()
        Me.Dispose()
    End Sub

    Private Sub BreddTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyBredd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikRotameterObjekt.RotameterPanel.Width = MyGrafikRotameterObjekt.PanelBreddP
            End If
        End If
    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        applyBredd()
    End Sub

    ''' <summary>
    ''' Width accepts 0 or more, while ApplyLängd requires more than 0.
    ''' </summary>
    Private Sub ApplyBredd()
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = BreddTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If TextBoxValue >= 0 Then
                BreddTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.PanelBreddP = TextBoxValue
            Else
                BreddTextBox.BackColor = Color.Red
            End If
        Else
            BreddTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub 'ApplyBredd
    ''' <summary>
    ''' Tooltips for the background and update-rate controls.
    ''' </summary>
    Public Sub SetToolTips()
        ToolTip1.SetToolTip(BGPCheckBox, "Väljer om en bakgrundsbild skall användas till rotametern.")
        ToolTip1.SetToolTip(FileTextBox, "Filnamn för bakgrundsbilden till rotametern.")
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eget val av uppdateringstid. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub

    Private Sub BreddTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.TextChanged
        BreddTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Enter commits the height and, when the object is valid, resizes the live panel.
    ''' </summary>
    Private Sub LängdTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyLängd()
            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikRotameterObjekt.RotameterPanel.Height = MyGrafikRotameterObjekt.PanelHöjdP
            End If
        End If
    End Sub

    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        applyLängd()
    End Sub

    ''' <summary>
    ''' Height must be a whole number above 0. Invalid input turns the box red and PanelHöjdP is
    ''' unchanged.
    ''' </summary>
    Private Sub ApplyLängd()
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = LängdTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If TextBoxValue >0 Then 
                LängdTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.PanelHöjdP = TextBoxValue
            Else
                LängdTextBox.BackColor = Color.Red
            End If
        Else
            LängdTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub 'ApplyLängd

    Private Sub LängdTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.TextChanged
        LängdTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Grows the panel by one pixel of height and resizes it through the object.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        MyGrafikRotameterObjekt.PanelHöjdP += 1
        MyGrafikRotameterObjekt.SizeRotameterPanel(MyGrafikRotameterObjekt)
        PopulatePosTextBoxes()
    End Sub

    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        MyGrafikRotameterObjekt.PanelHöjdP -= 1
        MyGrafikRotameterObjekt.SizeRotameterPanel(MyGrafikRotameterObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' The dialog opens on the current colour. On OK the object, the live panel (through
    ''' SetRotameterColor) and the preview oval all take the new colour.
    ''' </summary>
    Private Sub OvalShape1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OvalShape1.Click
        ColorDialog1.Color = MyGrafikRotameterObjekt.RotameterColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            MyGrafikRotameterObjekt.RotameterColor = ColorDialog1.Color
            MyGrafikRotameterObjekt.SetRotameterColor()
            OvalShape1.FillColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Prepares the file dialog with an image filter, the program's image folder and an empty file
    ''' name.
    ''' </summary>
    Private Sub FileTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTextBox.Click
        OpenFileDialog1.Filter = "Bildfiler (*.bmp, *.jpg,*.png)|*.bmp;*.jpg;*.png|Alla Filer (*.*)|*.*"
        OpenFileDialog1.InitialDirectory = BasicInfo.ProgramDatafolder & Grafik.ImageFolder
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If Not OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub

    ''' <summary>
    ''' Not Not on CheckState gives 0 for Unchecked and 1 for Checked, so BGUsed becomes False or
    ''' True.
    ''' </summary>
    Private Sub BGPCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGPCheckBox.CheckedChanged
        MyGrafikRotameterObjekt.BGUsed = (Not Not BGPCheckBox.checkstate)
        SetBGP(MyGrafikRotameterObjekt)
    End Sub

    ''' <summary>
    ''' Keeps the rotameter width at least 1. Without a background image the panel width follows the
    ''' rotameter width. The area is converted to relative form and then redrawn.
    ''' </summary>
    Private Sub RecWidthDecButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                               Handles RecWIdthDecButton.Click
        If Not MyGrafikRotameterObjekt.RotBreddP > 1 Then Exit Sub
        MyGrafikRotameterObjekt.RotBreddP -= 1
        If Not MyGrafikRotameterObjekt.BGUsed Then MyGrafikRotameterObjekt.PanelBreddP = MyGrafikRotameterObjekt.RotBreddP
        MyGrafikRotameterObjekt.ConvertRotAreaToRel()
        MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
        Me.PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Same steps as the decrease button, with no upper limit.
    ''' </summary>
    Private Sub RecWidthIncButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                               Handles RecWIdthIncButton.Click
        MyGrafikRotameterObjekt.RotBreddP += 1
        If Not MyGrafikRotameterObjekt.BGUsed Then MyGrafikRotameterObjekt.PanelBreddP = MyGrafikRotameterObjekt.RotBreddP
        MyGrafikRotameterObjekt.ConvertRotAreaToRel()
        MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
        Me.PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Wired to RecYPosIncButton, the upper arrow beside the Längd box, so it lengthens the area by
    ''' one pixel. It clears RedrawRectangleFlag before drawing.
    ''' </summary>
    Private Sub RecHeightIncButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                               Handles RecYPosIncButton.Click
        MyGrafikRotameterObjekt.RotLängdP += 1
        If Not MyGrafikRotameterObjekt.BGUsed Then MyGrafikRotameterObjekt.PanelHöjdP = MyGrafikRotameterObjekt.RotLängdP
        MyGrafikRotameterObjekt.ConvertRotAreaToRel()
        MyGrafikRotameterObjekt.RedrawRectangleFlag = False
        MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
        Me.PopulatePosTextBoxes()
    End Sub


    ''' <summary>
    ''' Shortens the area by one pixel but never below 1. Without a background image the panel
    ''' height follows the rotameter length.
    ''' </summary>
    Private Sub RecHeightDecButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                               Handles RecHeightDecButton.Click
        If MyGrafikRotameterObjekt.RotLängdP > 1 Then
            MyGrafikRotameterObjekt.RotLängdP -= 1
            If Not MyGrafikRotameterObjekt.BGUsed Then MyGrafikRotameterObjekt.PanelHöjdP = MyGrafikRotameterObjekt.RotLängdP
            MyGrafikRotameterObjekt.ConvertRotAreaToRel()
            MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
            Me.PopulatePosTextBoxes()
        End If
    End Sub

    Private Sub YPosDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyGrafikRotameterObjekt.RotTopP += 1
        MyGrafikRotameterObjekt.ConvertRotAreaToRel()
        MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
        Me.PopulatePosTextBoxes()
    End Sub

    Private Sub YPosUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MyGrafikRotameterObjekt.RotTopP > 1 Then
            MyGrafikRotameterObjekt.RotTopP -= 1
            MyGrafikRotameterObjekt.ConvertRotAreaToRel()
            MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
            Me.PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Width must be a whole number above 0. The box is marked red otherwise.
    ''' </summary>
    Private Sub RecWidthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecWidthTextBox.LostFocus
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = RecWidthTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If TextBoxValue > 0 Then
                RecWidthTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.RotBreddP = TextBoxValue
            Else
                RecWidthTextBox.BackColor = Color.Red
            End If
        Else
            RecWidthTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub RecWidthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecWidthTextBox.TextChanged
        RecWidthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Length must be a whole number above 0. Invalid input turns the box red and leaves RotLängdP
    ''' unchanged.
    ''' </summary>
    Private Sub RecLengthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecLengthTextBox.LostFocus
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = RecLengthTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If TextBoxValue > 0 Then
                RecLengthTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.RotLängdP = TextBoxValue
            Else
                RecLengthTextBox.BackColor = Color.Red
            End If
        Else
            RecLengthTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub RecLengthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecLengthTextBox.TextChanged
        RecLengthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Sets RotTopP from the box. The box is disabled by SetBGP while a background image is used.
    ''' </summary>
    Private Sub RecYPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecYPosTextBox.LostFocus
        Dim TempString As String
        Dim TextBoxValue As Integer
        TempString = RecYPosTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CInt(TempString)
            If TextBoxValue > 0 Then
                RecYPosTextBox.Text = Str(TextBoxValue)
                MyGrafikRotameterObjekt.RotTopP = TextBoxValue
            Else
                RecYPosTextBox.BackColor = Color.Red
            End If
        Else
            RecYPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub RecYPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RecYPosTextBox.TextChanged
        RecYPosTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Writes the comment into the object on every keystroke, so the object always holds the text
    ''' now shown.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikRotameterObjekt.Comment = CommentTextBox.Text

    End Sub

    ''' <summary>
    ''' Narrows the panel by one pixel and stops at 0, the same lower limit ApplyBredd accepts.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        If MyGrafikRotameterObjekt.PanelBreddP > 0 Then
            MyGrafikRotameterObjekt.PanelBreddP -= 1
            MyGrafikRotameterObjekt.SizeRotameterPanel(MyGrafikRotameterObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Widens the panel by one pixel and resizes it through the object.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikRotameterObjekt.PanelBreddP += 1
        MyGrafikRotameterObjekt.SizeRotameterPanel(MyGrafikRotameterObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Adds one pixel to RotTopP, converts the area to relative form and redraws it with
    ''' RedrawRectangleFlag cleared.
    ''' </summary>
    Private Sub RecYPosUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecYPosUpButton.Click
        MyGrafikRotameterObjekt.RotTopP += 1
        MyGrafikRotameterObjekt.ConvertRotAreaToRel()
        MyGrafikRotameterObjekt.RedrawRectangleFlag = False
        MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
        Me.PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Subtracts one pixel from RotTopP, but only while it is above 1.
    ''' </summary>
    Private Sub RecYPosDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecYPosDownButton.Click
        If MyGrafikRotameterObjekt.RotTopP > 1 Then
            MyGrafikRotameterObjekt.RotTopP -= 1
            MyGrafikRotameterObjekt.ConvertRotAreaToRel()
            MyGrafikRotameterObjekt.RedrawRectangleFlag = False
            MyGrafikRotameterObjekt.CalcAndDrawRotameterArea(MyGrafikRotameterObjekt, True)
            Me.PopulatePosTextBoxes()
        End If
    End Sub

    Private Sub GroupBox5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox5.Enter

    End Sub

    ''' <summary>
    ''' Always drawn, with a caption gap from x=5 to x=55 for "Riktning".
    ''' </summary>
    Private Sub GroupBox5_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox5.Paint
        Dim g As Graphics = e.Graphics
        Dim pen As New Pen(Color.Black, 1)
        g.DrawLine(pen, 0, 5, 0, GroupBox5.Height - 2)
        g.DrawLine(pen, 0, 5, 5, 5)
        g.DrawLine(pen, 55, 5, GroupBox5.Width - 2, 5)
        g.DrawLine(pen, GroupBox5.Width - 2, 5, _
                            GroupBox5.Width - 2, GroupBox5.Height - 2)
        g.DrawLine(pen, GroupBox5.Width - 2, _
                        GroupBox5.Height - 2, 0, GroupBox5.Height - 2)
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' Stores the flag, then, once the button groups exist, lets PopulateForm, through
    ''' SetValueTextBoxes, enable or disable the rate box to match.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikRotameterObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        If IsNothing(RiktningRadioButton) Then Exit Sub
        PopulateForm()
    End Sub

    ''' <summary>
    ''' The rate must be a number above 0 and may have decimals. Invalid input turns the box red and
    ''' UpdateRate keeps its old value.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim TempString As String
        Dim TextBoxValue As Single
        TempString = UpdateRateTextBox.Text
        If IsNumeric(TempString) Then
            TextBoxValue = CSng(TempString)
            If TextBoxValue > 0 Then
                UpdateRateTextBox.Text = CStr(TextBoxValue)
                MyGrafikRotameterObjekt.UpdateRate = TextBoxValue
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
