Option Explicit On

Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet
Imports System.Drawing.Drawing2D

''' <summary>
''' Edits one scroll bar object in place. Load builds the radio buttons and fills every control from
''' the object. Each control handler then writes its value straight back into that object and reruns
''' ValidationCheck, whose result drives ApplyButton and Objectvalidated. OK replaces or adds the
''' list entry and builds the final panel; Avbryt removes the preview panel and redraws the screen
''' from the list.
''' </summary>
Public Class GrafikScrollBarFormulär
  ''' <summary>
  ''' Arrays filled from index 1 so that an index equals the button's Tag and the value stored in
  ''' the object; slot 0 is never given a button.
  ''' </summary>
  Dim ValueRadioButton() As RadioButton
  Dim RegRadioButton() As RadioButton
  Dim RiktningRadioButton() As RadioButton

  ''' <summary>
  ''' Screen number from the constructor, used only for the title; list operations use
  ''' BasicInfo.VBild instead.
  ''' </summary>
  Dim ValdBild As Integer

  ''' <summary>
  ''' The object being edited; every handler reads from and writes into this one object, so the
  ''' preview and the later list entry see each change at once.
  ''' </summary>
  Dim MyGrafikScrollBarObjekt As ClassGrafikScrollBar
  ''' <summary>
  ''' Last result of ValidationCheck. The Return-key handlers of the position and size boxes move or
  ''' resize the preview panel only while it is True, so a bad signal choice also blocks those
  ''' moves.
  ''' </summary>
  Dim Objectvalidated As Boolean = False

  ''' <summary>
  ''' Flipped on every BlinkTimer tick to alternate the preview panel's ForeColor.
  ''' </summary>
  Dim BlinkStatus As Boolean = False

  ''' <summary>
  ''' Stays -1 when the dialog creates a new object; a value of 0 or more makes OK delete that list
  ''' entry before the edited object is appended.
  ''' </summary>
  Dim ObjectTag As Integer = -1
  ''' <summary>
  ''' Index 0 is empty so that entries 1 and 2 line up with the Riktning values and the Tags of the
  ''' direction buttons.
  ''' </summary>
  Dim RiktText = New String() {"", "Lodrät", "Vågrät"}
    ''' <summary>
    ''' Process variable and trackbar built by InitializeTrackBarControl; the trackbar stays Nothing
    ''' until that method runs, which the property setter checks.
    ''' </summary>
    Private Setpoint As RTProcessVar
    Private SetpointTrackbar As RTControlTrackBar
    ''' <summary>
    ''' Backing field of SetpointValue, starting at 70.
    ''' </summary>
    Private SetpointValueD As Double = 70.0
    Public chartVu As ChartView
    ''' <summary>
    ''' Silver attribute for the 3D frame drawn by InitializeBackgroundPanel.
    ''' </summary>
    Dim facePlateAttrib As ChartAttribute = New ChartAttribute(System.Drawing.Color.Silver, 0.0, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Color.Silver)


    Dim font10Bold As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Bold)


    Dim font10 As System.Drawing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)

    Dim font18Numeric As System.Drawing.Font = New System.Drawing.Font("Digital SF", 18, FontStyle.Regular)

    ''' <summary>
    ''' Chart control that both Initialize methods draw into and that chartVu is pointed at.
    ''' </summary>
    Private userchartcontrol11 As PIDtestUserChartControl1

    ''' <summary>
    ''' Removes the preview panel from the main form, then clears and redraws every object on the
    ''' current screen from the list, so the list's stored version of the object shows again.
    ''' Dispose raises the Disposed handler, which resets the edit flag.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        HuvudFormulär.Controls.Remove(MyGrafikScrollBarObjekt.ScrollBarPanel)
        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the open flag and saves the dialog position; Load reads EditFormPos, so the next edit
    ''' dialog opens where this one was closed.
    ''' </summary>
    Private Sub GrafikScrollBarFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location
    End Sub

    Private Sub GrafikScrollBarFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' Order matters: the object must exist before the radio buttons are created, because
    ''' CreateMValueSelectRadioButtons reads SigTyp and SigNummer, and all three button arrays must
    ''' exist before PopulateForm selects entries in them.
    ''' </summary>
    Private Sub GrafikScrollBarFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = Grafik.EditFormPos
        InfoPlaceLabel.Text = "Dra rullningslisten till önskad position." & vbLf & vbCr & "Dra i nedre högra hörnet för att justera storlek" & vbLf & vbCr & "Finjustera med piltangenterna." & vbLf & vbCr & "Klicka på OK"
        ' Fallback when the constructor received Nothing: a fresh object, with ObjectTag left at
        ' -1.
        If IsNothing(MyGrafikScrollBarObjekt) Then
            MyGrafikScrollBarObjekt = New ClassGrafikScrollBar(0)
        End If
        CreateMValueSelectRadioButtons()
        CreateRegValueSelectRadioButtons()
        CreateRiktningSelectRadioButtons()
        ' Str puts a leading space before a positive number, which separates it from the preceding
        ' word.
        Me.Text = "Rullningslist på Bild " & Str(ValdBild) & " " & BildEgenskaper(ValdBild).ÖverskriftText
        PopulateForm()
        ' Apply starts disabled and is set again by ValidationCheck a few lines below; OK starts
        ' disabled.
        ApplyButton.Enabled = False
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False
        ' TextBox1 is a borderless box in the form's own colour that PopulatePosTextBoxes focuses,
        ' so arrow keys reach TextBox1_KeyDown and nudge the panel.
        TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        TextBox1.BackColor = Me.BackColor
        ColorLabel.Text = ""
        ValidationCheck()
        CreateToolTips()
        ' Disposes the list form GrafikListaFormulär.
        GrafikListaFormulär.Dispose()
        ' TopMost keeps the dialog above other forms; LocationChanged sets it again after every
        ' move.
        TopMost = True
        Activate()
        Grafik.EditFormOpen = True
        ' Assigning the text fires CommentTextBox's TextChanged handler, which writes the same
        ' text back into the object.
        CommentTextBox.Text = MyGrafikScrollBarObjekt.Comment
    End Sub

    ''' <summary>
    ''' Adds a silver 3D frame covering the whole unit rectangle (0,0 to 1,1) to userchartcontrol11.
    ''' </summary>
    Private Sub InitializeBackgroundPanel()
        Dim RTObj As RT3DFrame
        RTObj = New RT3DFrame(New CartesianCoordinates(), New Rectangle2D(0.0, 0.0, 1.0, 1.0), facePlateAttrib, 3)
        userchartcontrol11.AddChartObject(RTObj)
    End Sub


    ''' <summary>
    ''' Initialize setpoint trackbar
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub InitializeTrackBarControl()
        ' Builds a vertical trackbar bound to the setpoint process variable and adds it as a panel
        ' meter that fills the chart control; the process variable is created first because the
        ' meter uses it as its data source.
        Dim RTObj As RTFormControlPanelMeter
        Dim attrib As ChartAttribute
        Dim coord As CartesianCoordinates
        Dim dum As Double
        Dim o1, o2, o3, o4 As Double

        o1 = 0.01
        o2 = 0.01
        o3 = 0.99
        o4 = 0.99
        chartVu = Me.userchartcontrol11
        userchartcontrol11.Left = 0
        userchartcontrol11.Top = 0

        '-- -- -- PROCESS VARIABLES -- -- --
        '-- -- -- SETPOINT -- -- --
        Setpoint = New RTProcessVar("Set", New ChartAttribute(Color.Green, 1.0, DashStyle.Solid, Color.Green))
        ' The setpoint is limited to 0..100 and shown over the same range, starting at
        ' SetpointValueD.
        Setpoint.MinimumValue = 0.0
        Setpoint.MaximumValue = 100.0
        Setpoint.DefaultMinimumDisplayValue = 0.0
        Setpoint.DefaultMaximumDisplayValue = 100.0
        Setpoint.SetCurrentValue(SetpointValueD)
        Setpoint.DatasetEnableUpdate = True

        coord = New CartesianCoordinates(0.0, 0.0, 1.0, 1.0)
        coord.SetGraphBorderDiagonal(o1, o2, o3, o4)

        attrib = New ChartAttribute(Color.Black, 3.0, DashStyle.Solid, Color.Red)
        ' -- --  SETUP TRACKBAR -- --
        SetpointTrackbar = New RTControlTrackBar(0, 100, 0.2, 2, 20)
        SetpointTrackbar.Orientation = Orientation.Vertical
        SetpointTrackbar.RTValue = SetpointValue
        RTObj = New RTFormControlPanelMeter(coord, SetpointTrackbar, attrib)
        ' The meter is cast to RTSingleValueIndicator to set RTDataSource, so it reads its value
        ' from Setpoint.
        CType(RTObj, RTSingleValueIndicator).RTDataSource = Setpoint
        RTObj.InternalAction = True
        RTObj.SetLocation(0.0, 0.0, 1)
        RTObj.FormControlSize = New Dimension(1.0, 1.0)
        chartVu.AddChartObject(RTObj)

        SetpointTrackbar.RTValue = 83
        dum = SetpointTrackbar.RTValue
        ' -- --  END OF SETUP TRACKBAR -- --
        userchartcontrol11.UpdateDraw()
    End Sub

    ' -- --  Setpoint data -- --
    ''' <summary>
    ''' gets or sets the current setpoint value
    ''' </summary>
    ''' <returns>the setpoint value</returns>
    ''' <remarks></remarks>
    Public Property SetpointValue() As Double
        Get
            Return (SetpointValueD)
        End Get
        Set(ByVal value As Double)
            SetpointValueD = value
            If (SetpointTrackbar IsNot Nothing) Then
                SetpointTrackbar.RTValue = SetpointValueD
            End If
        End Set
    End Property

    ''' <summary>
    ''' Creates six radio buttons for the signal type. Tag holds Str(x), for example " 3", which
    ''' CInt in the click handler turns back into 3. Button 5 is created but never added to
    ''' GroupBox1 and gets no text, so type 5 can't be picked here.
    ''' </summary>
    Private Sub CreateMValueSelectRadioButtons()
        ReDim ValueRadioButton(6)
        For x = 1 To 6
            ValueRadioButton(x) = New RadioButton()
            ValueRadioButton(x).Tag = Str(x)
            ValueRadioButton(x).AutoSize = True
            AddHandler ValueRadioButton(x).Click, AddressOf HandleDynamicRadioButtonClicked
            If x <> 5 Then
                GroupBox1.Controls.Add(ValueRadioButton(x))
            End If

        Next

        ValueRadioButton(1).Text = "Börvärde"
        ValueRadioButton(2).Text = "Ärvärde"
        ValueRadioButton(3).Text = "Utsignal"
        ValueRadioButton(4).Text = "Last()"
        ValueRadioButton(6).Text = "A()"

        ' Placement runs after all buttons exist; SetValueTextBoxes then shows the number box that
        ' belongs to the current type.
        PlaceSigTypRadioButtons()
        SetValueTextBoxes(MyGrafikScrollBarObjekt.SigTyp, MyGrafikScrollBarObjekt.SigNummer)
    End Sub

    ''' <summary>
    ''' Writes only SigTyp and keeps SigNummer, so switching types can leave an out-of-range number.
    ''' For example, A() number 250 switched to Börvärde fails the 1..8 rule in ValidationCheck
    ''' until a regulator is clicked.
    ''' </summary>
    Private Sub HandleDynamicRadioButtonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim clickedRadioButton As RadioButton = DirectCast(sender, RadioButton)
        Dim radioTag As Integer = CInt(clickedRadioButton.Tag)
        MyGrafikScrollBarObjekt.SigTyp = radioTag
        SetValueTextBoxes(MyGrafikScrollBarObjekt.SigTyp, MyGrafikScrollBarObjekt.SigNummer)
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Splits GroupBox1's height into six rows. With the 131x156 box and a font height of 13:
    ''' height 0.95*156-6.5 = 141.7, row 23.6, button height 15, tops 12, 35, 59 and 83. Button 6
    ''' takes row 5 (top 106) because button 5 is not on the form.
    ''' </summary>
    Private Sub PlaceSigTypRadioButtons()
        Dim RButtonHeight, i As Integer
        Dim RButtonDistans, RButtonHöjd As Single
        Dim TextHöjd As Single
        Dim RButtonLeft As Single
        Dim RButtonTop As Single
        Dim GroupBoxHeight As Single
        Dim GroupBoxWidth As Single

        TextHöjd = CType(GroupBox1.Font.Height / 2, Single)

        RButtonLeft = GroupBox1.Left
        RButtonTop = GroupBox1.Top

        GroupBoxHeight = CType(0.95 * GroupBox1.ClientRectangle.Height - TextHöjd, Single)
        GroupBoxWidth = CType(GroupBox1.ClientRectangle.Width, Single)

        RButtonDistans = CType(GroupBoxHeight / 6, Single)
        RButtonHöjd = CType(RButtonDistans * 0.65, Single)

        For i = 1 To 6
            ValueRadioButton(i).Height = CType(RButtonHöjd, Integer)
            ' Buttons 4 and 6 get 40% of the width (52 px) so a text box fits to their right: left
            ' 20+52+7 = 79, width 39, ending at 118 inside the 131 px box.
            ValueRadioButton(i).Left = CType(GroupBoxWidth * 0.15, Integer)
            If i = 4 Or i = 6 Then
                ValueRadioButton(i).Width = CType(GroupBoxWidth * 0.4, Integer)
            Else
                ValueRadioButton(i).Width = CType(GroupBoxWidth * 0.8, Integer)
            End If
            ValueRadioButton(i).Top = CType(RButtonDistans * i - RButtonDistans / 2, Integer)
            If i = 6 Then
                ValueRadioButton(i).Top = CType(RButtonDistans * (i - 1) - RButtonDistans / 2, Integer)

            End If
        Next
        LValueTextBox.Width = CType(GroupBoxWidth * 0.3, Integer)
        LValueTextBox.Height = CType(RButtonHöjd, Integer)
        LValueTextBox.Top = ValueRadioButton(4).Top
        LValueTextBox.Left = ValueRadioButton(4).Right + 7

        AValueTextBox.Width = CType(GroupBoxWidth * 0.3, Integer)
        AValueTextBox.Height = CType(RButtonHöjd, Integer)
        AValueTextBox.Top = ValueRadioButton(6).Top
        AValueTextBox.Left = ValueRadioButton(6).Right + 7
        StyrLabel.Left = AValueTextBox.Left - 5
        StyrLabel.Top = AValueTextBox.Bottom + 2
    End Sub

    ''' <summary>
    ''' Copies every field of the object into the controls. Riktning must be 1 or 2, since only
    ''' those slots of RiktningRadioButton hold buttons. This method is also rerun from
    ''' OwnTimerUsedCheckBox_CheckedChanged.
    ''' </summary>
    Sub PopulateForm()
        ' SigTyp 0 means no type chosen yet, so no button is selected.
        If MyGrafikScrollBarObjekt.SigTyp > 0 Then
            ValueRadioButton(MyGrafikScrollBarObjekt.SigTyp).Select()
        End If
        SetValueTextBoxes(MyGrafikScrollBarObjekt.SigTyp, MyGrafikScrollBarObjekt.SigNummer)
        ' Only types 1..3 use a regulator number, and 0 means none chosen.
        If (MyGrafikScrollBarObjekt.SigTyp = 1 Or MyGrafikScrollBarObjekt.SigTyp = 2 Or MyGrafikScrollBarObjekt.SigTyp = 3) Then
            If MyGrafikScrollBarObjekt.SigNummer > 0 Then RegRadioButton(MyGrafikScrollBarObjekt.SigNummer).Select()
        End If
        RiktningRadioButton(MyGrafikScrollBarObjekt.Riktning).Select()

        ColorLabel.BackColor = MyGrafikScrollBarObjekt.BGScrollBarColor

        If MyGrafikScrollBarObjekt.Indikator = True Then
            IndikatorCheckBox.Checked = True
        Else
            IndikatorCheckBox.Checked = False
        End If
        PopulatePosTextBoxes()


        FontLabel.Font = MyGrafikScrollBarObjekt.IndikatorFont
        FontLabel.Text = BasicMethod.CreateFontInfo(MyGrafikScrollBarObjekt.IndikatorFont)
        FontLabel.ForeColor = MyGrafikScrollBarObjekt.IndikatorScrollBarColor
        IndikatorColorLabel.BackColor = MyGrafikScrollBarObjekt.IndikatorScrollBarColor
        IndikatorColorLabel.Text = ""

        ÖverskriftTextBox.Text = MyGrafikScrollBarObjekt.BarText
        ' The number is converted implicitly to text.
        NumberOfScaleLabelsTextBox.Text = MyGrafikScrollBarObjekt.NumberOfScaleLabels

        KontrollTextBox.Text = MyGrafikScrollBarObjekt.KontrollText
        VisningTextBox.Text = MyGrafikScrollBarObjekt.VisningText

        ' Update rate stuff
        OwnTimerUsedCheckBox.Checked = MyGrafikScrollBarObjekt.OwnTimerUsed

        ' Rounded to two decimals, written in the current culture: 0.3333 becomes "0.33" or "0,33".
        UpdateRateTextBox.Text = CStr(System.Math.Round(MyGrafikScrollBarObjekt.UpdateRate, 2))
        ' Setting Checked to its current value raises no CheckedChanged, so calling PopulateForm
        ' from that handler doesn't loop. The rate box is editable only with an own timer.
        If MyGrafikScrollBarObjekt.OwnTimerUsed = True Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If

        ' Runs last so the Indikator groups follow the object even when Checked did not change.
        SetGroupBox4and5()

    End Sub


    ''' <summary>
    ''' Hides every number control, then shows the L box for type 4, or the A box and the Styr label
    ''' for type 6. The regulator group appears only for types 1..3. Types 0 and 5 show no number
    ''' input.
    ''' </summary>
    Private Sub SetValueTextBoxes(ByVal SigTyp As Integer, ByVal SigNummer As Integer)
        LValueTextBox.Visible = False
        AValueTextBox.Visible = False
        StyrLabel.Visible = False
        Select Case SigTyp
            Case 4
                LValueTextBox.Visible = True
                LValueTextBox.Text = Str(SigNummer)
            Case 6
                AValueTextBox.Visible = True
                AValueTextBox.Text = Str(SigNummer)
                StyrLabel.Visible = True
                If MyGrafikScrollBarObjekt.StyrA = True Then
                    StyrLabel.Text = "Styrning"
                Else
                    StyrLabel.Text = "Visning"
                End If

        End Select
        If SigTyp > 0 And SigTyp < 4 Then
            GroupBox2.Visible = True
        Else
            GroupBox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Eight regulator buttons, labelled with their number and Reg.Regulator(x).KretsNamn;
    ''' Reg.Regulator must have entries 1..8.
    ''' </summary>
    Private Sub CreateRegValueSelectRadioButtons()
        ReDim RegRadioButton(8)
        For x = 1 To 8
            RegRadioButton(x) = New RadioButton()
            RegRadioButton(x).Tag = Str(x)
            RegRadioButton(x).Text = Str(x) & "  " & Reg.Regulator(x).KretsNamn

            AddHandler RegRadioButton(x).Click, AddressOf HandleDynamicRegRadioButtonClicked
            GroupBox2.Controls.Add(RegRadioButton(x))
        Next
        PlaceRegRadioButtons()
    End Sub

    Private Sub CreateRiktningSelectRadioButtons()
        ' Sized for indexes 0..4, but only 1 and 2 receive buttons.
        ReDim RiktningRadioButton(4)
        For x = 1 To 2
            RiktningRadioButton(x) = New RadioButton()
            RiktningRadioButton(x).Tag = Str(x)
            RiktningRadioButton(x).Text = RiktText(x)

            AddHandler RiktningRadioButton(x).Click, AddressOf HandleDynamicRiktningRadioButtonClicked
            GroupBox3.Controls.Add(RiktningRadioButton(x))
        Next
        PlaceRiktningRadioButtons()
    End Sub


    ''' <summary>
    ''' Stores the regulator number as SigNummer; the signal type is left unchanged.
    ''' </summary>
    Private Sub HandleDynamicRegRadioButtonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clickedRadioButton As RadioButton = DirectCast(sender, RadioButton)
        Dim radioTag As Integer = CInt(clickedRadioButton.Tag)
        MyGrafikScrollBarObjekt.SigNummer = radioTag
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Stores the direction 1 or 2; the preview panel is not re-oriented here.
    ''' </summary>
    Private Sub HandleDynamicRiktningRadioButtonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim clickedRadioButton As RadioButton = DirectCast(sender, RadioButton)
        Dim radioTag As Integer = CInt(clickedRadioButton.Tag)
        MyGrafikScrollBarObjekt.Riktning = radioTag
        ValidationCheck()
    End Sub


    ''' <summary>
    ''' Eight rows in the 134x200 GroupBox2: height 0.95*200-6.5 = 183.5, row 22.9, button height
    ''' 15, left 10, tops from 11 to 172. Widths keep the RadioButton default.
    ''' </summary>
    Private Sub PlaceRegRadioButtons()
        Dim RButtonHeight, i As Integer
        Dim RButtonDistans, RButtonHöjd As Single
        Dim TextHöjd As Single
        Dim GroupBoxHeight As Single
        Dim GroupBoxWidth As Single

        TextHöjd = CType(GroupBox2.Font.Height / 2, Single)

        GroupBoxHeight = CType(0.95 * GroupBox2.ClientRectangle.Height - TextHöjd, Single)
        GroupBoxWidth = CType(GroupBox2.ClientRectangle.Width, Single)

        RButtonDistans = CType(GroupBoxHeight / 8, Single)
        RButtonHöjd = CType(RButtonDistans * 0.65, Single)

        For i = 1 To 8
            RegRadioButton(i).Height = CType(RButtonHöjd, Integer)
            RegRadioButton(i).Left = CType(GroupBoxWidth / 2 * 0.15, Integer)
            RegRadioButton(i).Top = CType(RButtonDistans * i - RButtonDistans / 2, Integer)
        Next
    End Sub

    ''' <summary>
    ''' Two rows in the 131x74 GroupBox3: height 63.8, row 31.9, button height 21, tops 16 and 48.
    ''' </summary>
    Private Sub PlaceRiktningRadioButtons()
        Dim RButtonHeight, i As Integer
        Dim RButtonDistans, RButtonHöjd As Single
        Dim TextHöjd As Single
        Dim GroupBoxHeight As Single
        Dim GroupBoxWidth As Single

        TextHöjd = CType(GroupBox3.Font.Height / 2, Single)

        GroupBoxHeight = CType(0.95 * GroupBox3.ClientRectangle.Height - TextHöjd, Single)
        GroupBoxWidth = CType(GroupBox3.ClientRectangle.Width, Single)

        RButtonDistans = CType(GroupBoxHeight / 2, Single)
        RButtonHöjd = CType(RButtonDistans * 0.65, Single)

        For i = 1 To 2
            RiktningRadioButton(i).Height = CType(RButtonHöjd, Integer)
            RiktningRadioButton(i).Left = CType(GroupBoxWidth / 2 * 0.15, Integer)
            RiktningRadioButton(i).Top = CType(RButtonDistans * i - RButtonDistans / 2, Integer)
        Next
    End Sub

    ''' <summary>
    ''' Starts from True and clears it on any failed rule. The position must lie inside WorkArea
    ''' (bounds included), the type must be 1..6, and the number must be 1..8 for types 1..3, 1..20
    ''' for type 4 and 1..500 for type 6; type 5 has no number rule. Size, decimals and rate are
    ''' checked only in their own handlers.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim Validated As Boolean

        Validated = True
        ' Leaves Apply and Objectvalidated unchanged while no object exists yet.
        If IsNothing(MyGrafikScrollBarObjekt) Then Exit Sub

        If MyGrafikScrollBarObjekt.XposP < BasicInfo.WorkArea.Left Or MyGrafikScrollBarObjekt.XposP > BasicInfo.WorkArea.Right Then
            Validated = False
        End If
        If MyGrafikScrollBarObjekt.YposP < BasicInfo.WorkArea.Top Or MyGrafikScrollBarObjekt.YposP > BasicInfo.WorkArea.Bottom Then
            Validated = False
        End If

        If MyGrafikScrollBarObjekt.SigTyp < 1 Or MyGrafikScrollBarObjekt.SigTyp > 6 Then
            Validated = False
        End If
        If (MyGrafikScrollBarObjekt.SigTyp = 1 Or MyGrafikScrollBarObjekt.SigTyp = 2 Or MyGrafikScrollBarObjekt.SigTyp = 3) AndAlso (MyGrafikScrollBarObjekt.SigNummer < 1 Or MyGrafikScrollBarObjekt.SigNummer > 8) Then
            Validated = False
        End If
        If MyGrafikScrollBarObjekt.SigTyp = 4 AndAlso (MyGrafikScrollBarObjekt.SigNummer < 1 Or MyGrafikScrollBarObjekt.SigNummer > 20) Then
            Validated = False
        End If
        If MyGrafikScrollBarObjekt.SigTyp = 6 AndAlso (MyGrafikScrollBarObjekt.SigNummer < 1 Or MyGrafikScrollBarObjekt.SigNummer > ClassblockListor.maxA) Then
            Validated = False
        End If


        ApplyButton.Enabled = Validated
        Objectvalidated = Validated
    End Sub

    ''' <summary>
    ''' Writes position, size and decimals into their boxes, then focuses TextBox1 for arrow-key
    ''' nudging. Moving focus this way fires the LostFocus handler of whichever box had it.
    ''' </summary>
    Sub PopulatePosTextBoxes()
        XPosTextBox.Text = CStr(MyGrafikScrollBarObjekt.XposP)
        YPosTextBox.Text = CStr(MyGrafikScrollBarObjekt.YposP)
        BreddTextBox.Text = CStr(MyGrafikScrollBarObjekt.BreddP)
        LängdTextBox.Text = CStr(MyGrafikScrollBarObjekt.LängdP)

        DecimalerTextBox.Text = CStr(MyGrafikScrollBarObjekt.AntalDecimaler)
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' The object and its tag are taken only when an object is passed; otherwise Load creates one
    ''' and ObjectTag stays -1, so OK appends instead of replacing. The field keeps the reference,
    ''' and later reassignment of the field does not flow back to the caller's variable.
    ''' </summary>
    Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikScrollBarObjekt As ClassGrafikScrollBar, ByVal ThisObjectTag As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ValdBild = ThisBild

        If Not IsNothing(ThisGrafikScrollBarObjekt) Then
            MyGrafikScrollBarObjekt = ThisGrafikScrollBarObjekt
            ObjectTag = ThisObjectTag
        End If

        AddHandler ApplyButton.Click, AddressOf ApplyButton_Click
    End Sub

    Private Sub BValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Enter only revalidates; the number itself is stored by the LostFocus handler.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Accepts 1..10. "3.6" passes IsNumeric and converts to 4; the text is rewritten as " 4",
    ''' which fires TextChanged and resets the colour. On failure the box turns red and SigNummer
    ''' keeps its old value.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim LValue As Integer
        Dim TextStr As String
        TextStr = LValueTextBox.Text
        If IsNumeric(TextStr) Then
            LValue = CType(TextStr, Long)
            If LValue > 0 And LValue < 11 Then
                LValueTextBox.Text = Str(LValue)
                MyGrafikScrollBarObjekt.SigNummer = CType(LValue, Integer)
            Else
                LValueTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            LValueTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Any edit clears the red error colour set by the LostFocus check.
    ''' </summary>
    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = System.Drawing.Color.White
    End Sub


    ''' <summary>
    ''' Draws GroupBox1's frame by hand, leaving a gap from x 10 to 50 for the title. The right and
    ''' bottom edges follow the box's client rectangle.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        ' Get graphics form the event handler 
        Dim g As Graphics = e.Graphics
        Dim myPen As Pen = Pens.Black
        g.DrawLine(myPen, 0, 5, 0, GroupBox1.ClientRectangle.Height - 2)
        g.DrawLine(myPen, 0, 5, 10, 5)
        g.DrawLine(myPen, 50, 5, GroupBox1.ClientRectangle.Width - 2, 5)
        g.DrawLine(myPen, GroupBox1.ClientRectangle.Width - 2, 5, GroupBox1.ClientRectangle.Width - 2, (GroupBox1.ClientRectangle.Height - 2))
        g.DrawLine(myPen, GroupBox1.ClientRectangle.Width - 2, (GroupBox1.ClientRectangle.Height - 2), 0, GroupBox1.ClientRectangle.Height - 2)
    End Sub

    ''' <summary>
    ''' Enter is marked handled and its key press suppressed, so the key is not passed on to the
    ''' text box.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If

    End Sub

    ''' <summary>
    ''' Accepts 1..499; otherwise the box turns red and SigNummer is unchanged.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim AValue As Integer
        Dim TextStr As String
        TextStr = AValueTextBox.Text
        If IsNumeric(TextStr) Then
            AValue = CType(TextStr, Long)
            If AValue > 0 And AValue < 500 Then
                AValueTextBox.Text = Str(AValue)
                MyGrafikScrollBarObjekt.SigNummer = CType(AValue, Integer)
            Else
                AValueTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            AValueTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub AValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.TextChanged
        AValueTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Same hand-drawn frame with a title gap from x 10 to 102.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        Dim g As Graphics = e.Graphics
        Dim myPen As Pen = Pens.Black
        g.DrawLine(myPen, 0, 5, 0, GroupBox2.ClientRectangle.Height - 2)
        g.DrawLine(myPen, 0, 5, 10, 5)
        g.DrawLine(myPen, 102, 5, GroupBox2.ClientRectangle.Width - 2, 5)
        g.DrawLine(myPen, GroupBox2.ClientRectangle.Width - 2, 5, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2)
        g.DrawLine(myPen, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2)
    End Sub

    ''' <summary>
    ''' Title gap from x 5 to 55.
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox3.Paint
        Dim g As Graphics = e.Graphics
        Dim myPen As Pen = Pens.Black
        g.DrawLine(myPen, 0, 5, 0, GroupBox3.ClientRectangle.Height - 2)
        g.DrawLine(myPen, 0, 5, 5, 5)
        g.DrawLine(myPen, 55, 5, GroupBox3.ClientRectangle.Width - 2, 5)
        g.DrawLine(myPen, GroupBox3.ClientRectangle.Width - 2, 5, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2)
        g.DrawLine(myPen, GroupBox3.ClientRectangle.Width - 2, GroupBox3.ClientRectangle.Height - 2, 0, GroupBox3.ClientRectangle.Height - 2)
    End Sub

    ''' <summary>
    ''' Title gap from x 5 to 35.
    ''' </summary>
    Private Sub GroupBox4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox4.Paint
        Dim g As Graphics = e.Graphics
        Dim myPen As Pen = Pens.Black
        g.DrawLine(myPen, 0, 5, 0, GroupBox4.ClientRectangle.Height - 2)
        g.DrawLine(myPen, 0, 5, 5, 5)
        g.DrawLine(myPen, 35, 5, GroupBox4.ClientRectangle.Width - 2, 5)
        g.DrawLine(myPen, GroupBox4.ClientRectangle.Width - 2, 5, GroupBox4.ClientRectangle.Width - 2, GroupBox4.ClientRectangle.Height - 2)
        g.DrawLine(myPen, GroupBox4.ClientRectangle.Width - 2, GroupBox4.ClientRectangle.Height - 2, 0, GroupBox4.ClientRectangle.Height - 2)
    End Sub

    ''' <summary>
    ''' Title gap from x 5 to 55.
    ''' </summary>
    Private Sub GroupBox5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox5.Paint
        Dim g As Graphics = e.Graphics
        Dim myPen As Pen = Pens.Black
        g.DrawLine(myPen, 0, 5, 0, GroupBox5.ClientRectangle.Height - 2)
        g.DrawLine(myPen, 0, 5, 5, 5)
        g.DrawLine(myPen, 55, 5, GroupBox5.ClientRectangle.Width - 2, 5)
        g.DrawLine(myPen, GroupBox5.ClientRectangle.Width - 2, 5, GroupBox5.ClientRectangle.Width - 2, GroupBox5.ClientRectangle.Height - 2)
        g.DrawLine(myPen, GroupBox5.ClientRectangle.Width - 2, GroupBox5.ClientRectangle.Height - 2, 0, GroupBox5.ClientRectangle.Height - 2)
    End Sub

    ''' <summary>
    ''' The dialog opens on the current colour; only OK changes the object and the sample label, and
    ''' the preview panel is not recoloured here.
    ''' </summary>
    Private Sub ColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorLabel.Click
        Me.ColorDialog1.Color = MyGrafikScrollBarObjekt.BGScrollBarColor
        If (Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            MyGrafikScrollBarObjekt.BGScrollBarColor = ColorDialog1.Color
            ColorLabel.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Repaints the five hand-drawn frames after a move and sets TopMost again.
    ''' </summary>
    Private Sub GrafikScrollBarFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GroupBox1.Refresh()
        GroupBox2.Refresh()
        GroupBox3.Refresh()
        GroupBox4.Refresh()
        GroupBox5.Refresh()
        TopMost = True
    End Sub

    ''' <summary>
    ''' On Return, stores the value and, only when the whole object validates, refreshes the boxes
    ''' and moves the preview panel's Left to XposP.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If (e.KeyCode = Keys.Return) Then
            e.SuppressKeyPress = True
            ApplyXPos()
            If Objectvalidated = True Then
                PopulatePosTextBoxes()
                MyGrafikScrollBarObjekt.ScrollBarPanel.Left = MyGrafikScrollBarObjekt.XposP
            End If
        End If
    End Sub

    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXPos()
    End Sub

    ''' <summary>
    ''' Accepts WorkArea.Left..WorkArea.Right inclusive. The string is converted with rounding to
    ''' even, so "12.5" gives 12 and "13.5" gives 14. On failure the box turns red and XposP is
    ''' unchanged.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim XPos As Integer
        Dim TextStr As String

        TextStr = XPosTextBox.Text
        If IsNumeric(TextStr) Then
            XPos = CType(TextStr, Integer)
            If XPos >= BasicInfo.WorkArea.Left And XPos <= BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(XPos)
                MyGrafikScrollBarObjekt.XposP = XPos
            Else
                XPosTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            XPosTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub XPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.TextChanged
        XPosTextBox.BackColor = System.Drawing.Color.White
    End Sub


    ''' <summary>
    ''' BlinkTimer runs every 500 ms when enabled and alternates the preview panel's ForeColor
    ''' between Transparent and the background colour; Load and OK both disable it.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick

        ' Skips the tick while no preview panel exists.
        If IsNothing(MyGrafikScrollBarObjekt.ScrollBarPanel) Then Exit Sub

        BlinkStatus = Not BlinkStatus
        If BlinkStatus Then
            MyGrafikScrollBarObjekt.ScrollBarPanel.ForeColor = Color.Transparent
        Else
            MyGrafikScrollBarObjekt.ScrollBarPanel.ForeColor = MyGrafikScrollBarObjekt.BGScrollBarColor
        End If

    End Sub

    ''' <summary>
    ''' Arrow keys move the object one pixel and place the panel through PlaceScrollBarlabel. Up
    ''' subtracts because screen Y grows downward. These steps are not checked against WorkArea and
    ''' do not rerun ValidationCheck. Any key refreshes the boxes and keeps focus here.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim NewPos As Boolean
        NewPos = False
        Select Case e.KeyCode
            Case Keys.Right
                MyGrafikScrollBarObjekt.XposP = MyGrafikScrollBarObjekt.XposP + 1
                MyGrafikScrollBarObjekt.PlaceScrollBarlabel(MyGrafikScrollBarObjekt.XposP, MyGrafikScrollBarObjekt.YposP)
                e.Handled = True
            Case Keys.Left
                MyGrafikScrollBarObjekt.XposP = MyGrafikScrollBarObjekt.XposP - 1
                MyGrafikScrollBarObjekt.PlaceScrollBarlabel(MyGrafikScrollBarObjekt.XposP, MyGrafikScrollBarObjekt.YposP)
                e.Handled = True
            Case Keys.Up
                MyGrafikScrollBarObjekt.YposP = MyGrafikScrollBarObjekt.YposP - 1
                MyGrafikScrollBarObjekt.PlaceScrollBarlabel(MyGrafikScrollBarObjekt.XposP, MyGrafikScrollBarObjekt.YposP)
                e.Handled = True
            Case Keys.Down
                MyGrafikScrollBarObjekt.YposP = MyGrafikScrollBarObjekt.YposP + 1
                MyGrafikScrollBarObjekt.PlaceScrollBarlabel(MyGrafikScrollBarObjekt.XposP, MyGrafikScrollBarObjekt.YposP)
                e.Handled = True
        End Select
        PopulatePosTextBoxes()
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' On Return, stores the value and, only when the object validates, moves the preview panel's
    ''' Top to YposP.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If (e.KeyCode = Keys.Return) Then
            e.SuppressKeyPress = True
            ApplyYPos()
            If Objectvalidated = True Then
                PopulatePosTextBoxes()
                MyGrafikScrollBarObjekt.ScrollBarPanel.Top = MyGrafikScrollBarObjekt.YposP
            End If
        End If
    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        ApplyYPos()
    End Sub

    ''' <summary>
    ''' Accepts WorkArea.Top..WorkArea.Bottom inclusive; on failure the box turns red and YposP is
    ''' unchanged.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim YPos As Integer
        Dim TextStr As String

        TextStr = YPosTextBox.Text
        If IsNumeric(TextStr) Then
            YPos = CType(TextStr, Integer)
            If YPos >= BasicInfo.WorkArea.Top And YPos <= BasicInfo.WorkArea.Bottom Then
                YPosTextBox.Text = Str(YPos)
                MyGrafikScrollBarObjekt.YposP = YPos
            Else
                YPosTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            YPosTextBox.BackColor = System.Drawing.Color.Red
        End If

        ValidationCheck()
    End Sub

    Private Sub YPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.TextChanged
        YPosTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Joined in New. Re-checks the object and shows it on the main form as a blinking preview
    ''' to drag into place, then enables OK.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ValidationCheck()
        If Not Objectvalidated Then Exit Sub
        MyGrafikScrollBarObjekt.InitiateScrollBarPanel()
        HuvudFormulär.Controls.Add(MyGrafikScrollBarObjekt.ScrollBarPanel)
        MyGrafikScrollBarObjekt.ScrollBarPanel.BringToFront()
        BlinkTimer.Enabled = True
        OKButton.Enabled = True
        InfoPlaceLabel.Visible = True
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Stops blinking and deletes the old list entry when editing, then appends the object and
    ''' removes the preview panel. The final panel is built from the list's last item, Count-1,
    ''' which is the entry just appended.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        BlinkTimer.Enabled = False

        If ObjectTag >= 0 Then Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
        Grafik.AddScrollBarObjectToList(MyGrafikScrollBarObjekt, BasicInfo.VBild)
        HuvudFormulär.Controls.Remove(MyGrafikScrollBarObjekt.ScrollBarPanel)
        Dim Antal As Integer
        Antal = Grafik.Grafiklista(BasicInfo.VBild).Count
        Grafik.CreateAndPlaceScrollBarPanel(Grafik.Grafiklista(BasicInfo.VBild).Item(Antal - 1))

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' On Return, stores the width and, only when the object validates, applies it to the preview
    ''' panel.
    ''' </summary>
    Private Sub BreddTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        If (e.KeyCode = Keys.Return) Then
            e.SuppressKeyPress = True
            ApplyBredd()
            If Objectvalidated = True Then
                PopulatePosTextBoxes()
                MyGrafikScrollBarObjekt.ScrollBarPanel.Width = MyGrafikScrollBarObjekt.BreddP
            End If
        End If

    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        ApplyBredd()
    End Sub

    ''' <summary>
    ''' Any width of 0 or more is accepted; negative or non-numeric text turns the box red and
    ''' BreddP is unchanged.
    ''' </summary>
    Private Sub ApplyBredd()
        Dim Bredd As Integer
        Dim TextStr As String

        TextStr = BreddTextBox.Text
        If IsNumeric(TextStr) Then
            Bredd = CType(TextStr, Integer)
            If Bredd >= 0 Then
                BreddTextBox.Text = Str(Bredd)
                MyGrafikScrollBarObjekt.BreddP = Bredd
            Else
                BreddTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            BreddTextBox.BackColor = System.Drawing.Color.Red
        End If

        ValidationCheck()
    End Sub

    Private Sub BreddTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.TextChanged
        BreddTextBox.BackColor = System.Drawing.Color.White
    End Sub
    ''' <summary>
    ''' On Return, stores the length and, only when the object validates, applies it as the preview
    ''' panel's Height.
    ''' </summary>
    Private Sub LängdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        If (e.KeyCode = Keys.Return) Then
            e.SuppressKeyPress = True
            ApplyLängd()
            If Objectvalidated = True Then
                PopulatePosTextBoxes()
                MyGrafikScrollBarObjekt.ScrollBarPanel.Height = MyGrafikScrollBarObjekt.LängdP
            End If
        End If
    End Sub

    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        ApplyLängd()
    End Sub

    ''' <summary>
    ''' The length must be above 0; anything else turns the box red and LängdP is unchanged.
    ''' </summary>
    Private Sub ApplyLängd()
        Dim Längd As Integer
        Dim TextStr As String

        TextStr = LängdTextBox.Text
        If IsNumeric(TextStr) Then
            Längd = CType(TextStr, Integer)
            If Längd > 0 Then
                LängdTextBox.Text = Str(Längd)
                MyGrafikScrollBarObjekt.LängdP = Längd
            Else
                LängdTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            LängdTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub LängdTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.TextChanged
        LängdTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Grows the length by one pixel only when it is already positive, then resizes the panel
    ''' through SizeScrollBarPanel and refreshes the boxes.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        If MyGrafikScrollBarObjekt.LängdP > 0 Then
            MyGrafikScrollBarObjekt.LängdP += 1
            MyGrafikScrollBarObjekt.SizeScrollBarPanel(MyGrafikScrollBarObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub


    ''' <summary>
    ''' Shrinks the length by one pixel only while it is above 1, so it stops at the lowest value
    ''' ApplyLängd accepts.
    ''' </summary>
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        If MyGrafikScrollBarObjekt.LängdP > 1 Then
            MyGrafikScrollBarObjekt.LängdP -= 1
            MyGrafikScrollBarObjekt.SizeScrollBarPanel(MyGrafikScrollBarObjekt)
            PopulatePosTextBoxes()
        End If

    End Sub

    ''' <summary>
    ''' The indicator settings are editable only when Indikator is set. GroupBox4 lies inside
    ''' GroupBox5, so disabling GroupBox5 already disables it.
    ''' </summary>
    Private Sub SetGroupBox4and5()
        If MyGrafikScrollBarObjekt.Indikator = True Then
            GroupBox4.Enabled = True
            GroupBox5.Enabled = True
        Else
            GroupBox4.Enabled = False
            GroupBox5.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts 0..4 decimals; anything else turns the box red and AntalDecimaler is unchanged.
    ''' </summary>
    Private Sub DecimalerTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecimalerTextBox.LostFocus
        Dim Decimaler As Integer
        Dim TextStr As String
        TextStr = DecimalerTextBox.Text
        If IsNumeric(TextStr) Then
            Decimaler = CInt(TextStr)
            If Decimaler >= 0 And Decimaler < 5 Then
                DecimalerTextBox.Text = Str(Decimaler)
                MyGrafikScrollBarObjekt.AntalDecimaler = Decimaler

            Else
                DecimalerTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            DecimalerTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()

    End Sub

    Private Sub BTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecimalerTextBox.TextChanged
        DecimalerTextBox.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' A colour chosen with OK goes to the object, the swatch and the font sample's text.
    ''' </summary>
    Private Sub Indikatorabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndikatorColorLabel.Click
        Me.ColorDialog1.Color = MyGrafikScrollBarObjekt.IndikatorScrollBarColor
        If (Me.ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            MyGrafikScrollBarObjekt.IndikatorScrollBarColor = ColorDialog1.Color
            IndikatorColorLabel.BackColor = ColorDialog1.Color
            FontLabel.ForeColor = ColorDialog1.Color
        End If
    End Sub


    ''' <summary>
    ''' Effects and script choice are hidden. On OK the font is stored, and the sample label shows
    ''' it in that font along with its description from CreateFontInfo.
    ''' </summary>
    Private Sub FontLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontLabel.Click
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = MyGrafikScrollBarObjekt.IndikatorFont
        If (FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            MyGrafikScrollBarObjekt.IndikatorFont = FontDialog1.Font
            FontLabel.Font = MyGrafikScrollBarObjekt.IndikatorFont
            FontLabel.Text = BasicMethod.CreateFontInfo(MyGrafikScrollBarObjekt.IndikatorFont)
        End If
    End Sub

    ''' <summary>
    ''' Stored on every keystroke, untrimmed, unlike the Kontroll and Visning texts.
    ''' </summary>
    Private Sub ÖverskriftTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ÖverskriftTextBox.TextChanged
        MyGrafikScrollBarObjekt.BarText = ÖverskriftTextBox.Text
    End Sub

    ''' <summary>
    ''' Accepts 0..10 scale labels; anything else turns the box red and the stored count is
    ''' unchanged.
    ''' </summary>
    Private Sub NumberOfScaleLabelsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberOfScaleLabelsTextBox.LostFocus
        Dim Antal As Integer
        Dim TextStr As String

        TextStr = NumberOfScaleLabelsTextBox.Text
        If IsNumeric(TextStr) Then
            Antal = CInt(TextStr)
            If Antal >= 0 And Antal < 11 Then
                NumberOfScaleLabelsTextBox.Text = Str(Antal)
                MyGrafikScrollBarObjekt.NumberOfScaleLabels = Antal

            Else
                NumberOfScaleLabelsTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            NumberOfScaleLabelsTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()

    End Sub

    Private Sub NumberOfScaleLabelsTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumberOfScaleLabelsTextBox.TextChanged
        NumberOfScaleLabelsTextBox.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub CreateToolTips()
        ToolTip1.SetToolTip(KontrollTextBox, "Text som visas när rullningslisten går att styra.")
        ToolTip1.SetToolTip(VisningTextBox, "Text som visas när rullningslisten används som indikator.")
        ToolTip1.SetToolTip(IndikatorCheckBox, "Väljer om det även skall visas en ruta med siffervärdena.")
        ToolTip1.SetToolTip(StyrLabel, "Väljer om rullningslisten skall vara styrande eller visande")
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för animeringen skall vara tandardvärdet eget val. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub

    ''' <summary>
    ''' Stored trimmed, and only when the box loses focus.
    ''' </summary>
    Private Sub VisningTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles VisningTextBox.LostFocus
        MyGrafikScrollBarObjekt.VisningText = Trim(VisningTextBox.Text)
    End Sub

    Private Sub KontrollTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles KontrollTextBox.LostFocus
        MyGrafikScrollBarObjekt.KontrollText = Trim(KontrollTextBox.Text)
    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
    End Sub

    ''' <summary>
    ''' Stored on every change, including the initial fill in Load.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikScrollBarObjekt.Comment = CommentTextBox.Text
    End Sub

    ''' <summary>
    ''' Narrows by one pixel only while the width is positive, so it stops at 0, the lowest value
    ''' ApplyBredd accepts.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        If MyGrafikScrollBarObjekt.BreddP > 0 Then
            MyGrafikScrollBarObjekt.BreddP -= 1
            MyGrafikScrollBarObjekt.SizeScrollBarPanel(MyGrafikScrollBarObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Widens by one pixel with no upper test.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikScrollBarObjekt.BreddP += 1
        MyGrafikScrollBarObjekt.SizeScrollBarPanel(MyGrafikScrollBarObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' Also fires when PopulateForm changes Checked, so the object and the group enabling stay in
    ''' step.
    ''' </summary>
    Private Sub IndikatorCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndikatorCheckBox.CheckedChanged
        MyGrafikScrollBarObjekt.Indikator = IndikatorCheckBox.Checked
        SetGroupBox4and5()
    End Sub

    ''' <summary>
    ''' Toggles StyrA. The label is visible only for type 6, so this click can happen only for type
    ''' 6.
    ''' </summary>
    Private Sub StyrLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StyrLabel.Click
        MyGrafikScrollBarObjekt.StyrA = Not MyGrafikScrollBarObjekt.StyrA
        If MyGrafikScrollBarObjekt.StyrA = True Then
            StyrLabel.Text = "Styrning"
        Else
            StyrLabel.Text = "Visning"
        End If
    End Sub

    ''' <summary>
    ''' Stores the flag, then reruns PopulateForm, which enables the rate box only with an own
    ''' timer.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikScrollBarObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Any positive rate is accepted and stored as Single; zero, negative or non-numeric text turns
    ''' the box red and UpdateRate is unchanged.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim Rate As Single
        Dim TextStr As String
        TextStr = UpdateRateTextBox.Text
        If IsNumeric(TextStr) Then
            Rate = CType(TextStr, Single)
            If Rate > 0 Then
                UpdateRateTextBox.Text = CStr(Rate)
                MyGrafikScrollBarObjekt.UpdateRate = Rate
            Else
                UpdateRateTextBox.BackColor = System.Drawing.Color.Red
            End If
        Else
            UpdateRateTextBox.BackColor = System.Drawing.Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub UpdateRateTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.TextChanged
        UpdateRateTextBox.BackColor = System.Drawing.Color.White
    End Sub

End Class
