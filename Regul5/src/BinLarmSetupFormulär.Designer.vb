<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BinLarmSetupFormulär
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AvbrytButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.AddRowButton = New System.Windows.Forms.Button()
        Me.NoAlarmsLabel = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtEdit = New System.Windows.Forms.RichTextBox()
        Me.DeleteLineButton = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(14, 278)
        Me.AvbrytButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(80, 38)
        Me.AvbrytButton.TabIndex = 18
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(14, 324)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(80, 38)
        Me.OKButton.TabIndex = 17
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(14, 90)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(471, 181)
        Me.DataGridView1.TabIndex = 19
        '
        'AddRowButton
        '
        Me.AddRowButton.Location = New System.Drawing.Point(158, 301)
        Me.AddRowButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AddRowButton.Name = "AddRowButton"
        Me.AddRowButton.Size = New System.Drawing.Size(116, 38)
        Me.AddRowButton.TabIndex = 20
        Me.AddRowButton.Text = "Lägg till larm i listan"
        Me.AddRowButton.UseVisualStyleBackColor = True
        '
        'NoAlarmsLabel
        '
        Me.NoAlarmsLabel.AutoSize = True
        Me.NoAlarmsLabel.Location = New System.Drawing.Point(43, 21)
        Me.NoAlarmsLabel.Name = "NoAlarmsLabel"
        Me.NoAlarmsLabel.Size = New System.Drawing.Size(78, 13)
        Me.NoAlarmsLabel.TabIndex = 21
        Me.NoAlarmsLabel.Text = "NoAlarmsLabel"
        '
        'TxtEdit
        '
        Me.TxtEdit.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEdit.Location = New System.Drawing.Point(215, 342)
        Me.TxtEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtEdit.Multiline = False
        Me.TxtEdit.Name = "TxtEdit"
        Me.TxtEdit.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.TxtEdit.Size = New System.Drawing.Size(153, 32)
        Me.TxtEdit.TabIndex = 44
        Me.TxtEdit.Text = ""
        Me.TxtEdit.Visible = False
        '
        'DeleteLineButton
        '
        Me.DeleteLineButton.Enabled = False
        Me.DeleteLineButton.Location = New System.Drawing.Point(306, 301)
        Me.DeleteLineButton.Margin = New System.Windows.Forms.Padding(4)
        Me.DeleteLineButton.Name = "DeleteLineButton"
        Me.DeleteLineButton.Size = New System.Drawing.Size(116, 38)
        Me.DeleteLineButton.TabIndex = 45
        Me.DeleteLineButton.Text = "Ta bort rad"
        Me.DeleteLineButton.UseVisualStyleBackColor = True
        '
        'BinLarmSetupFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 397)
        Me.ControlBox = False
        Me.Controls.Add(Me.DeleteLineButton)
        Me.Controls.Add(Me.TxtEdit)
        Me.Controls.Add(Me.NoAlarmsLabel)
        Me.Controls.Add(Me.AddRowButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BinLarmSetupFormulär"
        Me.Text = "Binära Larm"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents AddRowButton As System.Windows.Forms.Button
    Friend WithEvents NoAlarmsLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TxtEdit As System.Windows.Forms.RichTextBox
    Friend WithEvents DeleteLineButton As System.Windows.Forms.Button
End Class
