<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class K8061statusFormulär
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TimingGroupBox = New System.Windows.Forms.GroupBox()
        Me.ADGroupBox = New System.Windows.Forms.GroupBox()
        Me.DigitalGroupBox = New System.Windows.Forms.GroupBox()
        Me.DAGroupBox = New System.Windows.Forms.GroupBox()
        Me.SuspendLayout()
        '
        'TimingGroupBox
        '
        Me.TimingGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.TimingGroupBox.Name = "TimingGroupBox"
        Me.TimingGroupBox.Size = New System.Drawing.Size(200, 200)
        Me.TimingGroupBox.TabStop = False
        Me.TimingGroupBox.Text = "A/D-sampling"
        '
        'ADGroupBox
        '
        Me.ADGroupBox.Location = New System.Drawing.Point(212, 6)
        Me.ADGroupBox.Name = "ADGroupBox"
        Me.ADGroupBox.Size = New System.Drawing.Size(130, 225)
        Me.ADGroupBox.TabStop = False
        Me.ADGroupBox.Text = "A/D-kanaler"
        '
        'DigitalGroupBox
        '
        Me.DigitalGroupBox.Location = New System.Drawing.Point(6, 212)
        Me.DigitalGroupBox.Name = "DigitalGroupBox"
        Me.DigitalGroupBox.Size = New System.Drawing.Size(200, 75)
        Me.DigitalGroupBox.TabStop = False
        Me.DigitalGroupBox.Text = "Digitala in- och utgångar"
        '
        'DAGroupBox
        '
        Me.DAGroupBox.Location = New System.Drawing.Point(348, 6)
        Me.DAGroupBox.Name = "DAGroupBox"
        Me.DAGroupBox.Size = New System.Drawing.Size(130, 125)
        Me.DAGroupBox.TabStop = False
        Me.DAGroupBox.Text = "D/A-kanaler"
        '
        'K8061statusFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 293)
        Me.ControlBox = False
        Me.Controls.Add(Me.TimingGroupBox)
        Me.Controls.Add(Me.ADGroupBox)
        Me.Controls.Add(Me.DigitalGroupBox)
        Me.Controls.Add(Me.DAGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "K8061statusFormulär"
        Me.Text = "I/O-kort K8061"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ADGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DigitalGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DAGroupBox As System.Windows.Forms.GroupBox
End Class
