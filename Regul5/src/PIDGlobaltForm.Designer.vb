<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIDGlobaltForm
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PValLabel = New System.Windows.Forms.Label()
        Me.DMaxText = New System.Windows.Forms.TextBox()
        Me.DBufferTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(157, 153)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(100, 44)
        Me.CloseButton.TabIndex = 9
        Me.CloseButton.Text = "AVBRYT"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.Location = New System.Drawing.Point(41, 153)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(100, 44)
        Me.OKButton.TabIndex = 8
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(41, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Förstärkning/P-Band"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(41, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Max D-Verkan         "
        '
        'PValLabel
        '
        Me.PValLabel.AutoSize = True
        Me.PValLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PValLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PValLabel.Location = New System.Drawing.Point(212, 32)
        Me.PValLabel.Name = "PValLabel"
        Me.PValLabel.Size = New System.Drawing.Size(165, 20)
        Me.PValLabel.TabIndex = 12
        Me.PValLabel.Text = "Förstärkning/P-Band"
        '
        'DMaxText
        '
        Me.DMaxText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DMaxText.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DMaxText.Location = New System.Drawing.Point(242, 61)
        Me.DMaxText.Name = "DMaxText"
        Me.DMaxText.Size = New System.Drawing.Size(50, 24)
        Me.DMaxText.TabIndex = 13
        Me.DMaxText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DBufferTextBox
        '
        Me.DBufferTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DBufferTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBufferTextBox.Location = New System.Drawing.Point(242, 94)
        Me.DBufferTextBox.Name = "DBufferTextBox"
        Me.DBufferTextBox.Size = New System.Drawing.Size(50, 24)
        Me.DBufferTextBox.TabIndex = 15
        Me.DBufferTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(41, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Bufferstorlek D-Funktion"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(288, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 87)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Max D-verkan (DFilter) och Bufferstorlek kan även ställas  separat för en regulat" & _
    "or. Se inställningar - rutor."
        '
        'PIDGlobaltForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 246)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DBufferTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DMaxText)
        Me.Controls.Add(Me.PValLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.OKButton)
        Me.Name = "PIDGlobaltForm"
        Me.Text = "PID egenskaper globalt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PValLabel As System.Windows.Forms.Label
    Friend WithEvents DMaxText As System.Windows.Forms.TextBox
    Friend WithEvents DBufferTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
