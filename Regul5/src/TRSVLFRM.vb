''' <summary>
''' Edits one curve of trend chart ATP through a working copy, TempKurva, so changes made in the
''' dialog reach Trend(ATP) only when OK is pressed; the up and down buttons are the exception and
''' reorder the curves in Trend(ATP) at once.
''' </summary>
Public Class TRSVLFRM
#Region "Top Level Menu Items"
    ''' <summary>
    ''' Sized (8), so indices 0 to 8 exist; only 1 to 8 are filled, so a button's index equals its
    ''' Tag and the signal number it selects. The same holds for LastNummerRadioButton.
    ''' </summary>
    Private RegNummerRadioButton(8) As RadioButton
    Private LastNummerRadioButton(8) As RadioButton
    Private A_RadioButton As RadioButton
    ''' <summary>
    ''' Indices 1 to 3 are used, matching RegSigSpec values 1 Bör, 2 Är and 3 Ut.
    ''' </summary>
    Private RegSpecRadioButton(3) As RadioButton
    Private A_TextBox As TextBox
    Dim SelectionMode As Integer
    Dim SelectedCurve As Integer
    ''' <summary>
    ''' Working copy of the edited curve, replaced in Load by a serialized clone of
    ''' Trend(ATP).Kurva(SelectedCurve).
    ''' </summary>
    Dim TempKurva As New ClassTrendKurvor
    ''' <summary>
    ''' Temporary holder used while two curves in Trend(ATP) are swapped.
    ''' </summary>
    Dim SwapCurve As New ClassTrendKurvor
    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance is replaced by the form
    ''' passed to New.
    ''' </summary>
    Dim MyTrendChartForm As New TrendChartFormulär(ATP)
#End Region

#Region "TRSVLFRM Events"
    Private Sub TRSVLFRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ALoc As Point
        Dim Counter As Integer
        Dim Index As Integer
        'Labels Med Egenskaper för vald kurva
        Me.Text = "Egenskaper för trendkurva"
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Här kommer radioknapparna under groupbox1 "Värde"
        'Radiobuttons är numrerade 1,2,3 osv...
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Counter = 0
        ' Counter is still 0 here, so the first regulator button starts at Y 25.
        ALoc = New Point(7, 25 + Counter)
        For Index = 1 To 8
            RegNummerRadioButton(Index) = New RadioButton
            RegNummerRadioButton(Index).Tag = Index
            ' The step is the button height plus 2 px; with a height of 24 the buttons land at Y
            ' 25, 51, 77 and so on.
            Counter = RegNummerRadioButton(Index).Height + 2
            RegNummerRadioButton(Index).Text = "Regulator" & Str(Index)
            RegNummerRadioButton(Index).Location = ALoc
            GroupBox1.Controls.Add(RegNummerRadioButton(Index))
            ALoc.Y = ALoc.Y + Counter
            AddHandler RegNummerRadioButton(Index).MouseClick, AddressOf RegNummerRadioButton_Mouseclick
        Next
        ''Last nummer
        ALoc = New Point(RegNummerRadioButton(1).Right + 25, 25)
        For Index = 1 To 8
            LastNummerRadioButton(Index) = New RadioButton
            LastNummerRadioButton(Index).Tag = Index
            Counter = LastNummerRadioButton(Index).Height + 2
            LastNummerRadioButton(Index).Text = "Last" & Str(Index)
            LastNummerRadioButton(Index).Location = ALoc
            GroupBox1.Controls.Add(LastNummerRadioButton(Index))
            ALoc.Y = ALoc.Y + Counter
            AddHandler LastNummerRadioButton(Index).MouseClick, AddressOf LastNummerRadioButton_Mouseclick
        Next
        ''A()
        A_RadioButton = New RadioButton
        A_RadioButton.Text = "A()"
        A_RadioButton.AutoSize = True
        A_RadioButton.Location = ALoc
        GroupBox1.Controls.Add(A_RadioButton)
        AddHandler A_RadioButton.MouseClick, AddressOf A_RadioButton_Mouseclick
        ''''''''''''''''''''''''''''''''''''''''
        'Radio buttons under Groupbox "Signal"
        ''''''''''''''''''''''''''''''''''''''''
        ALoc = GroupBox1.Location
        ALoc.X = GroupBox1.Right + 10
        RegSigSpecGroupBox.Location = ALoc
        ALoc = New Point(7, 25)
        Counter = 0
        ' The spacing comes from the regulator button height, since these buttons do not exist yet
        ' when the step is worked out.
        Counter = RegNummerRadioButton(1).Height + 2
        For Index = 1 To 3
            RegSpecRadioButton(Index) = New RadioButton
            RegSpecRadioButton(Index).Tag = Index
            RegSpecRadioButton(Index).Location = ALoc
            RegSigSpecGroupBox.Controls.Add(RegSpecRadioButton(Index))
            ALoc.Y = ALoc.Y + Counter
            AddHandler RegSpecRadioButton(Index).MouseClick, AddressOf RegSpecRadioButton_Mouseclick
        Next
        RegSpecRadioButton(1).Text = "Bör"
        RegSpecRadioButton(2).Text = "Är"
        RegSpecRadioButton(3).Text = "Ut"
        ''''''''''''''''''''''
        'A() textbox
        ''''''''''''''''''''''
        A_TextBox = New TextBox
        ALoc = New Point(A_RadioButton.Right + 5, A_RadioButton.Top)
        A_TextBox.Width = A_RadioButton.Width
        A_TextBox.Location = ALoc
        A_TextBox.Text = ""
        GroupBox1.Controls.Add(A_TextBox)
        AddHandler A_TextBox.TextChanged, AddressOf A_TextBox_TextChanged
        ''''''''''''''''''''''
        'Labels Egen Text
        ''''''''''''''''''''''
        TextInfoLabel.AutoSize = True
        TextInfoLabel.TextAlign = ContentAlignment.MiddleCenter
        Kolumn1_TextValBox.Text = ""
        Kolumn2_TextValBox.Text = ""
        ToolTip1.SetToolTip(Kolumn1_TextValBox, "Text nedan ersätter text som normalt kommer från Kretsnamnet. T.ex  LIC-01")
        ''''''''''''''''''''''
        GetCurveTempProperties()
        TempKurva.CreateKurvtexter()
        PopulateTrendKurvaSetup()
        SetUpDownButtonEnable()
    End Sub
    ''' <summary>
    ''' Selects regulator number Tag as the signal (Sigtyp 1). Own and suggested texts for columns 1
    ''' and 2 are cleared so that CreateKurvtexter works from empty texts for the new signal.
    ''' </summary>
    Private Sub RegNummerRadioButton_Mouseclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim MyRadioButton As RadioButton
        MyRadioButton = CType(sender, RadioButton)
        Index = CInt(MyRadioButton.Tag)
        TempKurva.Signummer = Index
        TempKurva.Sigtyp = 1
        TempKurva.Kolumn1_EgenText = ""
        TempKurva.Kolumn2_EgenText = ""
        TempKurva.Kolumn1_SuggestedText = ""
        TempKurva.Kolumn2_SuggestedText = ""
        TempKurva.CreateKurvtexter()
        PopulateTrendKurvaSetup()
    End Sub
    ''' <summary>
    ''' Only reachable for regulator curves, because PopulateTrendKurvaSetup disables the Signal box
    ''' for other types. Choosing Bör, Är or Ut also replaces the curve colour with the default
    ''' colour of that signal kind, overriding any colour picked earlier.
    ''' </summary>
    Private Sub RegSpecRadioButton_Mouseclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim MyRadioButton As RadioButton
        MyRadioButton = CType(sender, RadioButton)
        Index = CInt(MyRadioButton.Tag)
        TempKurva.RegSigSpec = Index
        TempKurva.Sigtyp = 1
        Select Case TempKurva.RegSigSpec
            Case 1 ''Bör
                TempKurva.Kurvfarg = Reg.RegRutEgenskaper.Bor_farg
            Case 2 ''Är
                TempKurva.Kurvfarg = Reg.RegRutEgenskaper.Arv_farg
            Case 3 ''Ut
                TempKurva.Kurvfarg = Reg.RegRutEgenskaper.Uts_farg
        End Select
        TempKurva.Kolumn1_EgenText = ""
        TempKurva.Kolumn2_EgenText = ""
        TempKurva.Kolumn1_SuggestedText = ""
        TempKurva.Kolumn2_SuggestedText = ""
        TempKurva.CreateKurvtexter()
        PopulateTrendKurvaSetup()
    End Sub
    ''' <summary>
    ''' Same as the regulator handler, but sets Sigtyp 2 (load) with load number Tag.
    ''' </summary>
    Private Sub LastNummerRadioButton_Mouseclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim MyRadioButton As RadioButton
        MyRadioButton = CType(sender, RadioButton)
        Index = CInt(MyRadioButton.Tag)
        TempKurva.Signummer = Index
        TempKurva.Sigtyp = 2
        TempKurva.Kolumn1_EgenText = ""
        TempKurva.Kolumn2_EgenText = ""
        TempKurva.Kolumn1_SuggestedText = ""
        TempKurva.Kolumn2_SuggestedText = ""
        TempKurva.CreateKurvtexter()
        PopulateTrendKurvaSetup()
    End Sub
    ''' <summary>
    ''' Sets Sigtyp 3 without touching Signummer, so the number already in the A() box or the curve
    ''' is kept.
    ''' </summary>
    Private Sub A_RadioButton_Mouseclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TempKurva.Sigtyp = 3
        TempKurva.Kolumn1_EgenText = ""
        TempKurva.Kolumn2_EgenText = ""
        TempKurva.Kolumn1_SuggestedText = ""
        TempKurva.Kolumn2_SuggestedText = ""
        Kolumn3_TextValBox.Visible = True
        Kolumn3_Label.Visible = True
        TempKurva.CreateKurvtexter()
        PopulateTrendKurvaSetup()
    End Sub
    ''' <summary>
    ''' Non-numeric or empty text leaves Signummer unchanged. Otherwise the value is clamped to 0 to
    ''' 500 after CInt rounding, so "-4" gives 0, "800" gives 500 and "12.7" gives 13.
    ''' </summary>
    Private Sub A_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim AString As String
        Dim AnalogTextBox As TextBox
        AnalogTextBox = CType(sender, TextBox)
        AString = AnalogTextBox.Text
        If IsNumeric(AString) Then
            TempKurva.Signummer = CInt(Math.Max(0, Math.Min(ClassblockListor.maxA, CDbl(AString))))
        End If
    End Sub
    ''' <summary>
    ''' A deep copy through serialization, so edits to TempKurva never touch the stored curve until
    ''' SetCurveProperties runs.
    ''' </summary>
    Sub GetCurveTempProperties()
        TempKurva = CType(BasicMethod.CloneViaSerialization(Trend(ATP).Kurva(SelectedCurve)), ClassTrendKurvor)
    End Sub
    ''' <summary>
    ''' Stores a clone rather than TempKurva itself, so later edits in the dialog cannot reach the
    ''' stored curve.
    ''' </summary>
    Sub SetCurveProperties()
        Trend(ATP).Kurva(SelectedCurve) = CType(BasicMethod.CloneViaSerialization(TempKurva), ClassTrendKurvor)
    End Sub
    ''' <summary>
    ''' Redraws every control from TempKurva. Each Sigtyp block checks the matching signal button,
    ''' unchecks the buttons of the other types and shows the third column and the A() box only for
    ''' Sigtyp 3.
    ''' </summary>
    Sub PopulateTrendKurvaSetup()
        ATPLabel.Text = Str(ATP)
        AKPLabel.Text = Str(SelectedCurve)
        BildLabel.Text = Str(BasicInfo.VBild)
        If TempKurva.Sigtyp = 1 Then
            Dim Index As Integer
            ' Expects Signummer between 1 and 8 here, the only indices that have regulator
            ' buttons.
            CheckRegulatorIndex(TempKurva.Signummer)
            For Index = 1 To 8
                LastNummerRadioButton(Index).Checked = False
            Next
            A_RadioButton.Checked = False
            Kolumn3_TextValBox.Visible = False
            Kolumn3_Label.Visible = False
            A_TextBox.Visible = False
            'Om man bara byter regulator i listan så uppdaterars inte egentext rutan så
            'behöver göra en disablad och sedan enableing
            Kolumn1_TextValBox.Enabled = False
            ' Setting Text runs Kolumn1_TextValBox_TextChanged whenever the text differs, which
            ' writes the shown UsedText back into Kolumn1_EgenText. Column 2 works the same way.
            Kolumn1_TextValBox.Text = TempKurva.Kolumn1_UsedText
            Kolumn1_TextValBox.Enabled = True
            Kolumn2_TextValBox.Enabled = False
            Kolumn2_TextValBox.Text = TempKurva.Kolumn2_UsedText
            Kolumn2_TextValBox.Enabled = True
        End If
        If TempKurva.Sigtyp = 2 Then
            Dim Index As Integer
            LastNummerRadioButton(TempKurva.Signummer).Checked = True
            For Index = 1 To 8
                RegNummerRadioButton(Index).Checked = False
            Next
            A_RadioButton.Checked = False
            Kolumn3_TextValBox.Visible = False
            Kolumn3_Label.Visible = False
            Kolumn1_TextValBox.Enabled = False
            Kolumn1_TextValBox.Text = TempKurva.Kolumn1_UsedText
            Kolumn1_TextValBox.Enabled = True
            Kolumn2_TextValBox.Enabled = False
            Kolumn2_TextValBox.Text = TempKurva.Kolumn2_UsedText
            Kolumn2_TextValBox.Enabled = True
            A_TextBox.Visible = False
        End If
        If TempKurva.Sigtyp = 3 Then
            Dim Index As Integer
            A_RadioButton.Checked = True
            For Index = 1 To 8
                LastNummerRadioButton(Index).Checked = False
                RegNummerRadioButton(Index).Checked = False
            Next
            Kolumn3_TextValBox.Visible = True
            Kolumn3_Label.Visible = True
            A_TextBox.Visible = True
            ' Str gives a leading space for non-negative numbers, e.g. " 12"; the TextChanged
            ' handler still reads this as 12 and stores the same value.
            A_TextBox.Text = Str(TempKurva.Signummer)
            Kolumn1_TextValBox.Enabled = False
            Kolumn1_TextValBox.Text = TempKurva.Kolumn1_UsedText
            Kolumn1_TextValBox.Enabled = True
            Kolumn2_TextValBox.Enabled = False
            Kolumn2_TextValBox.Text = TempKurva.Kolumn2_UsedText
            Kolumn2_TextValBox.Enabled = True
            Kolumn3_TextValBox.Enabled = False
            ' For column 3 the handler writes Kolumn3_UsedText directly, not an own-text field.
            Kolumn3_TextValBox.Text = TempKurva.Kolumn3_UsedText
            Kolumn3_TextValBox.Enabled = True
        End If
        ' Bör, Är and Ut only apply to regulator signals.
        If TempKurva.Sigtyp <> 1 Then
            RegSigSpecGroupBox.Enabled = False
        Else
            RegSigSpecGroupBox.Enabled = True
        End If
        CurveColorLabel.BackColor = TempKurva.Kurvfarg
        TjockTextBox.Text = Str(TempKurva.Tjocklek)
        ' The preview bitmap takes the size of the Solid resource image, and it is drawn with the
        ' curve's current dash style, colour and width.
        Dim OldDashImage As Image = DashStyleLabel.Image
        Using SolidImage As Image = My.Resources.Resources.Solid
            Dim dlBM As New Bitmap(SolidImage.Width, SolidImage.Height)
            BasicMethod.DrawCenteredDottedLine(dlBM, TempKurva.DashStyle, TempKurva.Kurvfarg, TempKurva.Tjocklek)
            DashStyleLabel.Image = dlBM
        End Using
        If OldDashImage IsNot Nothing Then OldDashImage.Dispose()
        ' The Integer AntDec is converted to a string implicitly.
        AntDec_text.Text = TempKurva.AntDec
    End Sub
    ''' <summary>
    ''' A RegSigSpec of 0 or less leaves all three Signal buttons unchecked.
    ''' </summary>
    Private Sub CheckRegulatorIndex(ByVal SigNummer As Integer)
        RegNummerRadioButton(SigNummer).Checked = True
        If RegSpecRadioButton IsNot Nothing AndAlso TempKurva.RegSigSpec > 0 Then
            RegSpecRadioButton(TempKurva.RegSigSpec).Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Only closes the dialog, so TempKurva edits are dropped; moves already made with Up and Down
    ''' stay in Trend(ATP).
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Close()
    End Sub
    ''' <summary>
    ''' SelectedCurve must be set here, before Load runs, because GetCurveTempProperties reads it.
    ''' </summary>
    Public Sub New(ByRef ThisTrendChartForm As TrendChartFormulär, ByVal Curve As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        MyTrendChartForm = ThisTrendChartForm
        SelectedCurve = Curve
        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "OKButton_Click Events"
    ''' <summary>
    ''' Commits the working copy, rebuilds its texts and pushes colour, width and dash style to the
    ''' chart control. After Up or Down moves, SelectedCurve already points at the curve's new slot,
    ''' so the copy lands where the curve now is.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        SetCurveProperties()
        Trend(ATP).Kurva(SelectedCurve).CreateKurvtexter()
        TrendChartForm(ATP).PopulateTrendlabels()
        TrendChartForm(ATP).UserChartControl11.SetCurveAttributes(SelectedCurve, Trend(ATP).Kurva(SelectedCurve).Kurvfarg, Trend(ATP).Kurva(SelectedCurve).Tjocklek, Trend(ATP).Kurva(SelectedCurve).DashStyle)

        Close()
        Dispose()
    End Sub
#End Region

#Region "ColorPickButton_Click Events"
    Private Sub CurveColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurveColorLabel.Click
        valj_kurva_farg()
    End Sub
    ''' <summary>
    ''' The dialog opens on the current colour; Cancel leaves the curve colour and the preview label
    ''' unchanged.
    ''' </summary>
    Private Sub valj_kurva_farg()
        ColorDialog1.Color = TempKurva.Kurvfarg
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            TempKurva.Kurvfarg = ColorDialog1.Color
            CurveColorLabel.BackColor = ColorDialog1.Color
        End If
    End Sub
#End Region

#Region "TjockTextBox Events"
    ''' <summary>
    ''' Non-numeric text is ignored. Numbers are clamped to 1 to 10 after rounding, so "0" stores 1
    ''' and "25" stores 10 while the box still shows 25.
    ''' </summary>
    Private Sub TjockTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TjockTextBox.TextChanged
        Dim TjockString As String
        TjockString = TjockTextBox.Text
        If IsNumeric(TjockString) Then
            TempKurva.Tjocklek = CInt(Math.Max(1, Math.Min(10, CDbl(TjockString))))
        End If
    End Sub
#End Region

#Region "Kurvans Typ Events"
    ''' <summary>
    ''' Index is read after the modal DashStyleForm closes; a value of 0 or less leaves the dash
    ''' style as it was, and any other value is stored and the preview redrawn.
    ''' </summary>
    Private Sub DashStyleLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DashStyleLabel.Click
        Dim DStyleForm As New DashStyleForm
        Dim DStyleIndex As Integer
        DStyleForm.ShowDialog()
        DStyleIndex = DStyleForm.Index
        DStyleForm.Dispose()
        If DStyleIndex > 0 Then
            TempKurva.DashStyle = DStyleIndex
            PopulateTrendKurvaSetup()
        End If
    End Sub
#End Region

#Region "Antal Decimaler Events"
    ''' <summary>
    ''' Only values from 0 up to but not including 10 are accepted, and they are rounded by CInt, so
    ''' "2.6" stores 3; other input keeps the previous count.
    ''' </summary>
    Private Sub AntDec_text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AntDec_text.TextChanged
        If IsNumeric(AntDec_text.Text) Then
            Dim TempML As Double
            TempML = CDbl(AntDec_text.Text)
            If TempML >= 0 And TempML < 10 Then
                TempKurva.AntDec = CInt(TempML)
            End If
        End If
    End Sub
#End Region

#Region "Egen text i kolumn 1 och 2 Events"
    Private Sub Kolumn1_TextValBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kolumn1_TextValBox.TextChanged
        TempKurva.Kolumn1_EgenText = Kolumn1_TextValBox.Text
    End Sub
    Private Sub Kolumn2_TextValBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kolumn2_TextValBox.TextChanged
        TempKurva.Kolumn2_EgenText = Kolumn2_TextValBox.Text
    End Sub
    Private Sub Kolumn3_TextValBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kolumn3_TextValBox.TextChanged
        TempKurva.Kolumn3_UsedText = Kolumn3_TextValBox.Text
    End Sub
#End Region

#Region "Up och DownButton Events"
    ''' <summary>
    ''' Swaps the curve with the one above it. The current curve is saved in SwapCurve before its
    ''' slot is overwritten; e.g. with SelectedCurve 3, Kurva(3) takes the old Kurva(2), Kurva(2)
    ''' takes the old Kurva(3) and SelectedCurve becomes 2.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        If SelectedCurve > 1 Then
            SwapCurve = CType(BasicMethod.CloneViaSerialization(Trend(ATP).Kurva(SelectedCurve)), ClassTrendKurvor)
            Trend(ATP).Kurva(SelectedCurve) = CType(BasicMethod.CloneViaSerialization(Trend(ATP).Kurva(SelectedCurve - 1)), ClassTrendKurvor)
            Trend(ATP).Kurva(SelectedCurve - 1) = CType(BasicMethod.CloneViaSerialization(SwapCurve), ClassTrendKurvor)
            SelectedCurve = SelectedCurve - 1
            AKPLabel.Text = Str(SelectedCurve)
            ' The chart form is rebuilt and relabelled at once, because the swap has already
            ' changed Trend(ATP).
            MyTrendChartForm.TrendSetup()
            MyTrendChartForm.PopulateTrendlabels()
        End If
        SetUpDownButtonEnable()
    End Sub
    ''' <summary>
    ''' Up is disabled on the first curve and Down on the last (AntalKurvor), so with one curve both
    ''' are disabled.
    ''' </summary>
    Private Sub SetUpDownButtonEnable()
        If SelectedCurve = 1 Then
            UpButton.Enabled = False
        Else
            UpButton.Enabled = True
        End If
        If SelectedCurve = Trend(ATP).AntalKurvor Then
            DownButton.Enabled = False
        Else
            DownButton.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Mirror of UpButton_Click: the curve trades places with Kurva(SelectedCurve + 1) and the
    ''' selection follows it down.
    ''' </summary>
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        If SelectedCurve < Trend(ATP).AntalKurvor Then
            SwapCurve = CType(BasicMethod.CloneViaSerialization(Trend(ATP).Kurva(SelectedCurve)), ClassTrendKurvor)
            Trend(ATP).Kurva(SelectedCurve) = CType(BasicMethod.CloneViaSerialization(Trend(ATP).Kurva(SelectedCurve + 1)), ClassTrendKurvor)
            Trend(ATP).Kurva(SelectedCurve + 1) = CType(BasicMethod.CloneViaSerialization(SwapCurve), ClassTrendKurvor)
            SelectedCurve = SelectedCurve + 1
            AKPLabel.Text = Str(SelectedCurve)
            MyTrendChartForm.TrendSetup()
            MyTrendChartForm.PopulateTrendlabels()
        End If

        SetUpDownButtonEnable()

    End Sub
#End Region
End Class
