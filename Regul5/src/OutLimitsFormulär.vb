Public Class OutLimitsFormulär
    ''' <summary>
    ''' Limits read from the regulator when the form loads; only the Temp fields below are validated
    ''' and stored.
    ''' </summary>
    Dim CurrentUtMax As Single
    Dim CurrentUtMin As Single
    ''' <summary>
    ''' Last numeric values parsed from the text boxes; Load fills them through the TextChanged
    ''' handlers, so they start equal to the stored limits.
    ''' </summary>
    Dim TempUtMax As Single
    Dim TempUtMin As Single
    ''' <summary>
    ''' Index into Reg.Regulator and RegForm, set by the constructor before Load runs.
    ''' </summary>
    Dim RegNr As Integer

    Private Sub OutLimitsFormulär_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' Assigning the text boxes raises their TextChanged handlers, which copy the stored limits
    ''' into TempUtMax and TempUtMin.
    ''' </summary>
    Private Sub OutLimitsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackColor = Reg.RegRutEgenskaper.Bg_farg
        Text = "Utsignalsgränser - " & Reg.Regulator(RegNr).KretsNamn


        CurrentUtMax = Reg.Regulator(RegNr).UtMax
        OutMaxTextBox.Text = CurrentUtMax

        CurrentUtMin = Reg.Regulator(RegNr).UtMin
        OutMinTextBox.Text = CurrentUtMin

        Show()
    End Sub
    ''' <summary>
    ''' Closes without writing anything back to the regulator.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormCancelButton.Click
        Close()
        Dispose()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Validates both limits, stores them if valid, and closes the form either way; a rejected pair
    ''' only beeps. Example: max 80, min 20 passes; max 10, min 20 fails because max is below min.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim TempOk As Boolean = True

        If TempUtMin > 100 Then
            TempOk = False
        End If

        If TempUtMin < 0 Then
            TempOk = False
        End If

        If TempUtMax > 100 Then
            TempOk = False
        End If

        If TempUtMax < 0 Then
            TempOk = False
        End If

        If TempUtMax < TempUtMin Then
            TempOk = False
        End If

        If TempOk = True Then
            Reg.Regulator(RegNr).UtMax = TempUtMax
            Reg.Regulator(RegNr).UtMin = TempUtMin
            Close()
            Dispose()
        Else
            Beep()
            Close()
            Dispose()
        End If
        ' The steps after Dispose still run, because they only use RegNr and shared objects.
        UpdateUtForm()

        If Arduino.ArduinoBGForm IsNot Nothing Then
            ' Sends only when SendPIDToCard is set, as ApplyButton_Click does.
            If Arduino.SendPIDToCard Then Arduino.ArduinoBGForm.SendPIDValues(RegNr, True, False, False)
        End If

        ' The limit label shows only for RegTyp 2 and when the range is narrower than 0–100. Str
        ' puts a leading space before positive numbers, and only the max is trimmed, so min 10 and
        ' max 90 give " 10-90 %".
        If (Reg.Regulator(RegNr).UtMax < 100 Or Reg.Regulator(RegNr).UtMin > 0) And Reg.Regulator(RegNr).RegTyp = 2 Then
            RegForm(RegNr).UT_Limit_Label.Visible = True
            RegForm(RegNr).UT_Limit_Label.Text = Str(Reg.Regulator(RegNr).UtMin) & "-" & Trim(Str(Reg.Regulator(RegNr).UtMax)) & " %"
        Else
            RegForm(RegNr).UT_Limit_Label.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Text that is not numeric leaves TempUtMax at its last valid value, so OK can store an older
    ''' number than the one shown.
    ''' </summary>
    Private Sub OutMaxTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutMaxTextBox.TextChanged
        Dim Temp As String = BasicMethod.ConvertToCorrectDecimalSeparator(OutMaxTextBox.Text)
        If IsNumeric(Temp) Then
            TempUtMax = Temp
        End If
    End Sub

    Private Sub OutMinTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutMinTextBox.TextChanged
        Dim Temp As String = BasicMethod.ConvertToCorrectDecimalSeparator(OutMinTextBox.Text)
        If IsNumeric(Temp) Then
            TempUtMin = Temp
        End If
    End Sub
    ''' <summary>
    ''' Same checks as OKButton_Click, but the form stays open and the board is updated only when
    ''' SendPIDToCard is set.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        Dim TempOk As Boolean = True

        If TempUtMin > 100 Then
            TempOk = False
        End If

        If TempUtMin < 0 Then
            TempOk = False
        End If

        If TempUtMax > 100 Then
            TempOk = False
        End If

        If TempUtMax < 0 Then
            TempOk = False
        End If

        If TempUtMax < TempUtMin Then
            TempOk = False
        End If

        If TempOk = True Then
            Reg.Regulator(RegNr).UtMax = TempUtMax
            Reg.Regulator(RegNr).UtMin = TempUtMin
        Else
            Beep()
        End If
        UpdateUtForm()

        If Arduino.ArduinoBGForm IsNot Nothing Then
            If Arduino.SendPIDToCard Then Arduino.ArduinoBGForm.SendPIDValues(RegNr, True, False, False)
        End If
        If (Reg.Regulator(RegNr).UtMax < 100 Or Reg.Regulator(RegNr).UtMin > 0) And Reg.Regulator(RegNr).RegTyp = 2 Then
            RegForm(RegNr).UT_Limit_Label.Visible = True
            RegForm(RegNr).UT_Limit_Label.Text = Str(Reg.Regulator(RegNr).UtMin) & "-" & Trim(Str(Reg.Regulator(RegNr).UtMax)) & " %"
        Else
            RegForm(RegNr).UT_Limit_Label.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Finds the first open form whose type name matches UtFormulär and asks it to reload through a
    ''' late-bound PopulateForm call; nothing happens if no such form is open.
    ''' </summary>
    Sub UpdateUtForm()
        Dim MyFormName As String
        Dim UtFormulär As Object

        MyFormName = GetType(UtFormulär).Name

        UtFormulär = (From w In System.Windows.Forms.Application.OpenForms.Cast(Of Object)
                      Where w.GetType().Name = MyFormName
                      Select w).FirstOrDefault

        If Not UtFormulär Is Nothing Then UtFormulär.PopulateForm()
    End Sub
    ''' <summary>
    ''' MyRegNr selects which regulator the dialog edits.
    ''' </summary>
    Public Sub New(ByVal MyRegNr As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RegNr = MyRegNr
        
    End Sub
End Class
