Partial Public Class PIDTestFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label does not follow the regulator by itself; its text changes only when this method
    ''' runs.
    ''' </summary>
    Sub Populate_Label_aktiva_paramvärden_values()
        ' Str always uses a period as decimal mark and puts a leading space before non-negative
        ' numbers, so a gain of 2.34567 shows as "P= 2.346"; Math.Round here rounds exact
        ' midpoints to even.
        Label_aktiva_paramvärden_values.Text = "P=" & Str(Math.Round(CDbl(TempRegulator.Gain), 3)) & "   I=" & Str(Math.Round(CDbl(TempRegulator.Itid), 3)) & "   D=" & Str(Math.Round(CDbl(TempRegulator.Dtid), 3))
    End Sub

    Private Sub RegInfoPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles RegInfoPanel.Paint

    End Sub

    Private Sub PidUserChartControl11_Load(sender As System.Object, e As System.EventArgs) Handles PidUserChartControl11.Load

    End Sub

    Private Sub DInfoPanel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles DInfoPanel.Paint

    End Sub
End Class
