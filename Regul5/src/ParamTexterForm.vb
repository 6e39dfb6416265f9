''' <summary>
''' Lets the user edit ten shared parameter texts held in RegModul.Reg.RegParamText. Load copies
''' them into the text boxes; OK copies the boxes back and closes; Save copies them back and then
''' writes the whole configuration to a chosen file. Cancel closes without copying, so any edits are
''' dropped.
''' </summary>
Public Class ParamTexterForm

    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' The texts are stored exactly as typed, with no quotes added back and no check for empty
        ' text.
        RegModul.Reg.RegParamText.Förstärkning = Förstärkning_TextBox.Text
        RegModul.Reg.RegParamText.Itid = I_Tid_TextBox.Text
        RegModul.Reg.RegParamText.Dtid = D_Tid_TextBox.Text
        RegModul.Reg.RegParamText.Bias = Bias_TextBox.Text
        RegModul.Reg.RegParamText.Pband = P_Band_TextBox.Text
        RegModul.Reg.RegParamText.FF = FF_TextBox.Text
        RegModul.Reg.RegParamText.Dir = Dir_TextBox.Text
        RegModul.Reg.RegParamText.Rev = Rev_TextBox.Text
        RegModul.Reg.RegParamText.LogicFalse = FalseTextBox.Text
        RegModul.Reg.RegParamText.LogicTrue = TrueTextBox.Text

        Me.Close()

    End Sub

    Private Sub Param_Texter_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Eight texts are shown with quotes stripped by RemoveQuotes, while the two binary texts
        ' at the end are shown as stored.
        Förstärkning_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.Förstärkning)
        I_Tid_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.Itid)
        D_Tid_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.Dtid)
        Bias_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.Bias)
        P_Band_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.Pband)
        FF_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.FF)
        Dir_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.Dir)
        Rev_TextBox.Text = RegModul.BasicMethod.RemoveQuotes(RegModul.Reg.RegParamText.Rev)
        TrueTextBox.Text = RegModul.Reg.RegParamText.LogicTrue
        FalseTextBox.Text = RegModul.Reg.RegParamText.LogicFalse
    End Sub


    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim textvarden As New SaveFileDialog
        Dim filename As String

        ' The shared texts are updated before the file dialog opens, so they stay changed even if
        ' the user then cancels saving.
        RegModul.Reg.RegParamText.Förstärkning = Förstärkning_TextBox.Text
        RegModul.Reg.RegParamText.Itid = I_Tid_TextBox.Text
        RegModul.Reg.RegParamText.Dtid = D_Tid_TextBox.Text
        RegModul.Reg.RegParamText.Bias = Bias_TextBox.Text
        RegModul.Reg.RegParamText.Pband = P_Band_TextBox.Text
        RegModul.Reg.RegParamText.FF = FF_TextBox.Text
        RegModul.Reg.RegParamText.Dir = Dir_TextBox.Text
        RegModul.Reg.RegParamText.Rev = Rev_TextBox.Text
        RegModul.Reg.RegParamText.LogicFalse = FalseTextBox.Text
        RegModul.Reg.RegParamText.LogicTrue = TrueTextBox.Text

        textvarden.Filter = "Konfigureringsfiler (*.KFG)|*.KFG"
        textvarden.FilterIndex = 2
        textvarden.RestoreDirectory = True
        ' The dialog starts in the program data folder, and RestoreDirectory puts the process's
        ' current directory back afterwards.
        textvarden.InitialDirectory = RegModul.BasicInfo.ProgramDatafolder

        ' On OK the chosen path becomes ConfigFilenameAndPath before SaveConfigFile writes to it.
        ' On cancel nothing is written, and in either case the form stays open.
        If textvarden.ShowDialog() = Windows.Forms.DialogResult.OK Then
            filename = textvarden.FileName
            RegModul.KonfigFileMethods.ConfigFilenameAndPath = filename
            RegModul.KonfigFileMethods.SaveConfigFile(filename)

        End If

    End Sub
End Class
