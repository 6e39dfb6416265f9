<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IOKortInfoFormulär
    Inherits System.Windows.Forms.Form

    'Formuläret överlagrar dispose för att rensa komponentlistan.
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

    'OBS: Följande procedur krävs av Windows Formulärdesigner
    'Det går att ändra med hjälp av Windows Formulärdesigner.  
    'Gör inte ändringar i kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.InitLabel = New System.Windows.Forms.Label()
        Me.InfoLabelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'InitLabel
        '
        Me.InitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InitLabel.Location = New System.Drawing.Point(10, 6)
        Me.InitLabel.Name = "InitLabel"
        Me.InitLabel.Size = New System.Drawing.Size(335, 41)
        Me.InitLabel.TabIndex = 0
        Me.InitLabel.Text = "InitLabel"
        Me.InitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoLabelTimer
        '
        '
        'K8061InfoFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 53)
        Me.ControlBox = False
        Me.Controls.Add(Me.InitLabel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "K8061InfoFormulär"
        Me.Text = "K8061InfoForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InitLabel As System.Windows.Forms.Label
    Friend WithEvents InfoLabelTimer As System.Windows.Forms.Timer
End Class
