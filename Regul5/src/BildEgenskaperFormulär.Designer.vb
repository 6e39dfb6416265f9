<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BildEgenskaperFormulär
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
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_1 = New System.Windows.Forms.Label()
        Me.Label_2 = New System.Windows.Forms.Label()
        Me.Label_3 = New System.Windows.Forms.Label()
        Me.Label_4 = New System.Windows.Forms.Label()
        Me.Label_5 = New System.Windows.Forms.Label()
        Me.Label_6 = New System.Windows.Forms.Label()
        Me.Label_8 = New System.Windows.Forms.Label()
        Me.Label_7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(180, 404)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(100, 44)
        Me.CloseButton.TabIndex = 9
        Me.CloseButton.Text = "AVBRYT"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.Location = New System.Drawing.Point(45, 404)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(100, 44)
        Me.OKButton.TabIndex = 8
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(306, 377)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Label_1
        '
        Me.Label_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_1.Location = New System.Drawing.Point(45, 20)
        Me.Label_1.Name = "Label_1"
        Me.Label_1.Size = New System.Drawing.Size(48, 28)
        Me.Label_1.TabIndex = 11
        Me.Label_1.Text = "Bild"
        Me.Label_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_2
        '
        Me.Label_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_2.Location = New System.Drawing.Point(99, 20)
        Me.Label_2.Name = "Label_2"
        Me.Label_2.Size = New System.Drawing.Size(85, 28)
        Me.Label_2.TabIndex = 12
        Me.Label_2.Text = "Överskrift"
        Me.Label_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_3
        '
        Me.Label_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_3.Location = New System.Drawing.Point(228, 3)
        Me.Label_3.Name = "Label_3"
        Me.Label_3.Size = New System.Drawing.Size(93, 45)
        Me.Label_3.TabIndex = 13
        Me.Label_3.Text = "Bakgrundsfärg"
        Me.Label_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_4
        '
        Me.Label_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_4.Location = New System.Drawing.Point(341, 20)
        Me.Label_4.Name = "Label_4"
        Me.Label_4.Size = New System.Drawing.Size(172, 28)
        Me.Label_4.TabIndex = 14
        Me.Label_4.Text = "Bakgrundsbild"
        Me.Label_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_5
        '
        Me.Label_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_5.Location = New System.Drawing.Point(523, 3)
        Me.Label_5.Name = "Label_5"
        Me.Label_5.Size = New System.Drawing.Size(81, 45)
        Me.Label_5.TabIndex = 15
        Me.Label_5.Text = "Använd Bild"
        Me.Label_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_6
        '
        Me.Label_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_6.Location = New System.Drawing.Point(610, 3)
        Me.Label_6.Name = "Label_6"
        Me.Label_6.Size = New System.Drawing.Size(83, 45)
        Me.Label_6.TabIndex = 16
        Me.Label_6.Text = "Offset X Pixels"
        Me.Label_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_6.Visible = False
        '
        'Label_8
        '
        Me.Label_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_8.Location = New System.Drawing.Point(610, 3)
        Me.Label_8.Name = "Label_8"
        Me.Label_8.Size = New System.Drawing.Size(108, 45)
        Me.Label_8.TabIndex = 17
        Me.Label_8.Text = "Uppdatering ggr/S"
        Me.Label_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_7
        '
        Me.Label_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_7.Location = New System.Drawing.Point(699, 3)
        Me.Label_7.Name = "Label_7"
        Me.Label_7.Size = New System.Drawing.Size(83, 45)
        Me.Label_7.TabIndex = 18
        Me.Label_7.Text = "Offset Y Pixels"
        Me.Label_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_7.Visible = False
        '
        'BildEgenskaperFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 487)
        Me.Controls.Add(Me.Label_7)
        Me.Controls.Add(Me.Label_8)
        Me.Controls.Add(Me.Label_6)
        Me.Controls.Add(Me.Label_5)
        Me.Controls.Add(Me.Label_4)
        Me.Controls.Add(Me.Label_3)
        Me.Controls.Add(Me.Label_2)
        Me.Controls.Add(Me.Label_1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.OKButton)
        Me.Name = "BildEgenskaperFormulär"
        Me.Text = "Bildegenskaper"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_1 As System.Windows.Forms.Label
    Friend WithEvents Label_2 As System.Windows.Forms.Label
    Friend WithEvents Label_3 As System.Windows.Forms.Label
    Friend WithEvents Label_4 As System.Windows.Forms.Label
    Friend WithEvents Label_5 As System.Windows.Forms.Label
    Friend WithEvents Label_6 As System.Windows.Forms.Label
    Friend WithEvents Label_8 As System.Windows.Forms.Label
    Friend WithEvents Label_7 As System.Windows.Forms.Label
End Class
