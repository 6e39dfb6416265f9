<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LastSetFormulär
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
        Me.OKButton = New System.Windows.Forms.Button()
        Me.AvbrytButton = New System.Windows.Forms.Button()
        Me.MoreButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AutoButton = New System.Windows.Forms.Button()
        Me.AutoCheckBox = New System.Windows.Forms.CheckBox()
        Me.LastTextBox = New System.Windows.Forms.TextBox()
        Me.DecimalsTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.XTextBox = New System.Windows.Forms.TextBox()
        Me.YTextBox = New System.Windows.Forms.TextBox()
        Me.XYLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(10, 150)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(50, 28)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(145, 150)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 1
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'MoreButton
        '
        Me.MoreButton.Location = New System.Drawing.Point(126, 23)
        Me.MoreButton.Name = "MoreButton"
        Me.MoreButton.Size = New System.Drawing.Size(67, 28)
        Me.MoreButton.TabIndex = 2
        Me.MoreButton.Text = "Mer"
        Me.MoreButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Värde"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AutoButton
        '
        Me.AutoButton.Location = New System.Drawing.Point(126, 94)
        Me.AutoButton.Name = "AutoButton"
        Me.AutoButton.Size = New System.Drawing.Size(67, 21)
        Me.AutoButton.TabIndex = 4
        Me.AutoButton.Text = "Auto"
        Me.AutoButton.UseVisualStyleBackColor = True
        '
        'AutoCheckBox
        '
        Me.AutoCheckBox.Location = New System.Drawing.Point(101, 67)
        Me.AutoCheckBox.Name = "AutoCheckBox"
        Me.AutoCheckBox.Size = New System.Drawing.Size(92, 21)
        Me.AutoCheckBox.TabIndex = 5
        Me.AutoCheckBox.Text = "Auto"
        Me.AutoCheckBox.UseVisualStyleBackColor = True
        '
        'LastTextBox
        '
        Me.LastTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LastTextBox.Location = New System.Drawing.Point(30, 67)
        Me.LastTextBox.Name = "LastTextBox"
        Me.LastTextBox.Size = New System.Drawing.Size(56, 22)
        Me.LastTextBox.TabIndex = 6
        Me.LastTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DecimalsTextBox
        '
        Me.DecimalsTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.DecimalsTextBox.Location = New System.Drawing.Point(42, 118)
        Me.DecimalsTextBox.Name = "DecimalsTextBox"
        Me.DecimalsTextBox.Size = New System.Drawing.Size(35, 22)
        Me.DecimalsTextBox.TabIndex = 19
        Me.DecimalsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Antal decimaler"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'XTextBox
        '
        Me.XTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XTextBox.Location = New System.Drawing.Point(15, 23)
        Me.XTextBox.Name = "XTextBox"
        Me.XTextBox.Size = New System.Drawing.Size(35, 22)
        Me.XTextBox.TabIndex = 20
        Me.XTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'YTextBox
        '
        Me.YTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YTextBox.Location = New System.Drawing.Point(70, 23)
        Me.YTextBox.Name = "YTextBox"
        Me.YTextBox.Size = New System.Drawing.Size(35, 22)
        Me.YTextBox.TabIndex = 21
        Me.YTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XYLabel
        '
        Me.XYLabel.Location = New System.Drawing.Point(12, 7)
        Me.XYLabel.Name = "XYLabel"
        Me.XYLabel.Size = New System.Drawing.Size(103, 13)
        Me.XYLabel.TabIndex = 22
        Me.XYLabel.Text = "X                Y"
        Me.XYLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(72, 150)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 23
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'LastSetFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(224, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.XYLabel)
        Me.Controls.Add(Me.YTextBox)
        Me.Controls.Add(Me.XTextBox)
        Me.Controls.Add(Me.DecimalsTextBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LastTextBox)
        Me.Controls.Add(Me.AutoCheckBox)
        Me.Controls.Add(Me.AutoButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MoreButton)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LastSetFormulär"
        Me.Text = "Lastinställning"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents MoreButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AutoButton As System.Windows.Forms.Button
    Friend WithEvents AutoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LastTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DecimalsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents XYLabel As System.Windows.Forms.Label
    Friend WithEvents YTextBox As System.Windows.Forms.TextBox
    Friend WithEvents XTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
End Class
