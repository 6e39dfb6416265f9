<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LinSelectForm
    Inherits System.Windows.Forms.Form

    'Formuläret överskuggar Dispose för att söka efter komponentlistan.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Krävs av Windows Formulärdesigner
    Private components As System.ComponentModel.IContainer

    'Obs: följande procedur krävs av Windows Formulärdesigner
    'Du kan ändra den med Windows Formulärdesigner. 
    'Du kan inte ändra den med kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'LinSelectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(183, 276)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LinSelectForm"
        Me.Text = "Val av lineariseringstabell"
        Me.ResumeLayout(False)

    End Sub

End Class
