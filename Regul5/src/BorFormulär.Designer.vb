<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BorFormulär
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
        Me.VerkställKnapp = New System.Windows.Forms.Button()
        Me.CloseKnapp = New System.Windows.Forms.Button()
        Me.OKKnapp = New System.Windows.Forms.Button()
        Me.BorText = New System.Windows.Forms.TextBox()
        Me.BorScroll = New System.Windows.Forms.VScrollBar()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.ApplyImmediateCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VerkställKnapp
        '
        Me.VerkställKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerkställKnapp.Location = New System.Drawing.Point(116, 59)
        Me.VerkställKnapp.Name = "VerkställKnapp"
        Me.VerkställKnapp.Size = New System.Drawing.Size(97, 45)
        Me.VerkställKnapp.TabIndex = 0
        Me.VerkställKnapp.Text = "Verkställ"
        Me.VerkställKnapp.UseVisualStyleBackColor = True
        '
        'CloseKnapp
        '
        Me.CloseKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseKnapp.Location = New System.Drawing.Point(116, 121)
        Me.CloseKnapp.Name = "CloseKnapp"
        Me.CloseKnapp.Size = New System.Drawing.Size(97, 43)
        Me.CloseKnapp.TabIndex = 1
        Me.CloseKnapp.Text = "Avbryt"
        Me.CloseKnapp.UseVisualStyleBackColor = True
        '
        'OKKnapp
        '
        Me.OKKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKKnapp.Location = New System.Drawing.Point(116, 182)
        Me.OKKnapp.Name = "OKKnapp"
        Me.OKKnapp.Size = New System.Drawing.Size(97, 45)
        Me.OKKnapp.TabIndex = 2
        Me.OKKnapp.Text = "OK"
        Me.OKKnapp.UseVisualStyleBackColor = True
        '
        'BorText
        '
        Me.BorText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BorText.Location = New System.Drawing.Point(116, 272)
        Me.BorText.Name = "BorText"
        Me.BorText.Size = New System.Drawing.Size(97, 22)
        Me.BorText.TabIndex = 3
        Me.BorText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BorScroll
        '
        Me.BorScroll.LargeChange = 1
        Me.BorScroll.Location = New System.Drawing.Point(27, 28)
        Me.BorScroll.Name = "BorScroll"
        Me.BorScroll.Size = New System.Drawing.Size(45, 308)
        Me.BorScroll.TabIndex = 4
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'ApplyImmediateCheckBox
        '
        Me.ApplyImmediateCheckBox.AutoSize = True
        Me.ApplyImmediateCheckBox.Location = New System.Drawing.Point(228, 76)
        Me.ApplyImmediateCheckBox.Name = "ApplyImmediateCheckBox"
        Me.ApplyImmediateCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ApplyImmediateCheckBox.TabIndex = 12
        Me.ApplyImmediateCheckBox.UseVisualStyleBackColor = True
        '
        'BorFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(255, 370)
        Me.ControlBox = False
        Me.Controls.Add(Me.ApplyImmediateCheckBox)
        Me.Controls.Add(Me.BorScroll)
        Me.Controls.Add(Me.BorText)
        Me.Controls.Add(Me.OKKnapp)
        Me.Controls.Add(Me.CloseKnapp)
        Me.Controls.Add(Me.VerkställKnapp)
        Me.Name = "BorFormulär"
        Me.Text = "BorForm"
        Me.TopMost = True
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VerkställKnapp As System.Windows.Forms.Button
    Friend WithEvents CloseKnapp As System.Windows.Forms.Button
    Friend WithEvents OKKnapp As System.Windows.Forms.Button
    Friend WithEvents BorText As System.Windows.Forms.TextBox
    Friend WithEvents BorScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents ApplyImmediateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
