Imports Regul5.SharedClass

''' <summary>
''' Edits one trend-chart text in a working test object and, on Apply, makes a copy of it the active
''' test. The constructor stores the object and the text number before Load runs
''' PopulateTextSettings, which fills the controls from it. Each edit handler then writes straight
''' back into that object at index TextNr. While the dialog is open, the main test window is shrunk
''' to a tenth of its size; the size saved at Load is restored when the dialog is disposed. Apply
''' clones the object into PIDtest and asks any open trend-setup and test windows to redraw their
''' texts.
''' </summary>
Public Class PIDtestTrendTexterSetupFormulär
    ''' <summary>
    ''' Index into the TrendText arrays, set once in the constructor and used by every handler.
    ''' </summary>
    Private TextNr As Integer
    Private Fontstring As String
    Private ParentWidth As Integer
    Private ParentHeight As Integer
    ''' <summary>
    ''' Holds the object passed to the constructor; all edits land here and reach PIDtest only
    ''' through Apply.
    ''' </summary>
    Private MyPIDTestTemp As ClassPIDTest


    ''' <summary>
    ''' Closing and the Stäng button both end in Dispose, so every way out restores the saved
    ''' test-window size.
    ''' </summary>
    Private Sub TrendTexterSetup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        PidTestForm.Width = ParentWidth
        PidTestForm.Height = ParentHeight
    End Sub

    Private Sub TrendTexterSetup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Private Sub TrendTexterSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateTextSettings()
        TextColorLabel.Text = ""

        ToolTip1.SetToolTip(X_TextBox, "X-Position för texten. Område 0- 100")
        ToolTip1.SetToolTip(Y_TextBox, "Y-Position för texten. Område 0- 100")
        ToolTip1.SetToolTip(TextDirLabel, "Riktning för texten.")
        ' The size is saved before shrinking so Disposed can restore it. VB's / gives a Double
        ' that is rounded on assignment, so a width of 805 becomes 80, since 80.5 rounds to even.
        ParentWidth = PidTestForm.Width
        ParentHeight = PidTestForm.Height
        PidTestForm.Width = ParentWidth / 10
        PidTestForm.Height = ParentHeight / 10

    End Sub
    Private Sub PopulateTextSettings()
        ' Positions are stored as fractions from 0 to 1 and shown as percent, so 0.25 appears as
        ' 25.
        TrendTextBox.Text = MyPIDTestTemp.TrendText.Text(TextNr)
        X_TextBox.Text = MyPIDTestTemp.TrendText.TextPos_x(TextNr) * 100
        Y_TextBox.Text = MyPIDTestTemp.TrendText.TextPos_y(TextNr) * 100

        TextFontLabel.Font = MyPIDTestTemp.TrendText.TextFont(TextNr)
        TextColorLabel.BackColor = MyPIDTestTemp.TrendText.TextColor(TextNr)
        Fontstring = MyPIDTestTemp.TrendText.TextFont(TextNr).Name
        ' Str puts a leading space before a positive number, so a 10-point Arial font reads "Arial
        ' 10".
        Fontstring += Str(MyPIDTestTemp.TrendText.TextFont(TextNr).Size)
        If MyPIDTestTemp.TrendText.TextFont(TextNr).Bold = True Then Fontstring += " Fet"
        If MyPIDTestTemp.TrendText.TextFont(TextNr).Italic = True Then Fontstring += " Kursiv"
        TextFontLabel.Text = Fontstring
        TextFontLabel.ForeColor = MyPIDTestTemp.TrendText.TextColor(TextNr)

        UpdateTextDirLabel()
    End Sub
    Private Sub UpdateTextDirLabel()
        ' A direction outside these four cases leaves the label text as it was.
        Select Case MyPIDTestTemp.TrendText.TextDir(TextNr)
            Case TEXT_DIRECTION.TEXT_DIR_HORZ
                TextDirLabel.Text = "Höger"
            Case TEXT_DIRECTION.TEXT_DIR_VERT_UP
                TextDirLabel.Text = "Upp"
            Case TEXT_DIRECTION.TEXT_DIR_HORZ_INV
                TextDirLabel.Text = "Vänster"
            Case TEXT_DIRECTION.TEXT_DIR_VERT_DOWN
                TextDirLabel.Text = "Ner"
        End Select
    End Sub

    ''' <summary>
    ''' Must set MyPIDTestTemp and TextNr before Load, because PopulateTextSettings reads both.
    ''' </summary>
    Public Sub New(ByVal tTextNr As Integer, ByRef ThisParentForm As PIDTrendSetupFormulär, ByRef MyObject As ClassPIDTest)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        MyPIDTestTemp = MyObject
        ' Add any initialization after the InitializeComponent() call.
        TextNr = tTextNr
        Me.Text = "Trendtext " & Str(TextNr)
    End Sub

    ''' <summary>
    ''' Every keystroke updates the working object, but the active test changes only on Apply.
    ''' </summary>
    Private Sub TrendTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendTextBox.TextChanged
        MyPIDTestTemp.TrendText.Text(TextNr) = TrendTextBox.Text
    End Sub
    Private Sub X_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X_TextBox.TextChanged
        Dim TempText As String
        Dim TempSingle As Single
        TempText = X_TextBox.Text
        ' Text that is not numeric, such as an empty box or a lone "-", is ignored and the last
        ' valid position is kept. Values are clamped, so 150 stores 1.0 and 40 stores 0.4.
        If IsNumeric(TempText) Then
            TempSingle = CSng(TempText)
            If TempSingle < 0 Then TempSingle = 0
            If TempSingle > 100 Then TempSingle = 100
            MyPIDTestTemp.TrendText.TextPos_x(TextNr) = TempSingle / 100
        End If
    End Sub
    Private Sub TextDirLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDirLabel.Click
        ' Steps to the next enum value and wraps to TEXT_DIR_HORZ once the value passes
        ' TEXT_DIR_HORZ_INV, so the cycle follows the enum's numeric order.
        MyPIDTestTemp.TrendText.TextDir(TextNr) += 1
        If MyPIDTestTemp.TrendText.TextDir(TextNr) > TEXT_DIRECTION.TEXT_DIR_HORZ_INV Then MyPIDTestTemp.TrendText.TextDir(TextNr) = TEXT_DIRECTION.TEXT_DIR_HORZ
        UpdateTextDirLabel()
    End Sub
    ''' <summary>
    ''' Keeps the font and direction values placed 5 pixels right of their captions whenever the
    ''' form's size changes.
    ''' </summary>
    Private Sub TrendTexterSetup_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        TextFontLabel.Left = T_label_15.Right + 5
        TextDirLabel.Left = T_Label_16.Right + 5
    End Sub
    Private Sub Y_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y_TextBox.TextChanged
        Dim TempText As String
        Dim TempSingle As Single
        TempText = Y_TextBox.Text
        If IsNumeric(TempText) Then
            TempSingle = CSng(TempText)
            If TempSingle < 0 Then TempSingle = 0
            If TempSingle > 100 Then TempSingle = 100
            MyPIDTestTemp.TrendText.TextPos_y(TextNr) = TempSingle / 100
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the colour dialog leaves both the stored colour and the preview unchanged.
    ''' </summary>
    Private Sub TextColorLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextColorLabel.Click
        ColorDialog1.Color = MyPIDTestTemp.TrendText.TextColor(TextNr)
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            MyPIDTestTemp.TrendText.TextColor(TextNr) = ColorDialog1.Color

            TextColorLabel.BackColor = ColorDialog1.Color
            TextFontLabel.ForeColor = MyPIDTestTemp.TrendText.TextColor(TextNr)
        End If
    End Sub

    Private Sub TextFontLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFontLabel.Click
        Dim FontCancel As Boolean = False
        Dim NewFont As Font = MyPIDTestTemp.TrendText.TextFont(TextNr)
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False

        FontDialog1.Font = NewFont
        ' Any dialog result other than Cancel accepts the chosen font.
        If (FontDialog1.ShowDialog() <> DialogResult.Cancel) Then
            NewFont = FontDialog1.Font
        Else
            FontCancel = True
        End If
        If FontCancel = False Then
            MyPIDTestTemp.TrendText.TextFont(TextNr) = NewFont
            Fontstring = MyPIDTestTemp.TrendText.TextFont(TextNr).Name
            Fontstring += Str(MyPIDTestTemp.TrendText.TextFont(TextNr).Size)
            If MyPIDTestTemp.TrendText.TextFont(TextNr).Bold = True Then Fontstring += " Fet"
            If MyPIDTestTemp.TrendText.TextFont(TextNr).Italic = True Then Fontstring += " Kursiv"
            TextFontLabel.Text = Fontstring

            TextFontLabel.ForeColor = MyPIDTestTemp.TrendText.TextColor(TextNr)
            TextFontLabel.Font = NewFont
        End If
    End Sub

    ''' <summary>
    ''' Closes without cloning into PIDtest, so edits not yet applied never reach the active test.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Dim FormName As String
        Dim OpenForm As Object
        ' The clone separates PIDtest from the working object, so later edits in this dialog need
        ' another Apply. The scooter labels are not serialized: the live test's are put back.
        Dim ScooterLabel() As Label = PIDtest.ScooterLabel
        PIDtest = BasicMethod.CloneViaSerialization(MyPIDTestTemp)
        PIDtest.ScooterLabel = ScooterLabel
        Dim tX As Single = PIDtest.TrendText.TextPos_x(2)

        'Uppdatera visuella komponenter:
        FormName = GetType(PIDTrendSetupFormulär).Name
        ' Open windows are matched by type name, and only the first match is refreshed.
        OpenForm = (From f In Application.OpenForms Where CType(f, Form).GetType().Name = FormName Select f).FirstOrDefault()
        If OpenForm IsNot Nothing Then
            CType(OpenForm, PIDTrendSetupFormulär).PopulateTextSettings()
        End If
        FormName = GetType(PIDTestFormulär).Name
        OpenForm = (From f In Application.OpenForms Where CType(f, Form).GetType().Name = FormName Select f).FirstOrDefault()
        If OpenForm IsNot Nothing Then
            ' Redraws texts 1 to 4, not only TextNr, so every text reflects the newly cloned test.
            For TextIndex As Integer = 1 To 4
                CType(OpenForm, PIDTestFormulär).ApplyTrendText(TextIndex)
            Next
        End If
    End Sub
End Class

''' <summary>
''' Shared text directions for the trend texts, as stored in TrendTexter.TextDir; the PID test
''' chart turns 1, 2, 3, 4 into 0, 90, 270 and 180 degrees.
''' </summary>
Public Class SharedClass
    Public Enum TEXT_DIRECTION
        TEXT_DIR_HORZ = 1
        TEXT_DIR_VERT_UP = 2
        TEXT_DIR_VERT_DOWN = 3
        TEXT_DIR_HORZ_INV = 4
    End Enum
End Class
