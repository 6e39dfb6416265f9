Option Explicit On

''' <summary>
''' Each handler writes its control's value straight into shared state (BasicInfo,
''' KonfigFileMethods, BlockLista) as soon as it changes, so there is no apply step and closing the
''' window keeps every edit.
''' </summary>
Public Class InställningarFormulär
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
    Private Sub Inställningar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The controls are filled before the I/O button and tooltips are set.
        PopulateForm()
        If BasicInfo.JALVELIN_PC Then
            IO_Button.Enabled = True
        Else
            IO_Button.Enabled = False
        End If
        SetToolTips()
    End Sub
    ''' <summary>
    ''' Setting Checked, Text and SelectedIndex here raises the change handlers below, which write
    ''' the same values back into shared state. ShowKonfigInfoCheckBox_checkedChanged calls this
    ''' method again, so it must stay safe to re-run.
    ''' </summary>
    Private Sub PopulateForm()
        Konfig_CheckBox.Checked = BasicInfo.Konfig_Enabled
        ' This keeps the main menu buttons in step with Konfig_Enabled. The checkbox handler only
        ' calls it when the value actually changes.
        HMeny.SetHMenyButtons()
        BU_Label.Text = ScreenResolution()
        ShowKonfigInfoCheckBox.Checked = KonfigFileMethods.ShowLoadSaveInfo
        If KonfigFileMethods.ShowLoadSaveInfo Then
            ' CStr uses the current culture's decimal separator, the same one CSng reads back in
            ' InfoTimeTextBox_TextChanged.
            InfoTimeTextBox.Text = CStr(KonfigFileMethods.InfoTime)
            InfoTimeTextBox.Enabled = True
            Label3.Enabled = True
        Else
            InfoTimeTextBox.Enabled = False
            ' "--" is not numeric, but InfoTimeTextBox_TextChanged returns before parsing it
            ' because ShowLoadSaveInfo is False here.
            InfoTimeTextBox.Text = "--"
            Label3.Enabled = False
        End If
        AskBeforeSaveCheckBox.Checked = KonfigFileMethods.AskBeforeSave

        If BasicInfo.JALVELIN_PC Then
            IO_Button.Enabled = True
        Else
            IO_Button.Enabled = False
        End If
        ABOffCheckBox.Checked = BasicInfo.ABOff
        LinTableResolutionTextBox.Text = Str(BlockLista.LinTableResolution)
        StartPageComboBox.Items.Clear()
        ' Entry N is page N with its heading, so a combo index is always the page number minus
        ' one.
        For I1 As Integer = 1 To ClassBasicInfo.AntalBilder
            StartPageComboBox.Items.Add(Str(I1) & " " & BildEgenskaper(I1).ÖverskriftText)
        Next
        ' A stored 0 is turned into page 1 in BasicInfo itself, so SelectedIndex becomes 0 rather
        ' than -1. The selection change then also sets VBild.
        If BasicInfo.UppStartsBild = 0 Then BasicInfo.UppStartsBild = 1
        StartPageComboBox.SelectedIndex = BasicInfo.UppStartsBild - 1
    End Sub
    Private Sub Konfig_CheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Konfig_CheckBox.CheckedChanged
        If Konfig_CheckBox.Checked Then
            BasicInfo.Konfig_Enabled = True
        Else
            BasicInfo.Konfig_Enabled = False
        End If
        HMeny.SetHMenyButtons()
    End Sub
    ''' <summary>
    ''' This reads the primary screen's full bounds, not the working area, and gives text such as
    ''' "1920 X 1080".
    ''' </summary>
    Public Function ScreenResolution() As String
        Dim Bredd As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim Höjd As Integer = Screen.PrimaryScreen.Bounds.Height
        Return CStr(Bredd) & " X " & CStr(Höjd)
    End Function
    Private Sub Tid_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tid_Button.Click
        TidForm.ShowDialog()
    End Sub
    Private Sub Texter_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Texter_Button.Click
        ParamTexterForm.ShowDialog()
    End Sub
    Private Sub Storlek_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Storlek_Button.Click
        StorlekForm.ShowDialog()
    End Sub
    Private Sub Ny_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ny_Button.Click
        ' After confirmation, Getkonfig replaces the whole configuration from the file in
        ' WorkingDirectory. The load message is then shown.
        If IO.File.Exists(BasicInfo.WorkingDirectory & "\Ny.KFG") Then
            Dim msgBoxResult As MsgBoxResult = MsgBox("Vill du läsa in filen 'Ny.KFG'. Det innebär att all konfigurering försvinner Blocklista/Grafiklistor/Visning på bilder ?", MsgBoxStyle.YesNo, "Ny konfigurering")
            If msgBoxResult = MsgBoxResult.Yes Then
                KonfigFileMethods.Getkonfig(BasicInfo.WorkingDirectory & "\Ny.KFG", False)
                KonfigFileMethods.ShowKonfigFileLoadedOrSaved(True)
            End If
        Else
            MessageBox.Show("Hittar inte konfigureringsfilen 'Ny.KFG'" & vbCrLf & "Sökväg " & BasicInfo.WorkingDirectory & "\", "Ny konfigurering", MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' This works like Ny_Button_Click with the default file. When the file is absent, nothing is
    ''' shown.
    ''' </summary>
    Private Sub Default_återställ_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Default_återställ_Button.Click
        If IO.File.Exists(BasicInfo.WorkingDirectory & "\Default_Original.kfg") Then
            Dim msgBoxResult As MsgBoxResult = MsgBox("Vill du läsa in filen 'Default_Original.kfg'. Det innebär att konfigureringen återställs till 'Grundinställningen' ?", MsgBoxStyle.YesNo, "Återställ konfigurering")
            If msgBoxResult = MsgBoxResult.Yes Then
                KonfigFileMethods.Getkonfig(BasicInfo.WorkingDirectory & "\Default_Original.kfg", False)
                KonfigFileMethods.ShowKonfigFileLoadedOrSaved(True)
            End If
        End If
    End Sub
    Private Sub IO_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IO_Button.Click
        IO_Form.ShowDialog()
    End Sub
    ''' <summary>
    ''' PopulateForm enables or disables the time box and its label. On that second pass Checked
    ''' already matches, so no further event fires and the recursion ends.
    ''' </summary>
    Private Sub ShowKonfigInfoCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowKonfigInfoCheckBox.CheckedChanged
        KonfigFileMethods.ShowLoadSaveInfo = ShowKonfigInfoCheckBox.Checked
        PopulateForm()
    End Sub
    ''' <summary>
    ''' Text that is not numeric leaves newValue at 0, which passes the 0 to 60 check. So "abc" or
    ''' an empty box sets InfoTime to 0, "75" is ignored, and "12" stores 12.
    ''' </summary>
    Private Sub InfoTimeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoTimeTextBox.TextChanged
        If Not KonfigFileMethods.ShowLoadSaveInfo Then Exit Sub ' nollställer ej
        Dim InfoTimeString As String = InfoTimeTextBox.Text
        Dim newValue As Single
        If IsNumeric(InfoTimeString) Then
            newValue = CSng(InfoTimeString)
        End If
        If newValue >= 0 And newValue <= 60 Then
            KonfigFileMethods.InfoTime = newValue
        End If
    End Sub
    Private Sub AskBeforeSaveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AskBeforeSaveCheckBox.CheckedChanged
        KonfigFileMethods.AskBeforeSave = AskBeforeSaveCheckBox.Checked
    End Sub
    Private Sub ABOffCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ABOffCheckBox.CheckedChanged
        BasicInfo.ABOff = ABOffCheckBox.Checked
    End Sub
    Private Sub PID_Test_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PID_Test_Button.Click
    End Sub
    ''' <summary>
    ''' With the same parsing, a failed parse gives 0, which lies outside 100 to 10000, so bad text
    ''' keeps the old resolution. "50" is ignored, "500" is stored, and CInt rounds "250.6" to 251.
    ''' </summary>
    Private Sub LinTableResolutionTextBox_TextChanged(sender As Object, e As EventArgs) Handles LinTableResolutionTextBox.TextChanged
        Dim LinTableResolutionString As String = LinTableResolutionTextBox.Text
        Dim newValue As Integer
        If IsNumeric(LinTableResolutionString) AndAlso Math.Abs(Math.Round(CDbl(LinTableResolutionString))) <= Integer.MaxValue Then
            newValue = CInt(LinTableResolutionString)
        End If
        If newValue >= 100 And newValue <= 10000 Then
            BlockLista.LinTableResolution = newValue
        End If
    End Sub
    ''' <summary>
    ''' The label and the box get the same tooltip, so hovering either one explains the field.
    ''' </summary>
    Private Sub SetToolTips()
        ' Add tool tips
        ToolTip1.SetToolTip(Me.LinTableResolutionTextBox, "Upplösning som används vid beräkning av lineariseringstabeller. Behöver troligen ej ändras")
        ToolTip1.SetToolTip(Me.Label4, "Upplösning som används vid beräkning av lineariseringstabeller. Behöver troligen ej ändras")
    End Sub

    ''' <summary>
    ''' The 0-based index becomes the page number, so index 0 means page 1. VBild is set too, so the
    ''' current page follows the chosen start page, including when PopulateForm sets the index.
    ''' </summary>
    Private Sub StartPageComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StartPageComboBox.SelectedIndexChanged
        BasicInfo.UppStartsBild = StartPageComboBox.SelectedIndex + 1
        BasicInfo.VBild = BasicInfo.UppStartsBild
    End Sub
End Class
