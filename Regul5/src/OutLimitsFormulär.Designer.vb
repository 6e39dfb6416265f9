<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutLimitsFormulär
    Inherits System.Windows.Forms.Form

    'Formen överskuggar dispose-metoden för att rensa komponentlistan.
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

    'Krävs av Windows Form-designern
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Form-designern
    'Den kan ändras med hjälp av Windows Form-designern. 
    'Använd inte kodredigeraren för att ändra den.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OutMaxTextBox = New System.Windows.Forms.TextBox()
        Me.OutMinTextBox = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.FormCancelButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(73, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Gränser för utsignalen "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(49, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(257, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "När regulatorn står i AUTO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 89)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Max"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 133)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Min"
        '
        'OutMaxTextBox
        '
        Me.OutMaxTextBox.Location = New System.Drawing.Point(77, 89)
        Me.OutMaxTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.OutMaxTextBox.Name = "OutMaxTextBox"
        Me.OutMaxTextBox.Size = New System.Drawing.Size(97, 22)
        Me.OutMaxTextBox.TabIndex = 4
        Me.OutMaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OutMinTextBox
        '
        Me.OutMinTextBox.Location = New System.Drawing.Point(77, 131)
        Me.OutMinTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.OutMinTextBox.Name = "OutMinTextBox"
        Me.OutMinTextBox.Size = New System.Drawing.Size(97, 22)
        Me.OutMinTextBox.TabIndex = 5
        Me.OutMinTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(218, 68)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(77, 29)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(218, 103)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(77, 29)
        Me.ApplyButton.TabIndex = 7
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'FormCancelButton
        '
        Me.FormCancelButton.Location = New System.Drawing.Point(218, 138)
        Me.FormCancelButton.Name = "FormCancelButton"
        Me.FormCancelButton.Size = New System.Drawing.Size(77, 29)
        Me.FormCancelButton.TabIndex = 8
        Me.FormCancelButton.Text = "Avbryt"
        Me.FormCancelButton.UseVisualStyleBackColor = True
        '
        'OutLimitsFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 184)
        Me.ControlBox = False
        Me.Controls.Add(Me.FormCancelButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.OutMinTextBox)
        Me.Controls.Add(Me.OutMaxTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OutLimitsForm"
        Me.Text = "OutLimitsForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OutMaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutMinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents FormCancelButton As System.Windows.Forms.Button
End Class
