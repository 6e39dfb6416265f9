''' <summary>
''' Hjälp → Om: shows the program's name, version, copyright and edition, closed with OK.
''' </summary>
Public Class AboutBox
    Inherits System.Windows.Forms.Form

    Friend OKButton As Button
    Friend LabelProductName As Label
    Friend LabelVersion As Label
    Friend LabelCopyright As Label
    Friend LabelEdition As Label

    ''' <summary>
    ''' Builds every control in code, as a fixed-size dialog centred on the form that opens it.
    ''' </summary>
    Public Sub New()
        Text = "Om " & My.Application.Info.Title
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 190)

        LabelProductName = NewLabel(20, New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold))
        ' Only the product name gets its own bold font; the other three labels share the form's
        ' default Font.
        LabelVersion = NewLabel(60, Font)
        LabelCopyright = NewLabel(85, Font)
        LabelEdition = NewLabel(110, Font)

        ' DialogResult.OK lets a click on this button close the form when it is shown with
        ' ShowDialog.
        OKButton = New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Size = New Size(90, 28), .Location = New Point(270, 148)}
        Controls.Add(OKButton)
        AcceptButton = OKButton
        ' OK is both the accept and the cancel button, so Enter and Escape each close the dialog
        ' with OK.
        CancelButton = OKButton
    End Sub

    ''' <summary>
    ''' Places an auto-sized label at x = 20 and the given Top, and adds it to Controls.
    ''' </summary>
    Private Function NewLabel(ByVal Top As Integer, ByVal LabelFont As Font) As Label
        Dim L As New Label With {.AutoSize = True, .Location = New Point(20, Top), .Font = LabelFont}
        Controls.Add(L)
        Return L
    End Function

    Private Sub AboutBox_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The heading depends on the BasicInfo.JALVELIN_PC flag; all label texts are filled in at
        ' Load.
        If BasicInfo.JALVELIN_PC Then
            LabelProductName.Text = "NIVEMATIK PC"
        Else
            LabelProductName.Text = "PC REGLERSIMULERING"
        End If
        LabelVersion.Text = "Version " & BasicInfo.Program_Version
        LabelCopyright.Text = My.Application.Info.Copyright
        LabelEdition.Text = BasicInfo.Kundstring
    End Sub
End Class
