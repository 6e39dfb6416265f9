Public Class TrendTexterSetup
    ''' <summary>
    ''' Index into Trend of the chart whose captions are edited; set by the constructor before Load
    ''' reads it.
    ''' </summary>
    Dim TrendNr As Integer
    Dim BildNr As Integer
    ''' <summary>
    ''' Which caption of that trend (the form handles 1 to 4) every edit in this form reads and
    ''' writes.
    ''' </summary>
    Dim TextNr As Integer
    ''' <summary>
    ''' Shared by PopulateTextSettings and TextFontLabel_Click, which both rebuild it from scratch
    ''' before showing it in TextFontLabel.
    ''' </summary>
    Dim Fontstring As String
    ''' <summary>
    ''' Main window size saved in Load and written back in the Disposed handler.
    ''' </summary>
    Dim ParentWidth As Integer
    Dim ParentHeight As Integer
    ''' <summary>
    ''' Runs after every path that disposes the form, either the close button or FormClosed, so the
    ''' shrunken main window always gets its saved size back.
    ''' </summary>
    Private Sub TrendTexterSetup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        TR_VAL_GEM_EG.Width = ParentWidth
        TR_VAL_GEM_EG.Height = ParentHeight
    End Sub

    ''' <summary>
    ''' Copies all four captions from Trend(TrendNr) onto the chart labels, not just caption TextNr,
    ''' so every edit made here shows even without pressing Apply.
    ''' </summary>
    Private Sub TrendTexterSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TR_VAL_GEM_EG.TrendTextLabel_1.Text = Trend(TrendNr).TrendText.Text(1)
        TR_VAL_GEM_EG.TrendTextLabel_1.ForeColor = Trend(TrendNr).TrendText.TextColor(1)
        TR_VAL_GEM_EG.TrendTextLabel_2.Text = Trend(TrendNr).TrendText.Text(2)
        TR_VAL_GEM_EG.TrendTextLabel_2.ForeColor = Trend(TrendNr).TrendText.TextColor(2)
        TR_VAL_GEM_EG.TrendTextLabel_3.Text = Trend(TrendNr).TrendText.Text(3)
        TR_VAL_GEM_EG.TrendTextLabel_3.ForeColor = Trend(TrendNr).TrendText.TextColor(3)
        TR_VAL_GEM_EG.TrendTextLabel_4.Text = Trend(TrendNr).TrendText.Text(4)
        TR_VAL_GEM_EG.TrendTextLabel_4.ForeColor = Trend(TrendNr).TrendText.TextColor(4)
        Dispose()
    End Sub

    ''' <summary>
    ''' By the time Load runs, the constructor has set TrendNr and TextNr, which
    ''' PopulateTextSettings needs.
    ''' </summary>
    Private Sub TrendTexterSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PopulateTextSettings()
        ' Cleared so the colour label shows only its BackColor as a swatch.
        TextColorLabel.Text = ""
        ToolTip1.SetToolTip(X_TextBox, "X-Position för texten. Område 0- 100")
        ToolTip1.SetToolTip(Y_TextBox, "Y-Position för texten. Område 0- 100")
        ToolTip1.SetToolTip(TextDirLabel, "Riktning för texten.")
        ParentWidth = TR_VAL_GEM_EG.Width
        ParentHeight = TR_VAL_GEM_EG.Height
        ' The assignment rounds to Integer, for example a width of 1234 becomes 123.
        TR_VAL_GEM_EG.Width = ParentWidth / 10
        TR_VAL_GEM_EG.Height = ParentHeight / 10
    End Sub
    ''' <summary>
    ''' Setting the text boxes fires their TextChanged handlers, which write the same values back
    ''' into Trend; for example 0.25 shows as "25" and is stored again as 25 / 100 = 0.25.
    ''' </summary>
    Private Sub PopulateTextSettings()
        TrendTextBox.Text = Trend(TrendNr).TrendText.Text(TextNr)
        X_TextBox.Text = Trend(TrendNr).TrendText.TextPos_x(TextNr) * 100
        Y_TextBox.Text = Trend(TrendNr).TrendText.TextPos_y(TextNr) * 100
        TextFontLabel.Font = Trend(TrendNr).TrendText.TextFont(TextNr)
        TextColorLabel.BackColor = Trend(TrendNr).TrendText.TextColor(TextNr)
        Fontstring = Trend(TrendNr).TrendText.TextFont(TextNr).Name
        ' Str puts a leading space before a positive number, so the result reads for example
        ' "Arial 10 Fet Kursiv".
        Fontstring = Fontstring & Str(Trend(TrendNr).TrendText.TextFont(TextNr).Size)
        If Trend(TrendNr).TrendText.TextFont(TextNr).Bold = True Then
            Fontstring = Fontstring & " Fet"
        End If
        If Trend(TrendNr).TrendText.TextFont(TextNr).Italic = True Then
            Fontstring = Fontstring & " Kursiv"
        End If
        TextFontLabel.Text = Fontstring
        TextFontLabel.ForeColor = Trend(TrendNr).TrendText.TextColor(TextNr)
        UpdateTextDirLabel()

    End Sub
    ''' <summary>
    ''' Maps TextDir 1 to 4 to a direction name; any other value leaves the label text as it was.
    ''' </summary>
    Private Sub UpdateTextDirLabel()
        Select Case Trend(TrendNr).TrendText.TextDir(TextNr)
            Case 1
                TextDirLabel.Text = "Höger"
            Case 2
                TextDirLabel.Text = "Upp"
            Case 4
                TextDirLabel.Text = "Vänster"
            Case 3
                TextDirLabel.Text = "Ner"
        End Select
    End Sub
    Public Sub New(ByVal tTrendNr As Integer, ByVal tBildNr As Integer, ByVal tTextNr As Integer)
        MyBase.New()
        InitializeComponent()
        TrendNr = tTrendNr
        BildNr = tBildNr
        TextNr = tTextNr
        ' Str's leading space gives titles such as "Trend nummer 3  Bild nummer 1  Trendtext 2".
        Text = "Trend nummer" & Str(TrendNr) & "  Bild nummer" & Str(BildNr) & "  Trendtext" & Str(TextNr)
    End Sub

    ''' <summary>
    ''' Writes straight into Trend on every keystroke, so closing with "Stäng" keeps the edits and
    ''' does not undo them.
    ''' </summary>
    Private Sub TrendTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrendTextBox.TextChanged
        Trend(TrendNr).TrendText.Text(TextNr) = TrendTextBox.Text
    End Sub

    Private Sub X_TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles X_TextBox.TextChanged
        Dim TempFloat As Single
        Dim TempString As String
        TempString = X_TextBox.Text
        ' Text that is not numeric, such as an empty box or "1a", leaves the stored position
        ' unchanged.
        If IsNumeric(TempString) = True Then
            TempFloat = CSng(TempString)
            If TempFloat < 0 Then
                TempFloat = 0
            End If
            ' Input is clamped to 0 to 100 and stored as a fraction, so "150" stores 1.0 and "-5"
            ' stores 0.
            If TempFloat > 100 Then
                TempFloat = 100
            End If
            Trend(TrendNr).TrendText.TextPos_x(TextNr) = TempFloat / 100
        End If

    End Sub
    Private Sub TextDirLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDirLabel.Click
        ' Steps through the directions 1, 2, 3, 4 and back to 1; a stored 0 also becomes 1 after
        ' one click.
        Trend(TrendNr).TrendText.TextDir(TextNr) = Trend(TrendNr).TrendText.TextDir(TextNr) + 1
        If Trend(TrendNr).TrendText.TextDir(TextNr) > 4 Then
            Trend(TrendNr).TrendText.TextDir(TextNr) = 1
        End If
        UpdateTextDirLabel()
    End Sub

    Private Sub TrendTexterSetup_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Recomputes both value labels from their captions' right edges so they stay 5 pixels to
        ' the right of them when the form is resized.
        TextFontLabel.Left = T_label_15.Right + 5
        TextDirLabel.Left = T_Label_16.Right + 5
    End Sub

    ''' <summary>
    ''' Works the same way as the X handler, but for TextPos_y.
    ''' </summary>
    Private Sub Y_TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Y_TextBox.TextChanged
        Dim TempFloat As Single
        Dim TempString As String
        TempString = Y_TextBox.Text
        If IsNumeric(TempString) = True Then
            TempFloat = CSng(TempString)
            If TempFloat < 0 Then
                TempFloat = 0
            End If
            If TempFloat > 100 Then
                TempFloat = 100
            End If
            Trend(TrendNr).TrendText.TextPos_y(TextNr) = TempFloat / 100
        End If

    End Sub

    Private Sub TextColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextColorLabel.Click
        ' Starts the dialog at the current colour; the colour is only stored if the user confirms
        ' with OK.
        ColorDialog1.Color = Trend(TrendNr).TrendText.TextColor(TextNr)
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Trend(TrendNr).TrendText.TextColor(TextNr) = ColorDialog1.Color
            TextColorLabel.BackColor = ColorDialog1.Color
            TextFontLabel.ForeColor = Trend(TrendNr).TrendText.TextColor(TextNr)
        End If
    End Sub

    Private Sub TextFontLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFontLabel.Click
        Dim Cancelled As Boolean
        Dim TempFont As Font
        Cancelled = False
        TempFont = Trend(TrendNr).TrendText.TextFont(TextNr)
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = Trend(TrendNr).TrendText.TextFont(TextNr)
        ' Any result other than Cancel counts as accepting the chosen font.
        If FontDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            TempFont = FontDialog1.Font
        Else
            Cancelled = True
        End If
        If Cancelled = False Then
            Trend(TrendNr).TrendText.TextFont(TextNr) = TempFont
            Fontstring = Trend(TrendNr).TrendText.TextFont(TextNr).Name
            Fontstring = Fontstring & Str(Trend(TrendNr).TrendText.TextFont(TextNr).Size)
            If Trend(TrendNr).TrendText.TextFont(TextNr).Bold = True Then
                Fontstring = Fontstring & " Fet"
            End If
            If Trend(TrendNr).TrendText.TextFont(TextNr).Italic = True Then
                Fontstring = Fontstring & " Kursiv"
            End If
            TextFontLabel.Text = Fontstring
            TextFontLabel.ForeColor = Trend(TrendNr).TrendText.TextColor(TextNr)
            ' The label is drawn in the chosen font, so it previews the font as well as naming it.
            TextFontLabel.Font = TempFont
        End If

    End Sub

    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Close()
        Dispose()
    End Sub
    ''' <summary>
    ''' Redraws all four captions of the open chart TrendChartForm(ATP) from the values already
    ''' stored in Trend.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Dim tcount As Integer

        For tcount = 1 To 4
            TrendChartForm(ATP).ApplyTrendText(tcount)
        Next

    End Sub
   
End Class
