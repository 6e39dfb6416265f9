Public Class ValidationFormulär
    Private Sub ValidationMessageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidationMessageTimer.Tick
        ' Disabling the timer before closing keeps it from ticking again while the form shuts
        ' down, so Close runs only once for each time the timer is enabled.
        ValidationMessageTimer.Enabled = False
        Close()
    End Sub

    Private Sub MessageLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageLabel.Click

    End Sub

    Private Sub ValidationFormulär_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
