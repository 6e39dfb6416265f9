<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIDSetFormulär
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
        Me.components = New System.ComponentModel.Container
        Me.OKKnapp = New System.Windows.Forms.Button
        Me.CloseKnapp = New System.Windows.Forms.Button
        Me.VerkställKnapp = New System.Windows.Forms.Button
        Me.P_Label = New System.Windows.Forms.Label
        Me.I_Label = New System.Windows.Forms.Label
        Me.D_Label = New System.Windows.Forms.Label
        Me.P_Text = New System.Windows.Forms.TextBox
        Me.I_Text = New System.Windows.Forms.TextBox
        Me.D_Text = New System.Windows.Forms.TextBox
        Me.FF_Button = New System.Windows.Forms.Button
        Me.FF_Text = New System.Windows.Forms.TextBox
        Me.DirButton = New System.Windows.Forms.Button
        Me.FF_Label = New System.Windows.Forms.Label
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.MoreButton = New System.Windows.Forms.Button
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKKnapp
        '
        Me.OKKnapp.AutoSize = True
        Me.OKKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKKnapp.Location = New System.Drawing.Point(355, 143)
        Me.OKKnapp.Name = "OKKnapp"
        Me.OKKnapp.Size = New System.Drawing.Size(80, 30)
        Me.OKKnapp.TabIndex = 5
        Me.OKKnapp.Text = "OK"
        Me.OKKnapp.UseVisualStyleBackColor = True
        '
        'CloseKnapp
        '
        Me.CloseKnapp.AutoSize = True
        Me.CloseKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseKnapp.Location = New System.Drawing.Point(355, 95)
        Me.CloseKnapp.Name = "CloseKnapp"
        Me.CloseKnapp.Size = New System.Drawing.Size(80, 30)
        Me.CloseKnapp.TabIndex = 4
        Me.CloseKnapp.Text = "Avbryt"
        Me.CloseKnapp.UseVisualStyleBackColor = True
        '
        'VerkställKnapp
        '
        Me.VerkställKnapp.AutoSize = True
        Me.VerkställKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerkställKnapp.Location = New System.Drawing.Point(355, 43)
        Me.VerkställKnapp.Name = "VerkställKnapp"
        Me.VerkställKnapp.Size = New System.Drawing.Size(80, 33)
        Me.VerkställKnapp.TabIndex = 3
        Me.VerkställKnapp.Text = "Verkställ"
        Me.VerkställKnapp.UseVisualStyleBackColor = True
        '
        'P_Label
        '
        Me.P_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_Label.Location = New System.Drawing.Point(13, 36)
        Me.P_Label.Name = "P_Label"
        Me.P_Label.Size = New System.Drawing.Size(97, 30)
        Me.P_Label.TabIndex = 6
        Me.P_Label.Text = "P"
        Me.P_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'I_Label
        '
        Me.I_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.I_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I_Label.Location = New System.Drawing.Point(116, 38)
        Me.I_Label.Name = "I_Label"
        Me.I_Label.Size = New System.Drawing.Size(97, 26)
        Me.I_Label.TabIndex = 7
        Me.I_Label.Text = "I"
        Me.I_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'D_Label
        '
        Me.D_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_Label.Location = New System.Drawing.Point(237, 39)
        Me.D_Label.Name = "D_Label"
        Me.D_Label.Size = New System.Drawing.Size(97, 24)
        Me.D_Label.TabIndex = 8
        Me.D_Label.Text = "D"
        Me.D_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_Text
        '
        Me.P_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_Text.Location = New System.Drawing.Point(29, 82)
        Me.P_Text.Name = "P_Text"
        Me.P_Text.Size = New System.Drawing.Size(70, 22)
        Me.P_Text.TabIndex = 9
        Me.P_Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'I_Text
        '
        Me.I_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I_Text.Location = New System.Drawing.Point(129, 82)
        Me.I_Text.Name = "I_Text"
        Me.I_Text.Size = New System.Drawing.Size(73, 22)
        Me.I_Text.TabIndex = 10
        Me.I_Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'D_Text
        '
        Me.D_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_Text.Location = New System.Drawing.Point(251, 82)
        Me.D_Text.Name = "D_Text"
        Me.D_Text.Size = New System.Drawing.Size(71, 22)
        Me.D_Text.TabIndex = 11
        Me.D_Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FF_Button
        '
        Me.FF_Button.AutoSize = True
        Me.FF_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FF_Button.Location = New System.Drawing.Point(19, 149)
        Me.FF_Button.Name = "FF_Button"
        Me.FF_Button.Size = New System.Drawing.Size(80, 33)
        Me.FF_Button.TabIndex = 12
        Me.FF_Button.Text = "FF"
        Me.FF_Button.UseVisualStyleBackColor = True
        '
        'FF_Text
        '
        Me.FF_Text.Location = New System.Drawing.Point(125, 162)
        Me.FF_Text.Name = "FF_Text"
        Me.FF_Text.Size = New System.Drawing.Size(97, 20)
        Me.FF_Text.TabIndex = 13
        Me.FF_Text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DirButton
        '
        Me.DirButton.AutoSize = True
        Me.DirButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirButton.Location = New System.Drawing.Point(251, 149)
        Me.DirButton.Name = "DirButton"
        Me.DirButton.Size = New System.Drawing.Size(80, 33)
        Me.DirButton.TabIndex = 14
        Me.DirButton.Text = "Dir"
        Me.DirButton.UseVisualStyleBackColor = True
        '
        'FF_Label
        '
        Me.FF_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FF_Label.Location = New System.Drawing.Point(126, 129)
        Me.FF_Label.Name = "FF_Label"
        Me.FF_Label.Size = New System.Drawing.Size(96, 30)
        Me.FF_Label.TabIndex = 15
        Me.FF_Label.Text = "FF gain"
        Me.FF_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'MoreButton
        '
        Me.MoreButton.Location = New System.Drawing.Point(254, 4)
        Me.MoreButton.Name = "MoreButton"
        Me.MoreButton.Size = New System.Drawing.Size(66, 25)
        Me.MoreButton.TabIndex = 16
        Me.MoreButton.Text = "D-Filter"
        Me.MoreButton.UseVisualStyleBackColor = True
        '
        'PIDSetFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 201)
        Me.ControlBox = False
        Me.Controls.Add(Me.MoreButton)
        Me.Controls.Add(Me.FF_Label)
        Me.Controls.Add(Me.DirButton)
        Me.Controls.Add(Me.FF_Text)
        Me.Controls.Add(Me.FF_Button)
        Me.Controls.Add(Me.D_Text)
        Me.Controls.Add(Me.I_Text)
        Me.Controls.Add(Me.P_Text)
        Me.Controls.Add(Me.D_Label)
        Me.Controls.Add(Me.I_Label)
        Me.Controls.Add(Me.P_Label)
        Me.Controls.Add(Me.OKKnapp)
        Me.Controls.Add(Me.CloseKnapp)
        Me.Controls.Add(Me.VerkställKnapp)
        Me.Name = "PIDSetFormulär"
        Me.Text = "PIDSetForm"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKKnapp As System.Windows.Forms.Button
    Friend WithEvents CloseKnapp As System.Windows.Forms.Button
    Friend WithEvents VerkställKnapp As System.Windows.Forms.Button
    Friend WithEvents P_Label As System.Windows.Forms.Label
    Friend WithEvents I_Label As System.Windows.Forms.Label
    Friend WithEvents D_Label As System.Windows.Forms.Label
    Friend WithEvents P_Text As System.Windows.Forms.TextBox
    Friend WithEvents I_Text As System.Windows.Forms.TextBox
    Friend WithEvents D_Text As System.Windows.Forms.TextBox
    Friend WithEvents FF_Button As System.Windows.Forms.Button
    Friend WithEvents FF_Text As System.Windows.Forms.TextBox
    Friend WithEvents DirButton As System.Windows.Forms.Button
    Friend WithEvents FF_Label As System.Windows.Forms.Label
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents MoreButton As System.Windows.Forms.Button
End Class
