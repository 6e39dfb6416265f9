''' <summary>
''' Edits one entry of BinärRutaInfo, chosen by the index passed to the constructor. Load clones
''' that entry into TempBinärRuta by serialization and fills the controls from the copy. Each text
''' box and colour label then writes its edits to the copy. OK replaces the stored entry with a
''' fresh clone of the copy, while Avbryt closes and discards it. Colour labels show their colour as
''' BackColor, and clicking one opens ColorDialog1 and then repaints the form through PopulateForm.
''' </summary>
Public Class BinärRutaSetFormulär
    ''' <summary>
    ''' Index into BinärRutaInfo. It is fixed by the constructor and read on Load and on OK.
    ''' </summary>
    Dim BinRutaNr As Integer
    Dim BildNr As Integer
    ''' <summary>
    ''' Working copy that receives every edit. It stays Nothing until Load runs, which is why the
    ''' text handlers test it first.
    ''' </summary>
    Dim TempBinärRuta As ClassBinärRutor

    Private Sub PopulateForm()
        ' The title uses the stored entry, not the copy. It therefore keeps the saved heading
        ' until OK, even when PopulateForm repaints after a colour change.
        If BinärRutaInfo(BinRutaNr).Överskrift > "" Then
            Me.Text = "Egenskaper för " & BinärRutaInfo(BinRutaNr).Överskrift
        Else
            ' Str puts a leading space before non-negative numbers, so index 3 gives the title
            ' "Egenskaper för binärruta 3".
            Me.Text = "Egenskaper för binärruta" & Str(BinRutaNr)
        End If

        ÖverskriftTextBox.Text = TempBinärRuta.Överskrift
        ' Str gives " 12" for 12, and IsNumeric and CInt accept the leading space. Setting the
        ' text fires the TextChanged handler, which writes the same value back to the copy.
        Knapp_B_signal_TextBox.Text = Str(TempBinärRuta.Knapp_B_signal)
        Indikator_B_signal_TextBox.Text = Str(TempBinärRuta.Indikator_B_signal)
        TextOnTextBox.Text = TempBinärRuta.TextOn
        TextOffTextBox.Text = TempBinärRuta.TextOff

        ' The text is cleared so that each colour label shows only its BackColor swatch.
        KnappBGColorLabelOn.Text = ""
        KnappBGColorLabelOn.BackColor = TempBinärRuta.KnappBackColorOn
        KnappBGColorLabelOff.Text = ""
        KnappBGColorLabelOff.BackColor = TempBinärRuta.KnappBackColorOff

        TextColorLabelOn.Text = ""
        TextColorLabelOn.BackColor = TempBinärRuta.KnappTextColorOn
        TextColorLabelOff.Text = ""
        TextColorLabelOff.BackColor = TempBinärRuta.KnappTextColorOff

        IndikatorColorLabelOn.Text = ""
        IndikatorColorLabelOn.BackColor = TempBinärRuta.IndikatorcolorOn
        IndikatorColorLabelOff.Text = ""
        IndikatorColorLabelOff.BackColor = TempBinärRuta.IndikatorcolorOff

        CommentTextBox.Text = TempBinärRuta.Comment

    End Sub

    Private Sub BinRutaSetFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Edits go to a clone, so the shared entry stays unchanged unless OK is pressed.
        TempBinärRuta = BasicMethod.CloneViaSerialization(BinärRutaInfo(BinRutaNr))
        PopulateForm()
    End Sub
    ''' <summary>
    ''' InitializeComponent must run first. While it runs, the designer's placeholder texts fire the
    ''' TextChanged handlers before any copy exists.
    ''' </summary>
    Public Sub New(ByVal thisBinRutaNr As Integer, ByVal thisBildNr As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        BinRutaNr = thisBinRutaNr
        BildNr = thisBildNr
    End Sub

    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Cloning again keeps the stored entry from sharing one object with this form's copy.
        BinärRutaInfo(BinRutaNr) = BasicMethod.CloneViaSerialization(TempBinärRuta)
        Me.Close()
    End Sub

    Private Sub Knapp_B_signal_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Knapp_B_signal_TextBox.TextChanged
        ' The designer placeholder is not numeric, so this handler does nothing when it fires
        ' early. Values outside 1 to 500 are ignored without notice: typing "600" or "0" leaves
        ' the copy's previous value in place while the box still shows the typed text.
        If IsNumeric(Knapp_B_signal_TextBox.Text) Then
            ' CInt rounds fractions, so "12.6" is stored as 13.
            Dim a As Double = Math.Round(CDbl(Knapp_B_signal_TextBox.Text))
            If a > 0 And a <= 500 Then
                TempBinärRuta.Knapp_B_signal = CInt(a)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the button signal: only whole values from 1 to 500 reach the copy.
    ''' </summary>
    Private Sub Indikator_B_signal_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indikator_B_signal_TextBox.TextChanged
        If IsNumeric(Indikator_B_signal_TextBox.Text) Then
            Dim a As Double = Math.Round(CDbl(Indikator_B_signal_TextBox.Text))
            If a > 0 And a <= 500 Then
                TempBinärRuta.Indikator_B_signal = CInt(a)
            End If
        End If
    End Sub

    Private Sub KnappBGColorLabelOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappBGColorLabelOff.Click
        ' The dialog starts at the current colour. A cancelled dialog changes nothing.
        ColorDialog1.Color = KnappBGColorLabelOff.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempBinärRuta.KnappBackColorOff = ColorDialog1.Color
            ' Repainting sets every text box again, which refires their handlers and writes the
            ' same values back to the copy.
            PopulateForm()
        End If
    End Sub

    Private Sub KnappBGColorLabelOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappBGColorLabelOn.Click
        ColorDialog1.Color = KnappBGColorLabelOn.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempBinärRuta.KnappBackColorOn = ColorDialog1.Color
            PopulateForm()
        End If

    End Sub

    Private Sub TextColorLabelOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextColorLabelOff.Click
        ColorDialog1.Color = TextColorLabelOff.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempBinärRuta.KnappTextColorOff = ColorDialog1.Color
            PopulateForm()
        End If
    End Sub

    Private Sub TextColorLabelOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextColorLabelOn.Click
        ColorDialog1.Color = TextColorLabelOn.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempBinärRuta.KnappTextColorOn = ColorDialog1.Color
            PopulateForm()
        End If
    End Sub

    Private Sub IndikatorColorLabelOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndikatorColorLabelOn.Click
        ColorDialog1.Color = IndikatorColorLabelOn.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempBinärRuta.IndikatorcolorOn = ColorDialog1.Color
            PopulateForm()
        End If
    End Sub

    Private Sub IndikatorColorLabelOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndikatorColorLabelOff.Click
        ColorDialog1.Color = IndikatorColorLabelOff.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            TempBinärRuta.IndikatorcolorOff = ColorDialog1.Color
            PopulateForm()
        End If
    End Sub

    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        ' Guards the early firing during InitializeComponent, before Load has created the copy.
        If Not TempBinärRuta Is Nothing Then
            TempBinärRuta.Comment = CommentTextBox.Text
        End If
    End Sub

    Private Sub TextOffTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOffTextBox.TextChanged
        If Not TempBinärRuta Is Nothing Then
            TempBinärRuta.TextOff = TextOffTextBox.Text
        End If
    End Sub

    Private Sub ÖverskriftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖverskriftTextBox.TextChanged
        If Not TempBinärRuta Is Nothing Then
            TempBinärRuta.Överskrift = ÖverskriftTextBox.Text
        End If
    End Sub

    Private Sub TextOnTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextOnTextBox.TextChanged
        If Not TempBinärRuta Is Nothing Then
            TempBinärRuta.TextOn = TextOnTextBox.Text
        End If
    End Sub
End Class
