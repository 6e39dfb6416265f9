<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegSignalInfoFormulär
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DecTextBox = New System.Windows.Forms.TextBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.MinTextBox = New System.Windows.Forms.TextBox()
        Me.MaxTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StapelMaxLabel = New System.Windows.Forms.Label()
        Me.StapelMinLabel = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.ZeroLineShape = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.ZeroLabel = New System.Windows.Forms.Label()
        Me.UpdTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.RegInfoTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PLabel = New System.Windows.Forms.Label()
        Me.ILabel = New System.Windows.Forms.Label()
        Me.DLabel = New System.Windows.Forms.Label()
        Me.BiasLabel = New System.Windows.Forms.Label()
        Me.FFLabel = New System.Windows.Forms.Label()
        Me.SummaLabel = New System.Windows.Forms.Label()
        Me.Summa_label = New System.Windows.Forms.Label()
        Me.FF_label = New System.Windows.Forms.Label()
        Me.Bias_label = New System.Windows.Forms.Label()
        Me.D_label = New System.Windows.Forms.Label()
        Me.I_label = New System.Windows.Forms.Label()
        Me.P_label = New System.Windows.Forms.Label()
        Me.PStapelLabel = New System.Windows.Forms.Label()
        Me.IStapelLabel = New System.Windows.Forms.Label()
        Me.SummaStapelLabel = New System.Windows.Forms.Label()
        Me.DStapelLabel = New System.Windows.Forms.Label()
        Me.InfoButton = New System.Windows.Forms.Button()
        Me.BiasStapelLabel = New System.Windows.Forms.Label()
        Me.FFStapelLabel = New System.Windows.Forms.Label()
        Me.D_InfoButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 261)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Decimaler"
        '
        'DecTextBox
        '
        Me.DecTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DecTextBox.Location = New System.Drawing.Point(19, 274)
        Me.DecTextBox.Name = "DecTextBox"
        Me.DecTextBox.Size = New System.Drawing.Size(66, 21)
        Me.DecTextBox.TabIndex = 1
        Me.DecTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(523, 275)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(64, 25)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'MinTextBox
        '
        Me.MinTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinTextBox.Location = New System.Drawing.Point(197, 274)
        Me.MinTextBox.Name = "MinTextBox"
        Me.MinTextBox.Size = New System.Drawing.Size(66, 21)
        Me.MinTextBox.TabIndex = 3
        Me.MinTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MaxTextBox
        '
        Me.MaxTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxTextBox.Location = New System.Drawing.Point(300, 274)
        Me.MaxTextBox.Name = "MaxTextBox"
        Me.MaxTextBox.Size = New System.Drawing.Size(60, 21)
        Me.MaxTextBox.TabIndex = 4
        Me.MaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(194, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Staplar Minvärde"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(297, 261)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Staplar Maxvärde"
        '
        'StapelMaxLabel
        '
        Me.StapelMaxLabel.Location = New System.Drawing.Point(3, 9)
        Me.StapelMaxLabel.Name = "StapelMaxLabel"
        Me.StapelMaxLabel.Size = New System.Drawing.Size(43, 13)
        Me.StapelMaxLabel.TabIndex = 7
        Me.StapelMaxLabel.Text = "StapelMaxLabel"
        Me.StapelMaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StapelMinLabel
        '
        Me.StapelMinLabel.Location = New System.Drawing.Point(3, 195)
        Me.StapelMinLabel.Name = "StapelMinLabel"
        Me.StapelMinLabel.Size = New System.Drawing.Size(43, 13)
        Me.StapelMinLabel.TabIndex = 8
        Me.StapelMinLabel.Text = "StapelMinLabel"
        Me.StapelMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.ZeroLineShape})
        Me.ShapeContainer1.Size = New System.Drawing.Size(592, 307)
        Me.ShapeContainer1.TabIndex = 9
        Me.ShapeContainer1.TabStop = False
        '
        'ZeroLineShape
        '
        Me.ZeroLineShape.Name = "ZeroLineShape"
        Me.ZeroLineShape.X1 = 60
        Me.ZeroLineShape.X2 = 586
        Me.ZeroLineShape.Y1 = 115
        Me.ZeroLineShape.Y2 = 114
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'ZeroLabel
        '
        Me.ZeroLabel.Location = New System.Drawing.Point(16, 98)
        Me.ZeroLabel.Name = "ZeroLabel"
        Me.ZeroLabel.Size = New System.Drawing.Size(37, 33)
        Me.ZeroLabel.TabIndex = 10
        Me.ZeroLabel.Text = "0"
        Me.ZeroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UpdTextBox
        '
        Me.UpdTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdTextBox.Location = New System.Drawing.Point(91, 275)
        Me.UpdTextBox.Name = "UpdTextBox"
        Me.UpdTextBox.Size = New System.Drawing.Size(82, 20)
        Me.UpdTextBox.TabIndex = 12
        Me.UpdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(88, 259)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Uppdateringstid [S]"
        '
        'UpdateButton
        '
        Me.UpdateButton.Location = New System.Drawing.Point(398, 277)
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(117, 23)
        Me.UpdateButton.TabIndex = 13
        Me.UpdateButton.Text = "AV/PÅ"
        Me.UpdateButton.UseVisualStyleBackColor = True
        '
        'RegInfoTimer
        '
        '
        'PLabel
        '
        Me.PLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PLabel.Location = New System.Drawing.Point(89, 205)
        Me.PLabel.Name = "PLabel"
        Me.PLabel.Size = New System.Drawing.Size(19, 16)
        Me.PLabel.TabIndex = 14
        Me.PLabel.Text = "P"
        Me.PLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ILabel
        '
        Me.ILabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ILabel.Location = New System.Drawing.Point(158, 205)
        Me.ILabel.Name = "ILabel"
        Me.ILabel.Size = New System.Drawing.Size(19, 16)
        Me.ILabel.TabIndex = 15
        Me.ILabel.Text = "I"
        Me.ILabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DLabel
        '
        Me.DLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLabel.Location = New System.Drawing.Point(226, 205)
        Me.DLabel.Name = "DLabel"
        Me.DLabel.Size = New System.Drawing.Size(19, 16)
        Me.DLabel.TabIndex = 16
        Me.DLabel.Text = "D"
        Me.DLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BiasLabel
        '
        Me.BiasLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BiasLabel.Location = New System.Drawing.Point(286, 205)
        Me.BiasLabel.Name = "BiasLabel"
        Me.BiasLabel.Size = New System.Drawing.Size(37, 16)
        Me.BiasLabel.TabIndex = 17
        Me.BiasLabel.Text = "Bias"
        Me.BiasLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FFLabel
        '
        Me.FFLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FFLabel.Location = New System.Drawing.Point(364, 205)
        Me.FFLabel.Name = "FFLabel"
        Me.FFLabel.Size = New System.Drawing.Size(25, 16)
        Me.FFLabel.TabIndex = 18
        Me.FFLabel.Text = "FF"
        Me.FFLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SummaLabel
        '
        Me.SummaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaLabel.Location = New System.Drawing.Point(445, 205)
        Me.SummaLabel.Name = "SummaLabel"
        Me.SummaLabel.Size = New System.Drawing.Size(58, 16)
        Me.SummaLabel.TabIndex = 19
        Me.SummaLabel.Text = "Summa"
        Me.SummaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Summa_label
        '
        Me.Summa_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Summa_label.Location = New System.Drawing.Point(432, 231)
        Me.Summa_label.Name = "Summa_label"
        Me.Summa_label.Size = New System.Drawing.Size(84, 15)
        Me.Summa_label.TabIndex = 25
        Me.Summa_label.Text = "Summa"
        Me.Summa_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FF_label
        '
        Me.FF_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FF_label.Location = New System.Drawing.Point(350, 231)
        Me.FF_label.Name = "FF_label"
        Me.FF_label.Size = New System.Drawing.Size(54, 15)
        Me.FF_label.TabIndex = 24
        Me.FF_label.Text = "FF"
        Me.FF_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bias_label
        '
        Me.Bias_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bias_label.Location = New System.Drawing.Point(273, 231)
        Me.Bias_label.Name = "Bias_label"
        Me.Bias_label.Size = New System.Drawing.Size(62, 15)
        Me.Bias_label.TabIndex = 23
        Me.Bias_label.Text = "Bias"
        Me.Bias_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'D_label
        '
        Me.D_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_label.Location = New System.Drawing.Point(202, 231)
        Me.D_label.Name = "D_label"
        Me.D_label.Size = New System.Drawing.Size(61, 15)
        Me.D_label.TabIndex = 22
        Me.D_label.Text = "D"
        Me.D_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'I_label
        '
        Me.I_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I_label.Location = New System.Drawing.Point(134, 231)
        Me.I_label.Name = "I_label"
        Me.I_label.Size = New System.Drawing.Size(62, 15)
        Me.I_label.TabIndex = 21
        Me.I_label.Text = "I"
        Me.I_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_label
        '
        Me.P_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_label.Location = New System.Drawing.Point(65, 231)
        Me.P_label.Name = "P_label"
        Me.P_label.Size = New System.Drawing.Size(63, 15)
        Me.P_label.TabIndex = 20
        Me.P_label.Text = "P"
        Me.P_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PStapelLabel
        '
        Me.PStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PStapelLabel.Location = New System.Drawing.Point(86, 166)
        Me.PStapelLabel.Name = "PStapelLabel"
        Me.PStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.PStapelLabel.TabIndex = 26
        '
        'IStapelLabel
        '
        Me.IStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IStapelLabel.Location = New System.Drawing.Point(154, 166)
        Me.IStapelLabel.Name = "IStapelLabel"
        Me.IStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.IStapelLabel.TabIndex = 27
        '
        'SummaStapelLabel
        '
        Me.SummaStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SummaStapelLabel.Location = New System.Drawing.Point(448, 166)
        Me.SummaStapelLabel.Name = "SummaStapelLabel"
        Me.SummaStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.SummaStapelLabel.TabIndex = 28
        '
        'DStapelLabel
        '
        Me.DStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DStapelLabel.Location = New System.Drawing.Point(212, 166)
        Me.DStapelLabel.Name = "DStapelLabel"
        Me.DStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.DStapelLabel.TabIndex = 29
        '
        'InfoButton
        '
        Me.InfoButton.Location = New System.Drawing.Point(523, 244)
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Size = New System.Drawing.Size(64, 25)
        Me.InfoButton.TabIndex = 30
        Me.InfoButton.Text = "Info"
        Me.InfoButton.UseVisualStyleBackColor = True
        '
        'BiasStapelLabel
        '
        Me.BiasStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BiasStapelLabel.Location = New System.Drawing.Point(289, 166)
        Me.BiasStapelLabel.Name = "BiasStapelLabel"
        Me.BiasStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.BiasStapelLabel.TabIndex = 31
        '
        'FFStapelLabel
        '
        Me.FFStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FFStapelLabel.Location = New System.Drawing.Point(367, 166)
        Me.FFStapelLabel.Name = "FFStapelLabel"
        Me.FFStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.FFStapelLabel.TabIndex = 32
        '
        'D_InfoButton
        '
        Me.D_InfoButton.Location = New System.Drawing.Point(398, 248)
        Me.D_InfoButton.Name = "D_InfoButton"
        Me.D_InfoButton.Size = New System.Drawing.Size(117, 23)
        Me.D_InfoButton.TabIndex = 33
        Me.D_InfoButton.Text = "D-Info"
        Me.D_InfoButton.UseVisualStyleBackColor = True
        '
        'RegSignalInfoFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.D_InfoButton)
        Me.Controls.Add(Me.FFStapelLabel)
        Me.Controls.Add(Me.BiasStapelLabel)
        Me.Controls.Add(Me.InfoButton)
        Me.Controls.Add(Me.DStapelLabel)
        Me.Controls.Add(Me.SummaStapelLabel)
        Me.Controls.Add(Me.IStapelLabel)
        Me.Controls.Add(Me.PStapelLabel)
        Me.Controls.Add(Me.Summa_label)
        Me.Controls.Add(Me.FF_label)
        Me.Controls.Add(Me.Bias_label)
        Me.Controls.Add(Me.D_label)
        Me.Controls.Add(Me.I_label)
        Me.Controls.Add(Me.P_label)
        Me.Controls.Add(Me.SummaLabel)
        Me.Controls.Add(Me.FFLabel)
        Me.Controls.Add(Me.BiasLabel)
        Me.Controls.Add(Me.DLabel)
        Me.Controls.Add(Me.ILabel)
        Me.Controls.Add(Me.PLabel)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.UpdTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ZeroLabel)
        Me.Controls.Add(Me.StapelMinLabel)
        Me.Controls.Add(Me.StapelMaxLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MaxTextBox)
        Me.Controls.Add(Me.MinTextBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DecTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegSignalInfoFormulär"
        Me.Text = "RegSignalInfoFormulär"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents MinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StapelMaxLabel As System.Windows.Forms.Label
    Friend WithEvents StapelMinLabel As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents ZeroLineShape As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents ZeroLabel As Label
    Friend WithEvents UpdTextBox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents RegInfoTimer As System.Windows.Forms.Timer
    Friend WithEvents SummaLabel As Label
    Friend WithEvents FFLabel As Label
    Friend WithEvents BiasLabel As Label
    Friend WithEvents DLabel As Label
    Friend WithEvents ILabel As Label
    Friend WithEvents PLabel As Label
    Friend WithEvents Summa_label As Label
    Friend WithEvents FF_label As Label
    Friend WithEvents Bias_label As Label
    Friend WithEvents D_label As Label
    Friend WithEvents I_label As Label
    Friend WithEvents P_label As Label
    Friend WithEvents PStapelLabel As Label
    Friend WithEvents IStapelLabel As Label
    Friend WithEvents SummaStapelLabel As Label
    Friend WithEvents DStapelLabel As Label
    Friend WithEvents InfoButton As Button
    Friend WithEvents BiasStapelLabel As Label
    Friend WithEvents FFStapelLabel As Label
    Friend WithEvents D_InfoButton As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
