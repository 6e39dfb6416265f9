''' <summary>
''' Edits working copies of the global PID settings held in the T_ fields, and writes them back to
''' RegModul.Reg only when OK is clicked; AVBRYT closes the form without writing them.
''' </summary>
Public Class PIDGlobaltForm

    Dim T_Pband_used As Boolean
    Dim T_DMax As Single
    Dim T_DBufferSize As Integer

    Public Sub PIDGlobaltForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        T_Pband_used = RegModul.Reg.PBandUsed
        T_DMax = RegModul.Reg.DMax
        T_DBufferSize = RegModul.Reg.DBufferSize
        ' Clamps the stored buffer size into 2..100 and writes the clamped value back at once, so
        ' it stays saved even if the form is cancelled; for example, 150 becomes 100.
        If T_DBufferSize < 2 Then
            T_DBufferSize = 2
            RegModul.Reg.DBufferSize = 2
        End If
        If T_DBufferSize > 100 Then
            T_DBufferSize = 100
            RegModul.Reg.DBufferSize = 100
        End If

        ShowValues()
        CreateToolTips()
        Label4.Text = "Max D-verkan (DFilter) och Bufferstorlek kan även ställas separat för en enskild regulator." & vbCrLf & "Se Egenskaper - rutor."
    End Sub

    Private Sub ShowValues()
        If T_Pband_used Then
            PValLabel.Text = "PBand"
        Else
            PValLabel.Text = "Förstärkning"
        End If
        ' T_DMax is shown with the decimal separator converted, so the user sees it in the form
        ' the program expects.
        DMaxText.Text = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(CStr(T_DMax))
        DBufferTextBox.Text = CStr(T_DBufferSize)
    End Sub

    Private Sub CreateToolTips()
        ToolTip1.SetToolTip(PValLabel, "Klicka för att ändra")
        ToolTip1.SetToolTip(DMaxText, "Skriv in nytt värde")
        ToolTip1.SetToolTip(DBufferTextBox, "Antal punkter i kurvan för mätvärdet som D-funktionen använder för att beräkna lutningen")
        ToolTip1.SetToolTip(Label3, "Antal punkter i kurvan för mätvärdet som D-funktionen använder för att beräkna lutningen")
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        RegModul.Reg.PBandUsed = T_Pband_used
        ' A buffer size outside 2..100 is left unsaved, while the P-band choice above is still
        ' saved.
        If T_DBufferSize > 1 And T_DBufferSize < 101 Then RegModul.Reg.DBufferSize = T_DBufferSize

        ' DMax is saved only if it is positive and its box is not flagged red; otherwise the form
        ' stays open, but the P-band and buffer settings are already written.
        If T_DMax > 0 And DMaxText.BackColor = Color.White Then
            RegModul.Reg.DMax = T_DMax
            Dim i As Integer
            For i = 1 To 8
                If RegModul.Reg.Regulator(i).UseOwnDfilter = True Then
                End If
            Next i

            Me.Dispose()
        Else
            Beep()
            MsgBox("Ogiltigt värde för DMax")
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' On a parse failure the box turns red and T_DMax keeps its previous value.
    ''' </summary>
    Private Sub DMaxText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DMaxText.LostFocus
        Dim T As String = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(DMaxText.Text)
        If IsNumeric(T) Then
            T_DMax = CSng(T)
        Else
            DMaxText.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Any edit clears the red flag until the box loses focus and is checked again.
    ''' </summary>
    Private Sub DMaxText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DMaxText.TextChanged
        DMaxText.BackColor = Color.White
    End Sub

    Private Sub PValLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PValLabel.Click
        ' ShowValues also rewrites both text boxes from the T_ fields, which clears any red flag.
        T_Pband_used = Not (T_Pband_used)
        ShowValues()
    End Sub

    Private Sub DBufferTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBufferTextBox.LostFocus
        Dim T As String = DBufferTextBox.Text
        If IsNumeric(T) Then
            ' An out-of-range number is still stored in T_DBufferSize; only the red colour marks
            ' it, and the range check in OKButton_Click keeps it from being saved.
            T_DBufferSize = CInt(Math.Max(Math.Min(CDbl(DBufferTextBox.Text), 101), 1))
            If T_DBufferSize < 2 Or T_DBufferSize > 100 Then
                DBufferTextBox.BackColor = Color.Red
            End If
        Else
            DBufferTextBox.BackColor = Color.Red
        End If
    End Sub

    Private Sub DBufferTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBufferTextBox.TextChanged
        DBufferTextBox.BackColor = Color.White
    End Sub
End Class
