Imports System.Math
Imports System.ComponentModel

Public Class GrafikFärgRutaFormulär

    Dim ValueRadioButton() As RadioButton
    Dim RegRadioButton() As RadioButton
    Dim RiktningRadioButton() As RadioButton
    Dim ValdBild As Integer
    Dim MyGrafikFärgRutaObjekt As ClassGrafikFärgRuta


    Dim Objectvalidated As Boolean = False


    Dim BlinkStatus As Boolean = False
    Dim ObjectTag As Integer = -1
    Dim ColorSelectLabel(10) As Label
    Dim ColorDelayTextbox() As TextBox


    Const TimerInterval As Single = 100

    Dim VScrollValue As Single


    ''' <summary>
    ''' Cancel only removes the preview label from the main form. It then clears and redraws every
    ''' graphic object on the current page, so the page shows the stored list again. All edits were
    ''' made on MyGrafikFärgRutaObjekt, which is the result of CloneViaSerialization and not the
    ''' passed-in object. Dispose then raises the Disposed handler.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click

        'Remove Controls

        HuvudFormulär.Controls.Remove(MyGrafikFärgRutaObjekt.FärgRutaLabel)

        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)

        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)

        Me.Dispose()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Runs after both OK and Cancel, since each ends with Me.Dispose. It clears the edit-form flag
    ''' set in Load and stores the form position, which the next Load reads back as its starting
    ''' location.
    ''' </summary>
    Private Sub GrafikFärgRutaFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location


    End Sub

    Private Sub GrafikFärgRutaFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' The order of steps matters. The object must exist before anything reads it. The stopwatch
    ''' must run before NextColor and ColorTimer use it. The radio buttons must exist before
    ''' PopulateForm selects them by index. The colour labels and delay boxes are built after
    ''' PopulateForm, so its SetColorDelayTimeBoxes call finds no boxes yet and does nothing; the
    ''' later call here sets them.
    ''' </summary>
    Private Sub GrafikFärgRutaFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = Grafik.EditFormPos

        InfoPlaceLabel.Text = "Dra Färgrutan till önskad position." & vbLf & vbCr & "Dra i nedre högra hörnet för att justera storlek" & vbLf & vbCr & "Finjustera med piltangenterna." & vbLf & vbCr & "Klicka på OK"

        ' With no object passed to New, the editor starts from a fresh ClassGrafikFärgRuta, and
        ' ObjectTag stays -1.
        If IsNothing(MyGrafikFärgRutaObjekt) Then
            MyGrafikFärgRutaObjekt = New ClassGrafikFärgRuta
        End If

        MyGrafikFärgRutaObjekt.MyStopWatch = Stopwatch.StartNew


        CreateMValueSelectRadioButtons()

        CreateRegValueSelectRadioButtons()

        Me.Text = "FärgRuta på Bild " & Str(ValdBild) & " " & BildEgenskaper(ValdBild).ÖverskriftText
        PopulateForm()


        ' Verkställ stays off until ValidationCheck enables it further down. OK stays off until
        ' ApplyButton_Click has placed the preview on the page.
        ApplyButton.Enabled = False
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False


        ' The scroll bar position runs from 0 to 100 and is handed to GetColorNumber in
        ' VScrollBar1_Scroll to preview a colour for non-time signals.
        VScrollBar1.Maximum = 100
        VScrollBar1.Minimum = 0
        VScrollBar1.LargeChange = 0

        ' TextBox1 has no border and the form's back colour, so it is practically invisible. It
        ' still takes keyboard focus, and its KeyDown handler turns arrow keys into one-pixel
        ' moves of the box.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = Me.BackColor


        CreateAndPlaceColorSelectLabelsAndTimeTextBoxes()


        ValidationCheck()
        ' ColorTimer ticks every 100 ms and drives the animated preview for the time signal type.
        ColorTimer.Interval = TimerInterval

        GrafikListaFormulär.Dispose()

        Me.TopMost = True
        Me.Activate()

        ' Stays set until the Disposed handler clears it.
        Grafik.EditFormOpen = True


        ' SigTyp 7 is the "Tid" button, the only type whose colour follows elapsed time instead of
        ' a process value.
        If MyGrafikFärgRutaObjekt.SigTyp = 7 Then
            ColorTimer.Enabled = True
        End If


        ' Called after the stopwatch has started and before the first ColorTimer tick, which reads
        ' EndTime, StartColor and EndColor from the object.
        MyGrafikFärgRutaObjekt.NextColor()

        CommentTextBox.Text = MyGrafikFärgRutaObjekt.Comment


        ' Colour delay times are only editable for the time signal; for the other types the boxes
        ' stay disabled.
        If MyGrafikFärgRutaObjekt.SigTyp = 7 Then
            SetColorDelayTimeBoxes(True)
        Else
            SetColorDelayTimeBoxes(False)
        End If

        SetToolTips()

    End Sub

    ''' <summary>
    ''' Index 0 of the array is left unused, so a button's index equals the SigTyp value it stands
    ''' for. Each Tag holds Str(J), for example " 3", and converts back to the integer 3 in the
    ''' click handler.
    ''' </summary>
    Private Sub CreateMValueSelectRadioButtons()

        'Antal Val
        ReDim ValueRadioButton(7)

        For J = 1 To 7

            ValueRadioButton(J) = New RadioButton
            ValueRadioButton(J).Tag = Str(J)
            ValueRadioButton(J).AutoSize = True

            ' Button 6 is created and positioned but never added to GroupBox1 and gets no click
            ' handler, so the user can only pick types 1–5 and 7.
            If J <> 6 Then
                'Exceptions (Textbox and radiobutton at the same time not needed)
                AddHandler ValueRadioButton(J).Click, AddressOf Me.HandleDynamicRadioButtonClicked
                GroupBox1.Controls.Add(ValueRadioButton(J))
            End If


        Next

        ValueRadioButton(1).Text = "Börvärde"
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(5).Text = "A()"
        ValueRadioButton(7).Text = "Tid"

        PlaceSigTypRadioButtons()
        ' Shows the L or A number box only if the current SigTyp needs one.
        SetValueTextBoxes(MyGrafikFärgRutaObjekt.SigTyp, MyGrafikFärgRutaObjekt.SigNummer)

    End Sub

    ''' <summary>
    ''' The sender's Tag string converts implicitly to the signal type number. SigNummer is left
    ''' unchanged, so switching from regulator 3 to A() keeps 3 until the A box is edited.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Sender2 As RadioButton = CType(sender, RadioButton)

        Dim iRB As Integer = Sender2.Tag

        MyGrafikFärgRutaObjekt.SigTyp = iRB


        ' Only the time type writes text into ExampleLabel, through ColorTimer_Tick. Any other
        ' type clears the leftover seconds display.
        If iRB < 7 Then
            ExampleLabel.Text = ""

        End If




        SetValueTextBoxes(MyGrafikFärgRutaObjekt.SigTyp, MyGrafikFärgRutaObjekt.SigNummer)
        ValidationCheck()


        ' Switching type also switches whether the per-colour delay boxes can be edited.
        If MyGrafikFärgRutaObjekt.SigTyp = 7 Then
            SetColorDelayTimeBoxes(True)
        Else
            SetColorDelayTimeBoxes(False)
        End If


    End Sub
    ''' <summary>
    ''' Spreads the seven type buttons over six rows of GroupBox1; Tid takes row 6 because button 6
    ''' is not shown. The Single results are rounded when assigned to the integer Top, Height and
    ''' Width properties.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()

        Dim SecondHeight As Single
        Dim PreferredButtonHeight As Single
        Dim AvailableHeight As Single
        Dim TextHeigth As Single
        Dim MyWidth As Single
        Dim MyLeft As Single
        Dim MyTop As Single
        Dim Logic As Boolean

        ' Half the caption font height is kept free for the group box title.
        TextHeigth = GroupBox1.Font.Height / 2

        MyLeft = GroupBox1.Left  'Within panel
        MyTop = GroupBox1.Top

        ' Example with the 131×156 box and a font height of 13: available height = 0.95×156 − 6.5
        ' = 141.7 and row height = 23.6. Button height is then 15.4 and button 1's top is 11.8.
        AvailableHeight = 0.95 * GroupBox1.ClientRectangle.Height - TextHeigth
        MyWidth = GroupBox1.ClientRectangle.Width

        SecondHeight = AvailableHeight / 6
        PreferredButtonHeight = SecondHeight * 0.65 'To avoid clipping of text

        For J = 1 To 7
            ValueRadioButton(J).Height = PreferredButtonHeight
            ValueRadioButton(J).Left = MyWidth * 0.15
            ' Buttons 4, 5 and 7 get 40% of the width instead of 80%. For 4 and 5 this leaves room
            ' for the L and A number boxes placed to their right.
            If J = 4 Or J = 5 Or J = 7 Then
                ValueRadioButton(J).Width = MyWidth * 0.4
            Else
                ValueRadioButton(J).Width = MyWidth * 0.8
            End If
            If J < 7 Then
                ValueRadioButton(J).Top = SecondHeight * J - SecondHeight / 2
            Else
                ' Button 7 uses the row of the hidden button 6: 23.6×6 − 11.8 = 130 in the
                ' example.
                ValueRadioButton(J).Top = SecondHeight * (J - 1) - SecondHeight / 2
            End If
        Next

        ' The number boxes line up with the Last() and A() buttons, 7 px to their right.
        LValueTextBox.Width = MyWidth * 0.3
        LValueTextBox.Height = PreferredButtonHeight
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7

        AValueTextBox.Width = MyWidth * 0.3
        AValueTextBox.Height = PreferredButtonHeight
        AValueTextBox.Top = ValueRadioButton(5).Top
        AValueTextBox.Left = ValueRadioButton(5).Right + 7



        Return
    End Sub

  

    ''' <summary>
    ''' Copies the object's settings into the controls. It is called from Load and again whenever
    ''' the own-timer checkbox changes.
    ''' </summary>
    Public Sub PopulateForm()

        'Gränssnittet med data

        'Values
        If MyGrafikFärgRutaObjekt.SigTyp > 0 Then
            ValueRadioButton(MyGrafikFärgRutaObjekt.SigTyp).Checked = True
        End If
        SetValueTextBoxes(MyGrafikFärgRutaObjekt.SigTyp, MyGrafikFärgRutaObjekt.SigNummer)


        'Regnummer Select Radiobutton
        If MyGrafikFärgRutaObjekt.SigTyp = 1 Or MyGrafikFärgRutaObjekt.SigTyp = 2 Or MyGrafikFärgRutaObjekt.SigTyp = 3 Then
            If MyGrafikFärgRutaObjekt.SigNummer > 0 And MyGrafikFärgRutaObjekt.SigNummer <= 8 Then
                RegRadioButton(MyGrafikFärgRutaObjekt.SigNummer).Select()
            End If
        End If


        'Ram
        If MyGrafikFärgRutaObjekt.Border = True Then
            RamCheckBox.Checked = True
        Else
            RamCheckBox.Checked = False
        End If


        PopulatePosTextBoxes()


        ' Writing the text box fires its TextChanged handler, which only resets the background
        ' colour. The number is taken over only in CheckNumberOfColors.
        NumberOfColorsTextBox.Text = MyGrafikFärgRutaObjekt.NumberOfColors


        If MyGrafikFärgRutaObjekt.SigTyp = 7 Then
            SetColorDelayTimeBoxes(True)
        Else
            SetColorDelayTimeBoxes(False)
        End If


        OwnTimerUsedCheckBox.Checked = MyGrafikFärgRutaObjekt.OwnTimerUsed

        ' Shown in the current culture's number format: 2.456 becomes "2.46".
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikFärgRutaObjekt.UpdateRate, 2))


      

        ' The update rate box is editable only when the object uses its own timer. Setting Checked
        ' to the value already stored raises no CheckedChanged, so calling this from that handler
        ' does not loop.
        If MyGrafikFärgRutaObjekt.OwnTimerUsed Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True

        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False

        End If

        Return

    End Sub

    Public Sub SetToolTips()
        ToolTip1.SetToolTip(Me.UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(Me.OwnTimerUsedCheckBox, "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eller eget val av uppdateringstid. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub
    ''' <summary>
    ''' Does nothing while the object's ColorSelectOpen flag is set. Otherwise the example label
    ''' takes the object's NewColor.
    ''' </summary>
    Public Sub PopulateExampleLabel()

        If MyGrafikFärgRutaObjekt.ColorSelectOpen = True Then
            Exit Sub
        End If


        ExampleLabel.BackColor = MyGrafikFärgRutaObjekt.NewColor


    End Sub

    ''' <summary>
    ''' Both number boxes are hidden first, so at most one is visible: L for type 4, A for type 5,
    ''' each showing SigNummer.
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
        ' The regulator group box is visible only for types 1–3.
        If SigTyp > 0 And SigTyp < 4 Then
            GroupBox2.Visible = True

        Else
            GroupBox2.Visible = False
        End If


        ' Non-time types preview colours with the scroll bar. The time type hides it and runs
        ' ColorTimer instead.
        If SigTyp <> 7 Then
            VScrollBar1.Visible = True
            ColorTimer.Enabled = False
        Else
            VScrollBar1.Visible = False
            ColorTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds one clickable colour label and one delay text box per colour, for NumberOfColors
    ''' rows. Slot 0 of both arrays stays unused, so a row's index equals its Tag and its index into
    ''' ColorArray and TimeArray.
    ''' </summary>
    Private Sub CreateAndPlaceColorSelectLabelsAndTimeTextBoxes()

        'WaveLength



        WaveLengthTextBox.Text = MyGrafikFärgRutaObjekt.NumberOfColors

        'Remove all textboxes and labels
        For I = 1 To 10

            Controls.Remove(ColorSelectLabel(I))
            ColorSelectLabel(I) = Nothing
            If ColorDelayTextbox IsNot Nothing Then Controls.Remove(ColorDelayTextbox(I))

        Next

        ' Repaints the form after the old labels are removed and before the new ones are built.
        Me.Refresh()


        'Generate new colorSelecetLabels
        ReDim ColorSelectLabel(10)
        ReDim ColorDelayTextbox(10)

        ' ---------- labels --------------
        For I = 1 To MyGrafikFärgRutaObjekt.NumberOfColors
            ColorSelectLabel(I) = New Label
            ColorSelectLabel(I).Left = 340
            ColorSelectLabel(I).Width = 30

            If I = 1 Then
                ' With Label3 ending at y 43 and the default label height of 23, rows start at 48,
                ' 76, 104 and so on, 5 px apart.
                ColorSelectLabel(I).Top = Label3.Bottom + 5
            Else
                ColorSelectLabel(I).Top = ColorSelectLabel(I - 1).Bottom + 5
            End If

            ColorSelectLabel(I).AutoSize = False
            ColorSelectLabel(I).BorderStyle = BorderStyle.FixedSingle
            ColorSelectLabel(I).BackColor = MyGrafikFärgRutaObjekt.ColorArray(I)
            ColorSelectLabel(I).Tag = I
            AddHandler ColorSelectLabel(I).Click, AddressOf Me.HandleDynamicColorSelectLabelClicked
            If I <= MyGrafikFärgRutaObjekt.NumberOfColors Then
                Me.Controls.Add(ColorSelectLabel(I))
                ColorSelectLabel(I).Refresh()
            End If

        Next



        ' ---------- TextBoxes --------------

        For i = 1 To MyGrafikFärgRutaObjekt.NumberOfColors

            Me.Controls.Remove(ColorDelayTextbox(i))
            ColorDelayTextbox(i) = New TextBox
            ColorDelayTextbox(i).Height = ColorSelectLabel(i).Height
            ' Delay boxes sit 20 px right of their 30 px wide label, at x 390. After being added,
            ' a box's final Top is set to its label's Top so each time stays on the colour's row.
            ColorDelayTextbox(i).Left = ColorSelectLabel(i).Right + 20
            ColorDelayTextbox(i).Top = ColorSelectLabel(i).Top

            ColorDelayTextbox(i).Width = 40

            If i = 1 Then
                ColorDelayTextbox(i).Top = 40


            Else
                ColorDelayTextbox(i).Top = ColorDelayTextbox(i - 1).Bottom + 5
            End If

            ColorDelayTextbox(i).AutoSize = False
            ColorDelayTextbox(i).TextAlign = HorizontalAlignment.Center
            ColorDelayTextbox(i).BorderStyle = BorderStyle.FixedSingle
            ' Each delay box shows the colour's time from TimeArray. The LostFocus handler writes
            ' an edited value back to the same index.
            ColorDelayTextbox(i).Text = MyGrafikFärgRutaObjekt.TimeArray(i)
            ColorDelayTextbox(i).Tag = i
            AddHandler ColorDelayTextbox(i).LostFocus, AddressOf Me.HandleDynamicColorDelayTextBoxLostFocus
            If i <= MyGrafikFärgRutaObjekt.NumberOfColors Then
                Me.Controls.Add(ColorDelayTextbox(i))
                ColorDelayTextbox(i).Top = ColorSelectLabel(i).Top
            End If


        Next

        Dim ThisTag As Integer
        ' Iterates over a copy of Controls so removing items does not disturb the loop. Any
        ' form-level control whose Tag converts to a number above NumberOfColors is removed.
        ' Controls with no Tag convert to 0 and stay.
        For Each MyControl In New ArrayList(Me.Controls)
            ThisTag = MyControl.tag
            If ThisTag > MyGrafikFärgRutaObjekt.NumberOfColors Then
                Controls.Remove(MyControl)

            End If
        Next


    End Sub

    ''' <summary>
    ''' The array check covers calls made before the boxes have been built, as happens from
    ''' PopulateForm during Load.
    ''' </summary>
    Private Sub SetColorDelayTimeBoxes(ByVal Status As Boolean)

        For I = 1 To MyGrafikFärgRutaObjekt.NumberOfColors
            If ColorDelayTextbox IsNot Nothing Then
                ColorDelayTextbox(I).Enabled = Status
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds radio buttons 1–8, one per regulator, labelled with the number and that regulator's
    ''' KretsNamn. As with the type buttons, the Tag holds the number as text.
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()

        'Antal Val
        ReDim RegRadioButton(8)

        For J = 1 To 8

            RegRadioButton(J) = New RadioButton
            RegRadioButton(J).Tag = Str(J)
            RegRadioButton(J).Text = (Str(J)) & "  " & Reg.Regulator(J).KretsNamn
            AddHandler RegRadioButton(J).Click, AddressOf Me.HandleDynamicRegRadioButtonClicked
            GroupBox2.Controls.Add(RegRadioButton(J))
        Next

        PlaceRegRadioButtons()

    End Sub

    ''' <summary>
    ''' Picks the colour of the clicked row; the label's Tag is its index into ColorArray. Colour
    ''' cycling pauses while the colour dialog is open.
    ''' </summary>
    Private Sub HandleDynamicColorSelectLabelClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim I As Integer = CInt(CType(sender, Label).Tag)
        MyGrafikFärgRutaObjekt.ColorSelectOpen = True
        ColorDialog1.Color = MyGrafikFärgRutaObjekt.ColorArray(I)
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            MyGrafikFärgRutaObjekt.ColorArray(I) = ColorDialog1.Color
            ColorSelectLabel(I).BackColor = ColorDialog1.Color
        End If
        MyGrafikFärgRutaObjekt.ColorSelectOpen = False
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' A value is accepted only if it is numeric and greater than zero. It is then stored as
    ''' seconds for that colour in TimeArray, at the index given by the box's Tag. Otherwise the box
    ''' turns red and the stored time is unchanged.
    ''' </summary>
    Private Sub HandleDynamicColorDelayTextBoxLostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Sender2 As TextBox = CType(sender, TextBox)

        Dim iRB As Integer = Sender2.Tag
        Dim VText As String = ColorDelayTextbox(iRB).Text


        If IsNumeric(VText) = True Then
            Dim SingleT As Single = CType(VText, Single)
            If VText > 0 Then       'Also NonZero
                ColorDelayTextbox(iRB).Text = Str(VText)
                MyGrafikFärgRutaObjekt.TimeArray(iRB) = SingleT

            Else
                ColorDelayTextbox(iRB).BackColor = Color.Red
            End If
        Else
            ColorDelayTextbox(iRB).BackColor = Color.Red
        End If
        ValidationCheck()

    End Sub
    ''' <summary>
    ''' Stores the chosen regulator number 1–8 as SigNummer.
    ''' </summary>
    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Sender2 As RadioButton = CType(sender, RadioButton)

        Dim iRB As Integer = Sender2.Tag

        MyGrafikFärgRutaObjekt.SigNummer = iRB


        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Example with the 134×200 box and a font height of 13: available height = 0.95×200 − 6.5 =
    ''' 183.5 and row height = 22.9. Buttons are 14.9 high, start at x 10, and their tops run from
    ''' 11.5 to 172.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()

        Dim SecondHeight As Single
        Dim PreferredButtonHeight As Single
        Dim AvailableHeight As Single
        Dim TextHeigth As Single
        Dim MyWidth As Single


        TextHeigth = GroupBox2.Font.Height / 2

        AvailableHeight = 0.95 * GroupBox2.ClientRectangle.Height - TextHeigth
        MyWidth = GroupBox2.ClientRectangle.Width

        SecondHeight = AvailableHeight / 8
        PreferredButtonHeight = SecondHeight * 0.65 'To avoid clipping of text

        For J = 1 To 8
            RegRadioButton(J).Height = PreferredButtonHeight
            RegRadioButton(J).Left = MyWidth / 2 * 0.15
            RegRadioButton(J).Top = SecondHeight * J - SecondHeight / 2
        Next




        Return
    End Sub

    ''' <summary>
    ''' Checks the whole object against the current screen work area and enables Verkställ only when
    ''' every rule holds. The result is also kept in Objectvalidated for the Enter handlers. Width,
    ''' height and update rate are not part of this check. OK is never disabled here.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim MyValid As Boolean = True


        ' With no object yet, the previous enable state and Objectvalidated are left as they were.
        If IsNothing(MyGrafikFärgRutaObjekt) Then
            Exit Sub
        End If


        'X Pos
        If MyGrafikFärgRutaObjekt.XposP < BasicInfo.WorkArea.Left Or MyGrafikFärgRutaObjekt.XposP > BasicInfo.WorkArea.Right Then
            MyValid = False
        End If

        'Y Pos
        If MyGrafikFärgRutaObjekt.YposP < BasicInfo.WorkArea.Top Or MyGrafikFärgRutaObjekt.YposP > BasicInfo.WorkArea.Bottom Then
            MyValid = False
        End If

        'SigTYp
        If MyGrafikFärgRutaObjekt.SigTyp < 1 Or MyGrafikFärgRutaObjekt.SigTyp > 7 Then
            MyValid = False
        End If

        'SigNummer
        If MyGrafikFärgRutaObjekt.SigTyp = 1 Or MyGrafikFärgRutaObjekt.SigTyp = 2 Or MyGrafikFärgRutaObjekt.SigTyp = 3 Then
            If MyGrafikFärgRutaObjekt.SigNummer < 1 Or MyGrafikFärgRutaObjekt.SigNummer > 8 Then
                MyValid = False
            End If
        End If
        ' Last() indices 1–20 and A() indices 1–500 are accepted here. The text box handlers apply
        ' their own ranges before writing SigNummer.
        If MyGrafikFärgRutaObjekt.SigTyp = 4 Then
            If MyGrafikFärgRutaObjekt.SigNummer < 1 Or MyGrafikFärgRutaObjekt.SigNummer > 20 Then
                MyValid = False
            End If
        End If
        If MyGrafikFärgRutaObjekt.SigTyp = 5 Then
            If MyGrafikFärgRutaObjekt.SigNummer < 1 Or MyGrafikFärgRutaObjekt.SigNummer > 500 Then
                MyValid = False
            End If
        End If
        If MyGrafikFärgRutaObjekt.SigTyp = 7 Then

        End If

        ' Between 2 and 10 colours, matching the 10 label slots.
        If MyGrafikFärgRutaObjekt.NumberOfColors < 2 Or MyGrafikFärgRutaObjekt.NumberOfColors > 10 Then
            MyValid = False
        End If

        ApplyButton.Enabled = MyValid
        Objectvalidated = MyValid


    End Sub

    ''' <summary>
    ''' Writing each Text also fires TextChanged, which turns a red box back to white. Moving focus
    ''' to TextBox1 fires the LostFocus handler of whichever box had focus, and lets the arrow keys
    ''' nudge the box straight away.
    ''' </summary>
    Public Sub PopulatePosTextBoxes()
        XPosTextBox.Text = MyGrafikFärgRutaObjekt.XposP
        YPosTextBox.Text = MyGrafikFärgRutaObjekt.YposP
        BreddTextBox.Text = MyGrafikFärgRutaObjekt.BreddP
        LängdTextBox.Text = MyGrafikFärgRutaObjekt.LängdP

        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' The object passed in goes through BasicMethod.CloneViaSerialization, and only the result is
    ''' edited. It gets its own new label and timer, so the on-screen object is not shared.
    ''' ObjectTag is stored only in this case; without an object it stays -1, which OK treats as a
    ''' new object.
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikFärgRutaObjekt As ClassGrafikFärgRuta, ByVal ThisObjectTag As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ValdBild = ThisBild

        If IsNothing(ThisGrafikFärgRutaObjekt) = False Then
            MyGrafikFärgRutaObjekt = BasicMethod.CloneViaSerialization(ThisGrafikFärgRutaObjekt)
            MyGrafikFärgRutaObjekt.FärgRutaLabel = New System.Windows.Forms.Label
            MyGrafikFärgRutaObjekt.ColorTimer = New System.Windows.Forms.Timer
            ObjectTag = ThisObjectTag
        End If

    End Sub


    Private Sub BValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Enter only re-runs the validation. The typed value is applied in the LostFocus handler.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' CType to Long rounds to the nearest even number on ties, so "2.5" becomes 2 and "3.6"
    ''' becomes 4. Only 1–10 is written to SigNummer; other values turn the box red and leave
    ''' SigNummer unchanged.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus

        Dim VText As String
        VText = LValueTextBox.Text
        Dim LValue As Integer

        If IsNumeric(VText) = True Then
            LValue = Int(CType(VText, Long))
            If LValue > 0 And LValue < 11 Then
                LValueTextBox.Text = Str(LValue)
                MyGrafikFärgRutaObjekt.SigNummer = LValue
            Else
                LValueTextBox.BackColor = Color.Red
            End If
        Else
            LValueTextBox.BackColor = Color.Red
        End If
        ValidationCheck()

    End Sub

    ''' <summary>
    ''' Any edit, whether typed or set by code, clears the red error colour.
    ''' </summary>
    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Draws a black frame over the group box with a gap in the top line from x 10 to 50 for the
    ''' caption. All lines are measured from the group box client rectangle.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint

        Dim g As Graphics = e.Graphics
        Dim myPen As New System.Drawing.Pen(Color.Black, 1)
        g.DrawLine(myPen, 0, 5, 0, GroupBox1.ClientRectangle.Height - 2)         'Vänster Linje nedåt
        g.DrawLine(myPen, 0, 5, 10, 5)         'Top linje till textstart
        g.DrawLine(myPen, 50, 5, GroupBox1.ClientRectangle.Width - 2, 5) 'Topplinje resten lång
        g.DrawLine(myPen, GroupBox1.ClientRectangle.Width - 2, 5, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2) 'Högerlinje
        g.DrawLine(myPen, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2, 0, GroupBox1.ClientRectangle.Height - 2) 'Bottenlinje
        myPen.Dispose()


    End Sub

    ''' <summary>
    ''' Handled and SuppressKeyPress stop the system beep for Enter in a single-line box.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True  '  so the bing tone is not given
            e.SuppressKeyPress = True ' also works
            ValidationCheck()
        End If


    End Sub

    ''' <summary>
    ''' Same rounding as the L box. Accepted values are 1–499.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim VText As String
        VText = AValueTextBox.Text


        Dim AValue As Integer
        If IsNumeric(VText) = True Then


            AValue = Int(CType(VText, Long))
            If AValue > 0 And AValue < 500 Then
                AValueTextBox.Text = Str(AValue)
                MyGrafikFärgRutaObjekt.SigNummer = AValue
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
    ''' Same frame as GroupBox1, with the caption gap from x 10 to 102 for the longer title.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        Dim g As Graphics = e.Graphics
        Dim myPen As New System.Drawing.Pen(Color.Black, 1)

        g.DrawLine(myPen, 0, 5, 0, GroupBox2.ClientRectangle.Height - 2)         'Vänster Linje nedåt
        g.DrawLine(myPen, 0, 5, 10, 5)         'Top linje till textstart
        g.DrawLine(myPen, 102, 5, GroupBox2.ClientRectangle.Width - 2, 5) 'Topplinje resten lång
        g.DrawLine(myPen, GroupBox2.ClientRectangle.Width - 2, 5, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2) 'Högerlinje
        g.DrawLine(myPen, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2) 'Bottenlinje
        myPen.Dispose()

    End Sub

    ''' <summary>
    ''' Caption gap from x 5 to 35 for "Sinus".
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint


        Dim g As Graphics = e.Graphics
        Dim myPen As New System.Drawing.Pen(Color.Black, 1)

        g.DrawLine(myPen, 0, 5, 0, GroupBox3.ClientRectangle.Height - 2)         'Vänster Linje nedåt
        g.DrawLine(myPen, 0, 5, 5, 5)         'Top linje till textstart
        g.DrawLine(myPen, 35, 5, GroupBox3.ClientRectangle.Width - 2, 5) 'Topplinje resten lång
        g.DrawLine(myPen, GroupBox3.ClientRectangle.Width - 2, 5, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2) 'Högerlinje
        g.DrawLine(myPen, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2, 0, GroupBox3.ClientRectangle.Height - 2) 'Bottenlinje
        myPen.Dispose()


    End Sub

  
    ''' <summary>
    ''' Forces the hand-drawn frames to repaint after the form moves, and keeps the form above the
    ''' main window.
    ''' </summary>
    Private Sub GrafikFärgRutaFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

        GroupBox1.Refresh()
        GroupBox2.Refresh()
        GroupBox3.Refresh()
        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Enter applies the X value. If the whole object then validates, the preview label on the page
    ''' moves to the new X position at once.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            ApplyXPos()

            If Objectvalidated Then

                PopulatePosTextBoxes()
                'Verkställ
                MyGrafikFärgRutaObjekt.FärgRutaLabel.Left = MyGrafikFärgRutaObjekt.XposP

            End If
        End If

    End Sub

    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub

    ''' <summary>
    ''' CInt rounds ties to even, so "120.5" gives 120. The value is stored only if it lies within
    ''' the work area's left and right edges, inclusive. Otherwise the box turns red and XposP keeps
    ''' its old value.
    ''' </summary>
    Private Sub ApplyXPos()

        Dim XPosString As String 'STring på från X-Pos Textboxen
        XPosString = XPosTextBox.Text
        Dim XPosValue As Integer 'X-värd
        If IsNumeric(XPosString) = True Then
            XPosValue = CInt(XPosString)
            If XPosValue >= BasicInfo.WorkArea.Left And XPosValue <= BasicInfo.WorkArea.Right Then 'Skärmstorlek
                XPosTextBox.Text = Str(XPosValue)
                MyGrafikFärgRutaObjekt.XposP = XPosValue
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
    ''' Re-validates, then builds the object's label and adds it to the main form so the box appears
    ''' on the page. Only after this is OK enabled.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click

        ValidationCheck()

        If Objectvalidated = False Then
            Exit Sub
        End If

        MyGrafikFärgRutaObjekt.InitiateFärgRutaLabel()

        HuvudFormulär.Controls.Add(MyGrafikFärgRutaObjekt.FärgRutaLabel)


        'Place Help-Textbox
        OKButton.Enabled = True
        ' Moves InfoPlaceLabel out of GroupBox1 into HelpPanel and fills the panel with it, a 1 px
        ' offset inside the border. The panel is brought to the front so it covers the controls
        ' under it.
        If InfoPlaceLabel.Parent IsNot HelpPanel Then
            HelpPanel.Size = InfoPlaceLabel.Size
            HelpPanel.Location = InfoPlaceLabel.Location
            HelpPanel.Controls.Add(InfoPlaceLabel)
        End If
        HelpPanel.Visible = True
        InfoPlaceLabel.Top = 1
        InfoPlaceLabel.Left = 1
        InfoPlaceLabel.Width = HelpPanel.ClientRectangle.Width
        InfoPlaceLabel.Height = HelpPanel.ClientRectangle.Height
        InfoPlaceLabel.Visible = True
        HelpPanel.BringToFront()

        ' Focus on the hidden TextBox1 lets the arrow keys move the box. The help panel hides
        ' again as soon as TextBox1 loses focus.
        TextBox1.Select()

    End Sub

    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick


    End Sub

    ''' <summary>
    ''' Each arrow key moves the box by one pixel. Y grows downward on screen, so Up subtracts 1.
    ''' Handled stops the beep. The position boxes are refreshed after every key, arrow or not.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        Dim Förändrad As Boolean = False

        Select Case e.KeyCode

            Case Keys.Right
                MyGrafikFärgRutaObjekt.XposP = MyGrafikFärgRutaObjekt.XposP + 1
                MyGrafikFärgRutaObjekt.PlaceFärgRutalabel(MyGrafikFärgRutaObjekt.XposP, MyGrafikFärgRutaObjekt.YposP)
                e.Handled = True  '  so the bing tone is not given
            Case Keys.Left
                MyGrafikFärgRutaObjekt.XposP = MyGrafikFärgRutaObjekt.XposP - 1
                MyGrafikFärgRutaObjekt.PlaceFärgRutalabel(MyGrafikFärgRutaObjekt.XposP, MyGrafikFärgRutaObjekt.YposP)
                e.Handled = True  '  so the bing tone is not given
            Case Keys.Up
                MyGrafikFärgRutaObjekt.YposP = MyGrafikFärgRutaObjekt.YposP - 1
                MyGrafikFärgRutaObjekt.PlaceFärgRutalabel(MyGrafikFärgRutaObjekt.XposP, MyGrafikFärgRutaObjekt.YposP)
                e.Handled = True  '  so the bing tone is not given
            Case Keys.Down
                MyGrafikFärgRutaObjekt.YposP = MyGrafikFärgRutaObjekt.YposP + 1
                MyGrafikFärgRutaObjekt.PlaceFärgRutalabel(MyGrafikFärgRutaObjekt.XposP, MyGrafikFärgRutaObjekt.YposP)
                e.Handled = True  '  so the bing tone is not given
        End Select

        PopulatePosTextBoxes()
        TextBox1.Select()


    End Sub

    ''' <summary>
    ''' Same as the X handler, for the vertical position and the label's Top.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            ApplyYPos()

            If Objectvalidated Then
                PopulatePosTextBoxes()
                'Verkställ
                MyGrafikFärgRutaObjekt.FärgRutaLabel.Top = MyGrafikFärgRutaObjekt.YposP
            End If
        End If

    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus

        ApplyYPos()

    End Sub

    ''' <summary>
    ''' Same rules as ApplyXPos, checked against the work area's top and bottom.
    ''' </summary>
    Private Sub ApplyYPos()

        Dim YPosString As String 'STring på från Y-Pos Textboxen
        YPosString = YPosTextBox.Text
        Dim YPosValue As Integer 'Y-värd
        If IsNumeric(YPosString) = True Then
            YPosValue = CInt(YPosString)
            If YPosValue >= BasicInfo.WorkArea.Top And YPosValue <= BasicInfo.WorkArea.Bottom Then 'Skärmstorlek
                YPosTextBox.Text = Str(YPosValue)
                MyGrafikFärgRutaObjekt.YposP = YPosValue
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
    ''' When editing an existing object, its old list entry is deleted first, then the edited object
    ''' is added to the current page's list. The preview label is removed, and a label is created
    ''' for the last entry in the page list, taken to be the one just added.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        BlinkTimer.Enabled = False

        If ObjectTag >= 0 Then 'Redigera befintligt objekyt

            'Raderas och ritas igen i AddGraphicObjectToList
            Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
        End If
        'Add MyGrafikFärgObjekt
        Grafik.AddFärgRutaObjectToList(MyGrafikFärgRutaObjekt, BasicInfo.VBild)

        'Remove from screen
        HuvudFormulär.Controls.Remove(MyGrafikFärgRutaObjekt.FärgRutaLabel)

        Dim HowMany As Integer = Grafik.Grafiklista(BasicInfo.VBild).Count

        Grafik.CreateAndPlaceFärgRutaLabel(Grafik.Grafiklista(BasicInfo.VBild)(HowMany - 1))

        Me.Dispose()


        Exit Sub

    End Sub


    ''' <summary>
    ''' Enter applies the width and, if the object validates, resizes the preview label at once.
    ''' </summary>
    Private Sub BreddTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            ApplyBredd()

            If Objectvalidated Then
                PopulatePosTextBoxes()
                MyGrafikFärgRutaObjekt.FärgRutaLabel.Width = MyGrafikFärgRutaObjekt.BreddP
            End If
        End If

    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus

        ApplyBredd()

    End Sub

    ''' <summary>
    ''' A width of zero or more is accepted; the height in ApplyLängd must be greater than zero.
    ''' </summary>
    Private Sub ApplyBredd()

        Dim BreddString As String 'STring på från Bredd Textboxen
        BreddString = BreddTextBox.Text
        Dim BreddValue As Integer
        If IsNumeric(BreddString) = True Then
            BreddValue = CInt(BreddString)
            If BreddValue >= 0 Then
                BreddTextBox.Text = Str(BreddValue)
                MyGrafikFärgRutaObjekt.BreddP = BreddValue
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
    ''' Enter applies the height and, if the object validates, resizes the preview label at once.
    ''' </summary>
    Private Sub LängdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            ApplyLängd()

            If Objectvalidated Then
                PopulatePosTextBoxes()

                MyGrafikFärgRutaObjekt.FärgRutaLabel.Height = MyGrafikFärgRutaObjekt.LängdP


            End If
        End If

    End Sub

    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus

        ApplyLängd()

    End Sub

    Private Sub ApplyLängd()

        Dim LängdString As String 'STring på från Längd Textboxen
        LängdString = LängdTextBox.Text
        Dim LängdValue As Integer
        If IsNumeric(LängdString) = True Then
            LängdValue = CInt(LängdString)
            If LängdValue > 0 Then
                LängdTextBox.Text = Str(LängdValue)
                MyGrafikFärgRutaObjekt.LängdP = LängdValue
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
    ''' Grows the height by one pixel only while it is above zero, then resizes the preview through
    ''' SizeFärgRutalabel.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        If MyGrafikFärgRutaObjekt.LängdP > 0 Then

            MyGrafikFärgRutaObjekt.LängdP = MyGrafikFärgRutaObjekt.LängdP + 1
            MyGrafikFärgRutaObjekt.SizeFärgRutalabel(MyGrafikFärgRutaObjekt)

            PopulatePosTextBoxes()

        End If



        Exit Sub


    End Sub

    ''' <summary>
    ''' Shrinks the height by one pixel and resizes the preview.
    ''' </summary>
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click

        If MyGrafikFärgRutaObjekt.LängdP > 1 Then
            MyGrafikFärgRutaObjekt.LängdP = MyGrafikFärgRutaObjekt.LängdP - 1
            MyGrafikFärgRutaObjekt.SizeFärgRutalabel(MyGrafikFärgRutaObjekt)

            PopulatePosTextBoxes()
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Only stores the border choice on the object. The preview label is not redrawn here.
    ''' </summary>
    Private Sub RamCheckBox_checkedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RamCheckBox.CheckedChanged

        MyGrafikFärgRutaObjekt.Border = RamCheckBox.Checked

        Exit Sub

    End Sub

    ''' <summary>
    ''' Accepts 0 up to the timer interval of 100 and shows the value again in normal form.
    ''' GroupBox3 holding this box starts hidden.
    ''' </summary>
    Private Sub SinusMinTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SinusMinTextBox.LostFocus
        Dim VText As String
        VText = SinusMinTextBox.Text
        Dim SinusMinValue As Single

        If IsNumeric(VText) = True Then
            SinusMinValue = CType(VText, Single)

            If SinusMinValue >= 0 And SinusMinValue <= TimerInterval Then
                SinusMinTextBox.Text = Str(SinusMinValue)
            Else
                SinusMinTextBox.BackColor = Color.Red
            End If
        Else
            SinusMinTextBox.BackColor = Color.Red
        End If
        ValidationCheck()

    End Sub

    Private Sub SinusMinTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SinusMinTextBox.TextChanged
        SinusMinTextBox.BackColor = Color.White


    End Sub

    Private Sub SinusMaxTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SinusMaxTextBox.TextChanged
        SinusMaxTextBox.BackColor = Color.White
    End Sub

    Private Sub WaveLengthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaveLengthTextBox.TextChanged
        WaveLengthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Enter applies the colour count and rebuilds the rows. Leaving the box afterwards runs
    ''' CheckNumberOfColors once more through LostFocus.
    ''' </summary>
    Private Sub NumberOfColorsTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumberOfColorsTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True ' probably not needed
            CheckNumberOfColors()
            ValidationCheck()
        End If
    End Sub

    Private Sub NumberOfColorsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberOfColorsTextBox.LostFocus
        CheckNumberOfColors()
    End Sub
    Private Sub NumberOfColorsTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberOfColorsTextBox.TextChanged
        NumberOfColorsTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' CType to Integer rounds ties to even, so "3.5" becomes 4. Only 2–10 is stored. The colour
    ''' rows are rebuilt even when the input was rejected, using the count the object already has.
    ''' </summary>
    Private Sub CheckNumberOfColors()

        Dim Antal As Integer
        Dim VText As String
        VText = NumberOfColorsTextBox.Text

        Dim Number As Single
        If IsNumeric(VText) = True AndAlso Math.Abs(Math.Round(CDbl(VText))) <= Integer.MaxValue Then
            Number = CType(VText, Integer)

            If Number >= 2 And Number <= 10 Then

                NumberOfColorsTextBox.Text = Str(Number)
                MyGrafikFärgRutaObjekt.NumberOfColors = Number

            Else
                NumberOfColorsTextBox.BackColor = Color.Red
            End If
        Else
            NumberOfColorsTextBox.BackColor = Color.Red
        End If
        ValidationCheck()

        CreateAndPlaceColorSelectLabelsAndTimeTextBoxes()
        SetColorDelayTimeBoxes(MyGrafikFärgRutaObjekt.SigTyp = 7)
    End Sub

    ''' <summary>
    ''' GetColorNumber maps the 0–100 position to a colour number. The integer part picks a pair of
    ''' neighbouring colours and the fraction sets the blend weight, from 255 at fraction 0 down to
    ''' 0.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll

        VScrollValue = VScrollBar1.Value

        Dim ColorNumber As Single = MyGrafikFärgRutaObjekt.GetColorNumber(VScrollValue)
        Dim ColorIndex As Integer = CInt(System.Math.Truncate(ColorNumber))
        Dim MyFraction As Single = ColorNumber - ColorIndex
        Dim Percentage As Single = 255 - MyFraction * 255

        Dim MyColor As Color

        ' Example with 4 colours: 1.25 gives ColorIndex 1 and weight 191.25, blending ColorArray(2)
        ' and ColorArray(3). 3.5 reaches the last segment and blends ColorArray(4) with
        ' ColorArray(1) at weight 127.5.
        If ColorIndex < MyGrafikFärgRutaObjekt.NumberOfColors - 1 Then
            MyColor = MyGrafikFärgRutaObjekt.BlendColor(MyGrafikFärgRutaObjekt.ColorArray(ColorIndex + 1), MyGrafikFärgRutaObjekt.ColorArray(ColorIndex + 2), Percentage)
        Else
            MyColor = MyGrafikFärgRutaObjekt.BlendColor(MyGrafikFärgRutaObjekt.ColorArray((ColorIndex Mod MyGrafikFärgRutaObjekt.NumberOfColors) + 1), MyGrafikFärgRutaObjekt.ColorArray(1), Percentage)

        End If

        ExampleLabel.BackColor = MyColor

       
    End Sub

    ''' <summary>
    ''' Every 100 ms this shows the elapsed seconds to one decimal. When the elapsed time passes
    ''' EndTime, the stopwatch restarts and NextColor moves to the next step.
    ''' </summary>
    Private Sub ColorTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorTimer.Tick

        ExampleLabel.Text = FormatNumber(MyGrafikFärgRutaObjekt.ActualTime, 1)

        If MyGrafikFärgRutaObjekt.ActualTime > MyGrafikFärgRutaObjekt.EndTime Then
            MyGrafikFärgRutaObjekt.MyStopWatch.Restart()
            MyGrafikFärgRutaObjekt.NextColor()
        End If
        ' The blend weight is the elapsed share of the step scaled to 0–255: 1.5 s of a 3 s step
        ' gives 127.5. Outside that range it beeps instead of blending.
        Dim MyPercent As Single = (MyGrafikFärgRutaObjekt.ActualTime / MyGrafikFärgRutaObjekt.EndTime) * 255
        Dim MyColor As Color
        If MyPercent <= 255 And MyPercent >= 0 Then
            MyColor = MyGrafikFärgRutaObjekt.BlendColor(MyGrafikFärgRutaObjekt.EndColor, MyGrafikFärgRutaObjekt.StartColor, MyPercent)
        Else
            Beep()
        End If
        ' ActualTime is updated after the blend, so each tick's colour uses the time read on the
        ' previous tick.
        Dim MyTime As Single = MyGrafikFärgRutaObjekt.MyStopWatch.ElapsedMilliseconds / 1000
        MyGrafikFärgRutaObjekt.ActualTime = MyTime

        ExampleLabel.BackColor = MyColor

        

    End Sub
    ''' <summary>
    ''' Hides the placement help once keyboard focus leaves the hidden nudge box.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus

        HelpPanel.Visible = False
        Me.Refresh()

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click

    End Sub

    ''' <summary>
    ''' Every keystroke is copied to the object's Comment, so the text needs no separate apply step.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikFärgRutaObjekt.Comment = CommentTextBox.Text

    End Sub

    ''' <summary>
    ''' Narrows the box by one pixel only while the width is above zero.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        If MyGrafikFärgRutaObjekt.BreddP > 0 Then

            MyGrafikFärgRutaObjekt.BreddP -= 1
            MyGrafikFärgRutaObjekt.SizeFärgRutalabel(MyGrafikFärgRutaObjekt)

            PopulatePosTextBoxes()

        End If
    End Sub

    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikFärgRutaObjekt.BreddP = MyGrafikFärgRutaObjekt.BreddP + 1
        MyGrafikFärgRutaObjekt.SizeFärgRutalabel(MyGrafikFärgRutaObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Stores the choice, then re-runs PopulateForm so the update rate box is enabled or disabled
    ''' to match.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikFärgRutaObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Any number above zero is stored as the object's own update rate in updates per second, for
    ''' example "2.5" gives 2.5. Zero, negative or non-numeric text turns the box red and keeps the
    ''' old rate.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus

        Dim ReadText As String
        ReadText = UpdateRateTextBox.Text
        Dim Value As Single

        If IsNumeric(ReadText) = True Then 'Nummer

            Value = CType(ReadText, Single)

            If Value > 0 Then       'Also NonZero

                UpdateRateTextBox.Text = CStr(Value)

                MyGrafikFärgRutaObjekt.UpdateRate = Value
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
