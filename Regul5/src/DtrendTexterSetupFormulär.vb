Imports VB = Microsoft.VisualBasic

''' <summary>
''' Edits one numbered text annotation of one regulator's trend chart, using RegNr and TextNr to
''' index into the shared info object passed in by the parent settings window. The constructor
''' stores those indices and references; Load then fills the controls from the info object. Each
''' edit handler writes straight back into the info object as soon as the user types, clicks or
''' confirms a dialog, so the stored values change before Verkställ is pressed. Verkställ only
''' copies the text and colour onto the matching TrendTextLabel on the parent and asks the parent to
''' apply its settings; Stäng just disposes the form.
''' </summary>
Public Class DtrendTexterSetupFormulär
    Private RegNr As Int32                      ' Aktuellt regulatornummer
    Private TextNr As Int32                     ' Aktuellt textnummer
    Private Fontstring As String                ' Sträng för visande av font, färg, bold, italic mm
    Private ParentWidth, ParentHeight As Int32  ' Sparar ursprunglig form storlek

    Private MyParentForm As DInfoTrendSetupFormulär    ' Mitt moderformulär = DinfoTrendSetup
    Private DInfoObject As RegulatorInfoFormulärClass  ' Referens till moderformulärets info-objekt


    Private Sub TrendTexterSetup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    End Sub
    ''' <summary>
    ''' Closing by any route disposes the form, so a closed instance cannot be shown again.
    ''' </summary>
    Private Sub TrendTexterSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub TrendTexterSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Assigning the text boxes here raises their TextChanged handlers, which write the same
        ' values back into the info object, so the values are unchanged after loading.
        PopulateTextSettings()         'Läs in info och visa i rutor
        ' The label is used as a colour swatch through its BackColor, so its design-time text is
        ' cleared.
        TextColorLabel.Text = ""
        ' Initiera tooltips
        ToolTip1.SetToolTip(X_TextBox, "X-Position för texten. Område 0- 100")
        ToolTip1.SetToolTip(Y_TextBox, "Y-Position för texten. Område 0- 100")
        ToolTip1.SetToolTip(TextDirLabel, "Riktning för texten.")

        ParentWidth = Me.Width
        ParentHeight = Me.Height

    End Sub
    ''' <summary>
    ''' Stored positions are fractions, so 0.25 is shown as 25. The font caption is the font name,
    ''' then Str of the size, which adds a leading space to positive numbers, then the style words.
    ''' For example, a 9.75 point bold italic Arial becomes "Arial 9.75 Fet Kursiv".
    ''' </summary>
    Private Sub PopulateTextSettings()
        'Mina 4 trendtexter
        TrendTextBox.Text = DInfoObject.TrendText(RegNr).Text(TextNr)
        X_TextBox.Text = DInfoObject.TrendText(RegNr).TextPos_x(TextNr) * 100
        Y_TextBox.Text = DInfoObject.TrendText(RegNr).TextPos_y(TextNr) * 100
        TextFontLabel.Font = DInfoObject.TrendText(RegNr).TextFont(TextNr)
        TextColorLabel.BackColor = DInfoObject.TrendText(RegNr).TextColor(TextNr)
        Fontstring = DInfoObject.TrendText(RegNr).TextFont(TextNr).Name          ' Enter Font information on form
        Fontstring &= Str(DInfoObject.TrendText(RegNr).TextFont(TextNr).Size)
        If DInfoObject.TrendText(RegNr).TextFont(TextNr).Bold Then
            Fontstring &= " Fet"
        End If
        If DInfoObject.TrendText(RegNr).TextFont(TextNr).Italic Then
            Fontstring &= " Kursiv"
        End If
        TextFontLabel.Text = Fontstring
        TextFontLabel.ForeColor = DInfoObject.TrendText(RegNr).TextColor(TextNr)

        UpdateTextDirLabel()
    End Sub
    ''' <summary>
    ''' Values outside 1 to 4 match no case and leave the previous caption in place.
    ''' </summary>
    Private Sub UpdateTextDirLabel()
        ' Update Direction box according to selected direction. 1: right, 2: up, 3: down, 4: left
        Select Case DInfoObject.TrendText(RegNr).TextDir(TextNr)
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
    ''' <summary>
    ''' RegNr, TextNr and the info object must be set here, before Load runs, because
    ''' PopulateTextSettings indexes the info object with them.
    ''' </summary>
    Public Sub New(ByVal tRegNr As Int32, ByVal tTextNr As Int32, ByRef ThisParentForm As DInfoTrendSetupFormulär, ByRef MyInfoObject As RegulatorInfoFormulärClass)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        RegNr = tRegNr
        TextNr = tTextNr
        Me.Text = "Regulator" & Str(RegNr) & " D-Trend Trendtext" & Str(TextNr)
        MyParentForm = ThisParentForm
        DInfoObject = MyInfoObject
    End Sub

    Private Sub TrendTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextBox.TextChanged
        DInfoObject.TrendText(RegNr).Text(TextNr) = TrendTextBox.Text
    End Sub
    ''' <summary>
    ''' The typed percent is clamped to 0..100 and stored as a fraction: "150" stores 1.0, "-5"
    ''' stores 0 and "37.5" stores 0.375. The text box itself is not corrected to the clamped value.
    ''' Non-numeric or empty input leaves the stored position as it was.
    ''' </summary>
    Private Sub X_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X_TextBox.TextChanged
        Dim XPos As Single
        Dim InputString As String
        InputString = X_TextBox.Text
        If IsNumeric(InputString) Then
            XPos = CSng(InputString)
            If XPos < 0 Then XPos = 0
            If XPos > 100 Then XPos = 100
            DInfoObject.TrendText(RegNr).TextPos_x(TextNr) = XPos / 100
        Else
            ' Input is not numeric, keep current position
        End If
    End Sub
    ''' <summary>
    ''' Each click steps the direction 1, 2, 3, 4 and then back to 1 (right, up, down, left). A
    ''' stored 0 becomes 1 on the first click.
    ''' </summary>
    Private Sub TextDirLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDirLabel.Click
        ' Increment directions and reset to 1 if larger than 4
        DInfoObject.TrendText(RegNr).TextDir(TextNr) += 1
        If DInfoObject.TrendText(RegNr).TextDir(TextNr) > 4 Then
            DInfoObject.TrendText(RegNr).TextDir(TextNr) = 1
        End If
        UpdateTextDirLabel()
    End Sub
    ''' <summary>
    ''' Keeps the font and direction value labels 5 pixels to the right of their captions whenever
    ''' the form's size changes.
    ''' </summary>
    Private Sub TrendTexterSetup_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        TextFontLabel.Left = T_label_15.Right + 5
        TextDirLabel.Left = T_Label_16.Right + 5
    End Sub

    Private Sub Y_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_TextBox.TextChanged
        Dim YPos As Single
        Dim InputString As String
        InputString = Y_TextBox.Text
        If IsNumeric(InputString) Then
            YPos = CSng(InputString)
            If YPos < 0 Then YPos = 0
            If YPos > 100 Then YPos = 100
            DInfoObject.TrendText(RegNr).TextPos_y(TextNr) = YPos / 100
        Else
            ' Input is not numeric, keep current position
        End If

    End Sub
    Private Sub TextColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextColorLabel.Click
        ColorDialog1.Color = DInfoObject.TrendText(RegNr).TextColor(TextNr)
        ' The new colour is stored and shown on the swatch and the font caption only when the
        ' dialog returns OK.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DInfoObject.TrendText(RegNr).TextColor(TextNr) = ColorDialog1.Color
            TextColorLabel.BackColor = ColorDialog1.Color
            TextFontLabel.ForeColor = DInfoObject.TrendText(RegNr).TextColor(TextNr)
        End If

    End Sub

    ''' <summary>
    ''' The dialog opens on the current font. Any result other than Cancel stores the chosen font,
    ''' rebuilds the caption the same way as PopulateTextSettings and redraws the caption in that
    ''' font.
    ''' </summary>
    Private Sub TextFontLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFontLabel.Click
        ' Change formats through dialogbox
        Dim tFont As Font                   'Temporary storage for Font.
        Dim CancelFlag As Boolean = False
        tFont = DInfoObject.TrendText(RegNr).TextFont(TextNr)   'Store current format
        FontDialog1.ShowEffects = False                         ' No text effects
        FontDialog1.AllowScriptChange = False                   ' Only one language
        FontDialog1.ScriptsOnly = False                         ' No special characters
        FontDialog1.Font = DInfoObject.TrendText(RegNr).TextFont(TextNr)
        'Show dialog and if not cancel, set new font for the regulator
        If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            tFont = FontDialog1.Font
        Else
            CancelFlag = True
        End If
        If Not CancelFlag Then
            DInfoObject.TrendText(RegNr).TextFont(TextNr) = tFont
            Fontstring = DInfoObject.TrendText(RegNr).TextFont(TextNr).Name  'Enter Font information on form
            Fontstring &= Str(DInfoObject.TrendText(RegNr).TextFont(TextNr).Size)
            If DInfoObject.TrendText(RegNr).TextFont(TextNr).Bold Then
                Fontstring &= " Fet"
            End If
            If DInfoObject.TrendText(RegNr).TextFont(TextNr).Italic Then
                Fontstring &= " Kursiv"
            End If
            TextFontLabel.Text = Fontstring
            TextFontLabel.ForeColor = DInfoObject.TrendText(RegNr).TextColor(TextNr)
            TextFontLabel.Font = tFont
        End If

    End Sub

    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' TextNr 1 to 4 selects the parent label named TrendTextLabel_1 to _4. Any other number leaves
    ''' L_Label as the new, unattached Label, so nothing visible changes.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        'Sätta in text, font och färg på parentform
        Dim L_Label As New Label
        Select Case TextNr
            Case 1
                L_Label = MyParentForm.Controls.Item("TrendTextLabel_1")
            Case 2
                L_Label = MyParentForm.Controls.Item("TrendTextLabel_2")
            Case 3
                L_Label = MyParentForm.Controls.Item("TrendTextLabel_3")
            Case 4
                L_Label = MyParentForm.Controls.Item("TrendTextLabel_4")
        End Select
        ' Only the text and colour are copied to the parent label here; position, font and
        ' direction reach the parent only through the info object that ApplyNewSettings works
        ' from.
        L_Label.Text = DInfoObject.TrendText(RegNr).Text(TextNr)

        L_Label.ForeColor = DInfoObject.TrendText(RegNr).TextColor(TextNr)
        MyParentForm.ApplyNewSettings()

    End Sub


End Class
