''' <summary>
''' Lets the user edit one entry of BinKnapp, chosen by KnappNr, through a working copy held in
''' TempKnapp. Load clones the entry, builds the two type radio buttons and then fills every control
''' from the copy. Each control handler writes straight back into TempKnapp, and the colour and font
''' handlers call PopulateKnappSetForm again so the swatches and the preview repaint. Only OK and
''' Apply clone TempKnapp back into BinKnapp and call SetKnappProperties; Avbryt just disposes,
''' leaving BinKnapp as it was after the last Apply.
''' </summary>
Public Class KnappSetFormulär
    ''' <summary>
    ''' Index into BinKnapp for the entry being edited, also shown in the title bar.
    ''' </summary>
    Private KnappNr As Int32
    ''' <summary>
    ''' Index into TempKnapp.KnappFont; when it is 0 the font is neither shown nor editable.
    ''' </summary>
    Private BildNr As Int32
    ''' <summary>
    ''' Holds entries 1 and 2 only, so the array index, the radio button's Tag and the stored Typ
    ''' value are the same number.
    ''' </summary>
    Private TypeRadioButton() As RadioButton
    ''' <summary>
    ''' Which state the preview shows: False is off (AV), True is on (PÅ).
    ''' </summary>
    Private ExampleButtonStatus As Boolean = False
    Private myFont As System.Drawing.Font
    ''' <summary>
    ''' Stays Nothing until Load runs, which is why the text handlers that can fire earlier test for
    ''' Nothing.
    ''' </summary>
    Private TempKnapp As ClassKnappar

    ''' <summary>
    ''' Only stores the two numbers; BinKnapp is not read until Load.
    ''' </summary>
    Public Sub New(ByVal thisButton As Int32, ByVal ThisBild As Int32)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        KnappNr = thisButton
        BildNr = ThisBild
    End Sub

    Private Sub KnappSetFormulär_Disposed(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Runs on every close path, since OK and Avbryt both end in Dispose.
        HuvudFormulär._mouseDown = False
    End Sub

    Private Sub KnappSetFormulär_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        'Anger knappens namn i titelfältet
        Me.Text = "Inställningar för knapp" + Str(KnappNr)
        ' All edits after this point touch only the copy, so Avbryt can discard them by doing
        ' nothing.
        TempKnapp = BasicMethod.CloneViaSerialization(BinKnapp(KnappNr))

        ' ReDim(2) gives indices 0 to 2; index 0 stays Nothing.
        ReDim TypeRadioButton(2)

        'Radio knappen för markering av typ av knapp
        HuvudFormulär._mouseDown = False
        Dim I As Int32
        For I = 1 To 2
            TypeRadioButton(I) = New RadioButton
            TypeRadioButton(I).Tag = I
            ' The handler is attached before PopulateKnappSetForm checks a button, so that check
            ' also writes Typ. For example, a stored Typ of 3 checks button 2 and is rewritten as
            ' 2.
            AddHandler TypeRadioButton(I).CheckedChanged, AddressOf TypeRadioButtoncheckedChanged
            Me.TypGroupBox.Controls.Add(TypeRadioButton(I))
        Next

        TypeRadioButton(1).Text = "Statisk"
        TypeRadioButton(2).Text = "Återfjädrande"
        TypeRadioButton(1).Location = New System.Drawing.Point(5, 15)
        TypeRadioButton(2).Location = New System.Drawing.Point(5, 35)

        ' Must come after the radio buttons exist, since it sets their Checked property.
        PopulateKnappSetForm()
        PopulateExampleButton(ExampleButtonStatus)
        SetTooltips()
    End Sub

    Private Sub TypeRadioButtoncheckedChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs)
        Dim ThisButton As System.Windows.Forms.RadioButton = CType(sender, System.Windows.Forms.RadioButton)
        Dim MyTag As Int32 = ThisButton.Tag
        TempKnapp.Typ = MyTag
    End Sub

    ''' <summary>
    ''' Pushes every field of TempKnapp into the controls. Setting the text boxes raises their
    ''' TextChanged handlers, which write the same values straight back.
    ''' </summary>
    Private Sub PopulateKnappSetForm()
        TextOnTextBox.Text = TempKnapp.TextOn
        TextOffTextBox.Text = TempKnapp.TextOff
        ' Str puts a leading space before a positive number, for example " 12". IsNumeric still
        ' accepts that, so B_TextBox_TextChanged parses it back to 12.
        B_TextBox.Text = Str(TempKnapp.B_signal)
        B_TextBox_2.Text = Str(TempKnapp.B_signal_2)
        ' Typ 1 selects Statisk; any other value selects Återfjädrande.
        If TempKnapp.Typ = 1 Then
            TypeRadioButton(1).Checked = True
        Else
            TypeRadioButton(2).Checked = True
        End If
        If TempKnapp.Osynlig = True Then
            KnappTransparentCheckBox.Checked = True
        Else
            KnappTransparentCheckBox.Checked = False
        End If
        ' Each colour label works as a swatch: its BackColor shows the colour, and its text is
        ' cleared below.
        BGColorLabelOn.BackColor = TempKnapp.BackColorOn
        BGColorLabelOff.BackColor = TempKnapp.BackColorOff
        TextColorLabelOn.BackColor = TempKnapp.TextColorOn
        TextColorLabelOff.BackColor = TempKnapp.TextColorOff
        BGColorLabelOn.Text = ""
        BGColorLabelOff.Text = ""
        TextColorLabelOn.Text = ""
        TextColorLabelOff.Text = ""
        ToolTipOffTextBox.Text = TempKnapp.ToolTipOff
        ToolTipOnTextbox.Text = TempKnapp.ToolTipOn
        ' With BildNr 0 the label keeps its designer text and font.
        If BildNr > 0 Then
            FontLabel.Font = TempKnapp.KnappFont(BildNr)
            FontLabel.Text = BasicMethod.CreateFontInfo(TempKnapp.KnappFont(BildNr))
            myFont = TempKnapp.KnappFont(BildNr)
        End If
        CommentTextBox.Text = TempKnapp.Comment
        ExampleButton.Font = myFont
        PopulateExampleButton(ExampleButtonStatus)
    End Sub

    Sub SetTooltips()
        ToolTip1.SetToolTip(B_TextBox, "B(..) signal som sätts till True när man klickar på knappen. Bestämmer status för knappen.")
        ToolTip1.SetToolTip(B_TextBox_2, "B(..) signal som sätts till True när man klickar på knappen")
        ToolTip1.SetToolTip(Label1, "B(..) signal som sätts till True när man klickar på knappen. Bestämmer status för knappen.")
        ToolTip1.SetToolTip(Label8, "B(..) signal som sätts till True när man klickar på knappen")
        ToolTip1.SetToolTip(ToolTipOnTextbox, "Text som visas när markören förs över knappen.")
        ToolTip1.SetToolTip(ToolTipOffTextBox, "Text som visas när markören förs över knappen.")
        ToolTip1.SetToolTip(Label12, "Text som visas när markören förs över knappen.")
        ToolTip1.SetToolTip(Label9, "Text som visas när markören förs över knappen.")
    End Sub

    ''' <summary>
    ''' Takes the texts from the text boxes, not from TempKnapp, so the preview follows typing. The
    ''' colours come from TempKnapp.
    ''' </summary>
    Private Sub PopulateExampleButton(ByVal Status As Boolean)

        If Status = True Then
            ExampleButton.Text = TextOnTextBox.Text
            ExampleButton.ForeColor = TempKnapp.TextColorOn
            ExampleButton.BackColor = TempKnapp.BackColorOn
        Else
            ExampleButton.Text = TextOffTextBox.Text
            ExampleButton.ForeColor = TempKnapp.TextColorOff
            ExampleButton.BackColor = TempKnapp.BackColorOff
        End If
    End Sub

    Private Sub AvbrytButton_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles AvbrytButton.Click
        ' Writes nothing back, but anything already stored by Apply stays in BinKnapp.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles OKButton.Click
        ' Stores a clone, not TempKnapp itself, so later edits in this form cannot reach BinKnapp
        ' through a shared reference.
        BinKnapp(KnappNr) = BasicMethod.CloneViaSerialization(TempKnapp)
        BinKnapp(KnappNr).SetKnappProperties(BildNr)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ExampleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExampleButton.Click
        ExampleButtonStatus = Not (ExampleButtonStatus)
        PopulateExampleButton(ExampleButtonStatus)
    End Sub

    Private Sub KnappTransparentCheckBox_checkedChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles KnappTransparentCheckBox.CheckedChanged

        If KnappTransparentCheckBox.Checked Then
            TempKnapp.Osynlig = True
        Else
            TempKnapp.Osynlig = False
        End If
    End Sub

    Private Sub TextOffTextBox_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles TextOffTextBox.TextChanged
        ' The designer sets this box's Text inside InitializeComponent, which raises this event
        ' before Load has created TempKnapp.
        If TempKnapp IsNot Nothing Then TempKnapp.TextOff = TextOffTextBox.Text
    End Sub

    Private Sub BGColorLabelOff_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles BGColorLabelOff.Click
        ' Opens the dialog preset to the current colour. Cancel leaves TempKnapp unchanged; OK
        ' stores the colour and repaints both the swatch and the preview.
        ColorDialog1.Color = TempKnapp.BackColorOff
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TempKnapp.BackColorOff = ColorDialog1.Color
            PopulateKnappSetForm()
        End If
    End Sub

    Private Sub BGColorLabelOn_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles BGColorLabelOn.Click
        ColorDialog1.Color = TempKnapp.BackColorOn
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TempKnapp.BackColorOn = ColorDialog1.Color
            PopulateKnappSetForm()
        End If
    End Sub

    Private Sub TextColorLabelOff_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles TextColorLabelOff.Click
        ColorDialog1.Color = TempKnapp.TextColorOff
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TempKnapp.TextColorOff = ColorDialog1.Color
            PopulateKnappSetForm()
        End If
    End Sub

    Private Sub TextColorLabelOn_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles TextColorLabelOn.Click
        ColorDialog1.Color = TempKnapp.TextColorOn
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TempKnapp.TextColorOn = ColorDialog1.Color
            PopulateKnappSetForm()
        End If
    End Sub

    Private Sub FontLabel_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles FontLabel.Click
        'Knappfont
        Dim AvbrytPressed As Boolean = False
        ' The dialog is skipped when BildNr is not positive, but the form is repainted either way.
        If BildNr > 0 Then
            Dim LocalFont As System.Drawing.Font = TempKnapp.KnappFont(BildNr)
            FontDialog1.ShowEffects = False
            FontDialog1.AllowScriptChange = False
            FontDialog1.ScriptsOnly = False
            FontDialog1.Font = LocalFont
            If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                TempKnapp.KnappFont(BildNr) = FontDialog1.Font
            Else
                AvbrytPressed = True
            End If
        End If
        PopulateKnappSetForm()
    End Sub

    Private Sub B_TextBox_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles B_TextBox.TextChanged
        ' Only values from 1 to 500 are stored. For example, "0", "501" or "abc" leave the
        ' previous B_signal in place without any message, while " 12" stores 12.
        If IsNumeric(B_TextBox.Text) AndAlso Math.Abs(Math.Round(CDbl(B_TextBox.Text))) <= Integer.MaxValue Then
            Dim TempTal As Int32 = B_TextBox.Text
            If TempTal > 0 And TempTal <= ClassblockListor.maxB Then
                TempKnapp.B_signal = TempTal
            End If
        End If
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Same as OK but keeps the form open. TempKnapp remains the form's own object, so later
        ' edits need another Apply or OK to reach BinKnapp.
        BinKnapp(KnappNr) = BasicMethod.CloneViaSerialization(TempKnapp)
        BinKnapp(KnappNr).SetKnappProperties(BildNr)
    End Sub

    ''' <summary>
    ''' Same font editing as FontLabel_Click, reached by clicking the "Font" caption.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Label2.Click

        'Knappfont
        If BildNr = 0 Then Exit Sub
        Dim AvbrytPressed As Boolean = False
        Dim LocalFont As System.Drawing.Font = TempKnapp.KnappFont(BildNr)
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = LocalFont
        If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            TempKnapp.KnappFont(BildNr) = FontDialog1.Font
        Else
            AvbrytPressed = True
        End If
        PopulateKnappSetForm()
    End Sub

    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        ' No Nothing test is needed here, because the designer never sets this box's text; the
        ' first change comes from PopulateKnappSetForm after Load.
        TempKnapp.Comment = CommentTextBox.Text
    End Sub

    Private Sub B_TextBox_2_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles B_TextBox_2.TextChanged
        ' Same 1 to 500 rule as B_TextBox_TextChanged, applied to the second signal.
        If IsNumeric(B_TextBox_2.Text) AndAlso Math.Abs(Math.Round(CDbl(B_TextBox_2.Text))) <= Integer.MaxValue Then
            Dim TempTal As Int32 = B_TextBox_2.Text
            If TempTal > 0 And TempTal <= ClassblockListor.maxB Then
                TempKnapp.B_signal_2 = TempTal
            End If
        End If
    End Sub

    Private Sub TextOnTextBox_TextChanged(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles TextOnTextBox.TextChanged
        If TempKnapp IsNot Nothing Then TempKnapp.TextOn = TextOnTextBox.Text
    End Sub

    Private Sub ToolTipOffTextBox_LostFocus(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ToolTipOffTextBox.LostFocus
        ' Stored only when focus leaves the box, not on every keystroke like the on and off texts.
        TempKnapp.ToolTipOff = ToolTipOffTextBox.Text
    End Sub

    Private Sub ToolTipOnTextbox_LostFocus(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles ToolTipOnTextbox.LostFocus
        TempKnapp.ToolTipOn = ToolTipOnTextbox.Text
    End Sub
End Class
