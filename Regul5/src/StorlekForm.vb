Imports System.Windows.Forms
''' <summary>
''' Dialog for the default panel sizes. It edits a private working copy of the global Storlekar, and
''' only StoreWindowSizes writes that copy back, so Avbryt discards all edits while OK and Spara
''' keep them.
''' </summary>
Public Class StorlekForm

    ''' <summary>
    ''' Closes without calling StoreWindowSizes, so changes made in TempStorlekar never reach
    ''' Storlekar.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' StoreWindowSizes must run before Close, because the working copy is a field of this form and
    ''' goes away with it.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        StoreWindowSizes()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Working copy that every handler writes to. The instance created here is replaced in Load, so
    ''' only changes made after Load are carried back to Storlekar.
    ''' </summary>
    Private TempStorlekar As New ClassStorlek

    ''' <summary>
    ''' Load first clones Storlekar into TempStorlekar, then fills the controls. Setting Text and
    ''' Checked here raises the TextChanged and CheckedChanged handlers below, which write the same
    ''' values back into TempStorlekar, so the copy must exist before any control is set.
    ''' </summary>
    Private Sub StorlekForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Kopierar Storlekarna till temp-variabel
        TempStorlekar = BasicMethod.CloneViaSerialization(Storlekar)

        'Storlekar som skall visas på formen
        Ruta_Bredd_TextBox.Text = Str(TempStorlekar.Ruta_StBreddProc)
        ' Str puts a leading space before non-negative numbers (for example 50 becomes " 50").
        ' IsNumeric still accepts that text when the TextChanged handler reads it back.
        Ruta_Höjd_TextBox.Text = Str(TempStorlekar.Ruta_StHöjdProc)

        Bor_Ruta_Bredd_TextBox.Text = Str(TempStorlekar.BorStdBredd)
        Bor_Ruta_Höjd_TextBox.Text = Str(TempStorlekar.BorStdHöjd)

        Ut_Ruta_Bredd_TextBox.Text = Str(TempStorlekar.UtStdBredd)
        Ut_Ruta_Höjd_TextBox.Text = Str(TempStorlekar.UtStdHöjd)

        Larmins_Ruta_Bredd_TextBox.Text = Str(TempStorlekar.LarmInsStdBredd)
        Larmins_Ruta_höjd_TextBox.Text = Str(TempStorlekar.LarmInsStdHöjd)

        PID_Ruta_Bredd_TextBox.Text = Str(TempStorlekar.PIDStdBredd)
        PID_Ruta_höjd_TextBox.Text = Str(TempStorlekar.PIDStdHöjd)

        'Check-boxarna på formen sätts
        Ruta_ställbar_Checkbox.Checked = TempStorlekar.RutaStällbar
        ' Each box shows its setting, also when the dialog opens again after Avbryt. Each change
        ' raises the matching CheckedChanged handler.
        Bor_Ruta_Ställbar_check.Checked = TempStorlekar.BorRutaStällbar
        Ut_Ruta_Ställbar_check.Checked = TempStorlekar.UtRutaStällbar
        Larmins_Ruta_Ställbar_check.Checked = TempStorlekar.LarminsRutaStällbar
        PID_Ruta_Ställbar_check.Checked = TempStorlekar.PIDRutaStällbar

        'Ruta-textboxarna Disablas om de är ställbara
        If TempStorlekar.RutaStällbar = True Then
            ' A resizable panel has no fixed default size, so its percentage boxes are locked. The
            ' same rule is repeated in each CheckedChanged handler.
            Ruta_Bredd_TextBox.Enabled = False
            Ruta_Höjd_TextBox.Enabled = False
        Else
            Ruta_Bredd_TextBox.Enabled = True
            Ruta_Höjd_TextBox.Enabled = True
        End If
        If TempStorlekar.BorRutaStällbar = True Then
            Bor_Ruta_Bredd_TextBox.Enabled = False
            Bor_Ruta_Höjd_TextBox.Enabled = False
        Else
            Bor_Ruta_Bredd_TextBox.Enabled = True
            Bor_Ruta_Höjd_TextBox.Enabled = True
        End If
        If TempStorlekar.UtRutaStällbar = True Then
            Ut_Ruta_Bredd_TextBox.Enabled = False
            Ut_Ruta_Höjd_TextBox.Enabled = False
        Else
            Ut_Ruta_Bredd_TextBox.Enabled = True
            Ut_Ruta_Höjd_TextBox.Enabled = True
        End If
        If TempStorlekar.LarminsRutaStällbar = True Then
            Larmins_Ruta_Bredd_TextBox.Enabled = False
            Larmins_Ruta_höjd_TextBox.Enabled = False
        Else
            Larmins_Ruta_Bredd_TextBox.Enabled = True
            Larmins_Ruta_höjd_TextBox.Enabled = True
        End If
        If TempStorlekar.PIDRutaStällbar = True Then
            PID_Ruta_Bredd_TextBox.Enabled = False
            PID_Ruta_höjd_TextBox.Enabled = False
        Else
            PID_Ruta_Bredd_TextBox.Enabled = True
            PID_Ruta_höjd_TextBox.Enabled = True
        End If

        'Checkarna på bilder-sidan sätts
        Bild1_standard_checkbox.Checked = Storlekar.Bild1_standard_storlek

        ' vbCrLf splits the caption over two lines inside the 41-pixel-high button, replacing the
        ' placeholder text from the designer.
        FactoryButton.Text = "Grund-" & vbCrLf & "Inställningar"

        ' Tooltips are attached only after the controls are filled, and only the factory button
        ' gets one.
        SetTooltips()

    End Sub
    ''' <summary>
    ''' The ToolTip1 component belongs to the form's components container, so it is disposed
    ''' together with the form.
    ''' </summary>
    Private Sub SetTooltips()
        ToolTip1.SetToolTip(FactoryButton, "Öppnar fönster med möjlighet att återställa storlekar och positioner till grundinställning.")
    End Sub

    ''' <summary>
    ''' Only writes the flag into the working copy. Nothing on the form is enabled or disabled by
    ''' it.
    ''' </summary>
    Private Sub Bild1_standard_checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bild1_standard_checkbox.CheckedChanged
        If Bild1_standard_checkbox.Checked = True Then
            TempStorlekar.Bild1_standard_storlek = True
        Else
            TempStorlekar.Bild1_standard_storlek = False
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the checkbox into TempStorlekar, then applies the locking rule used in Load, so the
    ''' text boxes always match the flag whether they are set from Load or by the user.
    ''' </summary>
    Private Sub Bor_Ruta_Ställbar_check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bor_Ruta_Ställbar_check.CheckedChanged
        If Bor_Ruta_Ställbar_check.Checked = True Then
            TempStorlekar.BorRutaStällbar = True
        Else
            TempStorlekar.BorRutaStällbar = False
        End If
        'Textboxarna Disablas om rutan är ställbar
        If TempStorlekar.BorRutaStällbar = True Then
            Bor_Ruta_Bredd_TextBox.Enabled = False
            Bor_Ruta_Höjd_TextBox.Enabled = False
        Else
            Bor_Ruta_Bredd_TextBox.Enabled = True
            Bor_Ruta_Höjd_TextBox.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the Bor handler, applied to the Ut panel flag and its two text boxes.
    ''' </summary>
    Private Sub Ut_Ruta_Ställbar_check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ut_Ruta_Ställbar_check.CheckedChanged
        If Ut_Ruta_Ställbar_check.Checked = True Then
            TempStorlekar.UtRutaStällbar = True
        Else
            TempStorlekar.UtRutaStällbar = False
        End If
        'Textboxarna Disablas om rutan är ställbar
        If TempStorlekar.UtRutaStällbar = True Then
            Ut_Ruta_Bredd_TextBox.Enabled = False
            Ut_Ruta_Höjd_TextBox.Enabled = False
        Else
            Ut_Ruta_Bredd_TextBox.Enabled = True
            Ut_Ruta_Höjd_TextBox.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, applied to the Larmins panel flag and its two text boxes.
    ''' </summary>
    Private Sub Larmins_Ruta_Ställbar_check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Larmins_Ruta_Ställbar_check.CheckedChanged
        If Larmins_Ruta_Ställbar_check.Checked = True Then
            TempStorlekar.LarminsRutaStällbar = True
        Else
            TempStorlekar.LarminsRutaStällbar = False
        End If
        'Textboxarna Disablas om rutan är ställbar
        If TempStorlekar.LarminsRutaStällbar = True Then
            Larmins_Ruta_Bredd_TextBox.Enabled = False
            Larmins_Ruta_höjd_TextBox.Enabled = False
        Else
            Larmins_Ruta_Bredd_TextBox.Enabled = True
            Larmins_Ruta_höjd_TextBox.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, applied to the PID panel flag and its two text boxes.
    ''' </summary>
    Private Sub PID_Ruta_Ställbar_check_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PID_Ruta_Ställbar_check.CheckedChanged
        If PID_Ruta_Ställbar_check.Checked = True Then
            TempStorlekar.PIDRutaStällbar = True
        Else
            TempStorlekar.PIDRutaStällbar = False
        End If
        'Textboxarna Disablas om rutan är ställbar
        If TempStorlekar.PIDRutaStällbar = True Then
            PID_Ruta_Bredd_TextBox.Enabled = False
            PID_Ruta_höjd_TextBox.Enabled = False
        Else
            PID_Ruta_Bredd_TextBox.Enabled = True
            PID_Ruta_höjd_TextBox.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern, applied to the general Ruta flag and its two text boxes.
    ''' </summary>
    Private Sub Ruta_ställbar_Checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ruta_ställbar_Checkbox.CheckedChanged
        If Ruta_ställbar_Checkbox.Checked = True Then
            TempStorlekar.RutaStällbar = True
        Else
            TempStorlekar.RutaStällbar = False
        End If
        'Textboxarna Disablas om rutan är ställbar
        If TempStorlekar.RutaStällbar = True Then
            Ruta_Bredd_TextBox.Enabled = False
            Ruta_Höjd_TextBox.Enabled = False
        Else
            Ruta_Bredd_TextBox.Enabled = True
            Ruta_Höjd_TextBox.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the current settings to a file the user picks. The in-memory settings are updated
    ''' before the dialog opens, so they stay changed even if the user cancels the file dialog.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim mySaveFileDialog As New SaveFileDialog()
        Dim FilNamn As String

        ' Runs first so that Storlekar already holds this form's edits when SaveConfigFile runs.
        StoreWindowSizes()

        ' The dialog opens in the program data folder. RestoreDirectory puts the process working
        ' directory back after the dialog closes.
        mySaveFileDialog.InitialDirectory = BasicInfo.ProgramDatafolder
        mySaveFileDialog.Filter = "Konfigureringsfiler (*.KFG)|*.KFG"
        mySaveFileDialog.FilterIndex = 2
        mySaveFileDialog.RestoreDirectory = True

        ' SaveConfigFile is called only when the user confirms, and it gets the full path that was
        ' chosen.
        If mySaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FilNamn = mySaveFileDialog.FileName
            KonfigFileMethods.SaveConfigFile(FilNamn)
        End If
        mySaveFileDialog.Dispose()

    End Sub
    ''' <summary>
    ''' Public, so code outside the form can also commit the pending edits. Storlekar is given a
    ''' clone rather than TempStorlekar itself, so later edits on this form do not reach it until
    ''' this is called again.
    ''' </summary>
    Public Sub StoreWindowSizes()
        'Kopierar tillbaka storlekarna från Temp-variabler
        Storlekar = BasicMethod.CloneViaSerialization(TempStorlekar)
    End Sub

    ''' <summary>
    ''' Runs on every keystroke and on the Text assignment in Load. Text that does not parse,
    ''' including the designer's placeholder name, is ignored, and the last accepted value stays in
    ''' TempStorlekar.
    ''' </summary>
    Private Sub Ruta_Bredd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ruta_Bredd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Ruta_Bredd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            ' Accepts only values strictly between 5 and 100. Typing 150 stores 15 after the
            ' second keystroke, then rejects 150, so 15 is kept. Typing 50 rejects the first 5 and
            ' then accepts 50.
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.Ruta_StBreddProc = mySingle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parse and range rule as the width handler, stored as the general panel's height
    ''' percentage.
    ''' </summary>
    Private Sub Ruta_Höjd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ruta_Höjd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Ruta_Höjd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.Ruta_StHöjdProc = mySingle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parse and range rule, stored as the Bor panel's height.
    ''' </summary>
    Private Sub Bor_Ruta_Höjd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bor_Ruta_Höjd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Bor_Ruta_Höjd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.BorStdHöjd = mySingle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parse and range rule, stored as the Ut panel's height.
    ''' </summary>
    Private Sub Ut_Ruta_Höjd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ut_Ruta_Höjd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Ut_Ruta_Höjd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.UtStdHöjd = mySingle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parse and range rule, stored as the Larmins panel's height.
    ''' </summary>
    Private Sub Larmins_Ruta_höjd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Larmins_Ruta_höjd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Larmins_Ruta_höjd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.LarmInsStdHöjd = mySingle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parse and range rule, stored as the PID panel's height.
    ''' </summary>
    Private Sub PID_Ruta_höjd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PID_Ruta_höjd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = PID_Ruta_höjd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.PIDStdHöjd = mySingle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parse and range rule, stored as the Bor panel's width.
    ''' </summary>
    Private Sub Bor_Ruta_Bredd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bor_Ruta_Bredd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Bor_Ruta_Bredd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.BorStdBredd = mySingle
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same parse and range rule, stored as the Ut panel's width.
    ''' </summary>
    Private Sub Ut_Ruta_Bredd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ut_Ruta_Bredd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Ut_Ruta_Bredd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.UtStdBredd = mySingle
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same parse and range rule, stored as the Larmins panel's width.
    ''' </summary>
    Private Sub Larmins_Ruta_Bredd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Larmins_Ruta_Bredd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = Larmins_Ruta_Bredd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.LarmInsStdBredd = mySingle
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same parse and range rule, stored as the PID panel's width.
    ''' </summary>
    Private Sub PID_Ruta_Bredd_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PID_Ruta_Bredd_TextBox.TextChanged
        Dim mySingle As Single
        Dim MyTextValue As String
        MyTextValue = PID_Ruta_Bredd_TextBox.Text
        If IsNumeric(MyTextValue) Then
            mySingle = CSng(MyTextValue)
            If mySingle > 5 And MyTextValue < 100 Then
                TempStorlekar.PIDStdBredd = mySingle
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the factory-settings dialog as a modal window on top of this one. The controls and
    ''' TempStorlekar are not reloaded when it closes.
    ''' </summary>
    Private Sub FactoryButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactoryButton.Click
        Dim myFormFactorySettings As New FactorySettingsFormulär()

        ' ShowDialog blocks until the factory form closes; its result is not checked.
        myFormFactorySettings.ShowDialog()
        myFormFactorySettings.Dispose()

    End Sub
End Class
