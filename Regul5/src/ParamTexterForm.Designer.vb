<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParamTexterForm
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
        Me.OKButton = New System.Windows.Forms.Button
        Me.AvbrytButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Förstärkning_TextBox = New System.Windows.Forms.TextBox
        Me.P_Band_TextBox = New System.Windows.Forms.TextBox
        Me.I_Tid_TextBox = New System.Windows.Forms.TextBox
        Me.Dir_TextBox = New System.Windows.Forms.TextBox
        Me.Rev_TextBox = New System.Windows.Forms.TextBox
        Me.D_Tid_TextBox = New System.Windows.Forms.TextBox
        Me.FF_TextBox = New System.Windows.Forms.TextBox
        Me.Bias_TextBox = New System.Windows.Forms.TextBox
        Me.SaveButton = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.FalseTextBox = New System.Windows.Forms.TextBox
        Me.TrueTextBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.Location = New System.Drawing.Point(38, 610)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(95, 41)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvbrytButton.Location = New System.Drawing.Point(149, 610)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(95, 41)
        Me.AvbrytButton.TabIndex = 1
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Förstärkning"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(33, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "P-Band"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(33, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "I-Tid"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(34, 210)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Direktverkan"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(38, 267)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Omvänd verkan"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(39, 324)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "D-Tid"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 385)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Framkoppling"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(38, 443)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Bias"
        '
        'Förstärkning_TextBox
        '
        Me.Förstärkning_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Förstärkning_TextBox.Location = New System.Drawing.Point(160, 32)
        Me.Förstärkning_TextBox.Name = "Förstärkning_TextBox"
        Me.Förstärkning_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.Förstärkning_TextBox.TabIndex = 10
        Me.Förstärkning_TextBox.Text = "Förstärkning_Textbox"
        '
        'P_Band_TextBox
        '
        Me.P_Band_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_Band_TextBox.Location = New System.Drawing.Point(160, 91)
        Me.P_Band_TextBox.Name = "P_Band_TextBox"
        Me.P_Band_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.P_Band_TextBox.TabIndex = 11
        Me.P_Band_TextBox.Text = "P_Band_TextBox"
        '
        'I_Tid_TextBox
        '
        Me.I_Tid_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I_Tid_TextBox.Location = New System.Drawing.Point(160, 148)
        Me.I_Tid_TextBox.Name = "I_Tid_TextBox"
        Me.I_Tid_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.I_Tid_TextBox.TabIndex = 12
        Me.I_Tid_TextBox.Text = "I_Tid_TextBox"
        '
        'Dir_TextBox
        '
        Me.Dir_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dir_TextBox.Location = New System.Drawing.Point(160, 204)
        Me.Dir_TextBox.Name = "Dir_TextBox"
        Me.Dir_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.Dir_TextBox.TabIndex = 13
        Me.Dir_TextBox.Text = "Dir_TextBox"
        '
        'Rev_TextBox
        '
        Me.Rev_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rev_TextBox.Location = New System.Drawing.Point(160, 264)
        Me.Rev_TextBox.Name = "Rev_TextBox"
        Me.Rev_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.Rev_TextBox.TabIndex = 14
        Me.Rev_TextBox.Text = "Rev_TextBox"
        '
        'D_Tid_TextBox
        '
        Me.D_Tid_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_Tid_TextBox.Location = New System.Drawing.Point(160, 318)
        Me.D_Tid_TextBox.Name = "D_Tid_TextBox"
        Me.D_Tid_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.D_Tid_TextBox.TabIndex = 15
        Me.D_Tid_TextBox.Text = "D_Tid_TextBox"
        '
        'FF_TextBox
        '
        Me.FF_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FF_TextBox.Location = New System.Drawing.Point(160, 382)
        Me.FF_TextBox.Name = "FF_TextBox"
        Me.FF_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.FF_TextBox.TabIndex = 16
        Me.FF_TextBox.Text = "FF_TextBox"
        '
        'Bias_TextBox
        '
        Me.Bias_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bias_TextBox.Location = New System.Drawing.Point(160, 443)
        Me.Bias_TextBox.Name = "Bias_TextBox"
        Me.Bias_TextBox.Size = New System.Drawing.Size(140, 22)
        Me.Bias_TextBox.TabIndex = 17
        Me.Bias_TextBox.Text = "Bias_TextBox"
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Location = New System.Drawing.Point(262, 610)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(77, 41)
        Me.SaveButton.TabIndex = 18
        Me.SaveButton.Text = "Spara"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(39, 527)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Binärt värde 0 "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(38, 555)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 16)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Binärt värde 1 "
        '
        'FalseTextBox
        '
        Me.FalseTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FalseTextBox.Location = New System.Drawing.Point(160, 524)
        Me.FalseTextBox.Name = "FalseTextBox"
        Me.FalseTextBox.Size = New System.Drawing.Size(140, 22)
        Me.FalseTextBox.TabIndex = 21
        Me.FalseTextBox.Text = "FalseTextBox"
        '
        'TrueTextBox
        '
        Me.TrueTextBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.TrueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueTextBox.Location = New System.Drawing.Point(160, 555)
        Me.TrueTextBox.Name = "TrueTextBox"
        Me.TrueTextBox.Size = New System.Drawing.Size(140, 22)
        Me.TrueTextBox.TabIndex = 22
        Me.TrueTextBox.Text = "TrueTextBox"
        '
        'Param_Texter_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 697)
        Me.Controls.Add(Me.TrueTextBox)
        Me.Controls.Add(Me.FalseTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.Bias_TextBox)
        Me.Controls.Add(Me.FF_TextBox)
        Me.Controls.Add(Me.D_Tid_TextBox)
        Me.Controls.Add(Me.Rev_TextBox)
        Me.Controls.Add(Me.Dir_TextBox)
        Me.Controls.Add(Me.I_Tid_TextBox)
        Me.Controls.Add(Me.P_Band_TextBox)
        Me.Controls.Add(Me.Förstärkning_TextBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.Name = "Param_Texter_Form"
        Me.Text = "Texter för regulatorparametrar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Förstärkning_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents P_Band_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents I_Tid_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Dir_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Rev_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents D_Tid_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FF_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bias_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents FalseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TrueTextBox As System.Windows.Forms.TextBox
End Class
