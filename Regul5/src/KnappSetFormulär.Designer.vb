<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KnappSetFormulär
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
        Me.AvbrytButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.KnappTransparentCheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.B_TextBox = New System.Windows.Forms.TextBox
        Me.FontLabel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextOffTextBox = New System.Windows.Forms.TextBox
        Me.TextOnTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ExampleButton = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.BGColorLabelOff = New System.Windows.Forms.Label
        Me.BGColorLabelOn = New System.Windows.Forms.Label
        Me.TextColorLabelOn = New System.Windows.Forms.Label
        Me.TextColorLabelOff = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.TypGroupBox = New System.Windows.Forms.GroupBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.B_TextBox_2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipOnTextbox = New System.Windows.Forms.TextBox
        Me.ToolTipOffTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(12, 136)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(12, 207)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(67, 28)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'KnappTransparentCheckBox
        '
        Me.KnappTransparentCheckBox.AutoSize = True
        Me.KnappTransparentCheckBox.Location = New System.Drawing.Point(22, 22)
        Me.KnappTransparentCheckBox.Name = "KnappTransparentCheckBox"
        Me.KnappTransparentCheckBox.Size = New System.Drawing.Size(83, 17)
        Me.KnappTransparentCheckBox.TabIndex = 18
        Me.KnappTransparentCheckBox.Text = "Transparent"
        Me.KnappTransparentCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 249)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "B-signal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_TextBox
        '
        Me.B_TextBox.Location = New System.Drawing.Point(22, 265)
        Me.B_TextBox.Name = "B_TextBox"
        Me.B_TextBox.Size = New System.Drawing.Size(73, 20)
        Me.B_TextBox.TabIndex = 20
        Me.B_TextBox.Text = "B_TextBox"
        Me.B_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FontLabel
        '
        Me.FontLabel.AutoSize = True
        Me.FontLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FontLabel.Location = New System.Drawing.Point(211, 287)
        Me.FontLabel.Name = "FontLabel"
        Me.FontLabel.Size = New System.Drawing.Size(56, 15)
        Me.FontLabel.TabIndex = 21
        Me.FontLabel.Text = "FontLabel"
        Me.FontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(266, 255)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Font"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(237, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Text AV"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(331, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Text PÅ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextOffTextBox
        '
        Me.TextOffTextBox.Location = New System.Drawing.Point(216, 47)
        Me.TextOffTextBox.Name = "TextOffTextBox"
        Me.TextOffTextBox.Size = New System.Drawing.Size(73, 20)
        Me.TextOffTextBox.TabIndex = 25
        Me.TextOffTextBox.Text = "TextOffTextBox"
        Me.TextOffTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextOnTextBox
        '
        Me.TextOnTextBox.Location = New System.Drawing.Point(324, 47)
        Me.TextOnTextBox.Name = "TextOnTextBox"
        Me.TextOnTextBox.Size = New System.Drawing.Size(73, 20)
        Me.TextOnTextBox.TabIndex = 26
        Me.TextOnTextBox.Text = "TextOnTextBox"
        Me.TextOnTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(450, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Exempel"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExampleButton
        '
        Me.ExampleButton.Location = New System.Drawing.Point(426, 82)
        Me.ExampleButton.Name = "ExampleButton"
        Me.ExampleButton.Size = New System.Drawing.Size(92, 43)
        Me.ExampleButton.TabIndex = 28
        Me.ExampleButton.Text = "ExampleButton"
        Me.ExampleButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(203, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 17)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Bakgrundsfärg AV"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(315, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 17)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Bakgrundsfärg PÅ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.UseCompatibleTextRendering = True
        '
        'BGColorLabelOff
        '
        Me.BGColorLabelOff.Location = New System.Drawing.Point(203, 108)
        Me.BGColorLabelOff.Name = "BGColorLabelOff"
        Me.BGColorLabelOff.Size = New System.Drawing.Size(91, 17)
        Me.BGColorLabelOff.TabIndex = 31
        Me.BGColorLabelOff.Text = "BGColorLabelOff"
        Me.BGColorLabelOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BGColorLabelOff.UseCompatibleTextRendering = True
        '
        'BGColorLabelOn
        '
        Me.BGColorLabelOn.Location = New System.Drawing.Point(315, 108)
        Me.BGColorLabelOn.Name = "BGColorLabelOn"
        Me.BGColorLabelOn.Size = New System.Drawing.Size(91, 17)
        Me.BGColorLabelOn.TabIndex = 32
        Me.BGColorLabelOn.Text = "BGColorLabelOn"
        Me.BGColorLabelOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BGColorLabelOn.UseCompatibleTextRendering = True
        '
        'TextColorLabelOn
        '
        Me.TextColorLabelOn.Location = New System.Drawing.Point(315, 173)
        Me.TextColorLabelOn.Name = "TextColorLabelOn"
        Me.TextColorLabelOn.Size = New System.Drawing.Size(96, 17)
        Me.TextColorLabelOn.TabIndex = 36
        Me.TextColorLabelOn.Text = "TextColorLabelOn"
        Me.TextColorLabelOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TextColorLabelOn.UseCompatibleTextRendering = True
        '
        'TextColorLabelOff
        '
        Me.TextColorLabelOff.Location = New System.Drawing.Point(203, 173)
        Me.TextColorLabelOff.Name = "TextColorLabelOff"
        Me.TextColorLabelOff.Size = New System.Drawing.Size(96, 17)
        Me.TextColorLabelOff.TabIndex = 35
        Me.TextColorLabelOff.Text = "TextColorLabelOff"
        Me.TextColorLabelOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TextColorLabelOff.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(315, 147)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 17)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Textfärg PÅ"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.UseCompatibleTextRendering = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(203, 147)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 17)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Textfärg AV"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.UseCompatibleTextRendering = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(12, 170)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 37
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'TypGroupBox
        '
        Me.TypGroupBox.Location = New System.Drawing.Point(12, 55)
        Me.TypGroupBox.Name = "TypGroupBox"
        Me.TypGroupBox.Size = New System.Drawing.Size(106, 75)
        Me.TypGroupBox.TabIndex = 38
        Me.TypGroupBox.TabStop = False
        Me.TypGroupBox.Text = "Typ av knapp"
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(12, 333)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(506, 20)
        Me.CommentTextBox.TabIndex = 47
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 317)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Kommentar"
        '
        'B_TextBox_2
        '
        Me.B_TextBox_2.Location = New System.Drawing.Point(111, 265)
        Me.B_TextBox_2.Name = "B_TextBox_2"
        Me.B_TextBox_2.Size = New System.Drawing.Size(73, 20)
        Me.B_TextBox_2.TabIndex = 49
        Me.B_TextBox_2.Text = "TextBox1"
        Me.B_TextBox_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(108, 249)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "B-signal 2 "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTipOnTextbox
        '
        Me.ToolTipOnTextbox.Location = New System.Drawing.Point(315, 232)
        Me.ToolTipOnTextbox.Name = "ToolTipOnTextbox"
        Me.ToolTipOnTextbox.Size = New System.Drawing.Size(104, 20)
        Me.ToolTipOnTextbox.TabIndex = 53
        Me.ToolTipOnTextbox.Text = "ToolTipOnTextbox"
        Me.ToolTipOnTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTipOffTextBox
        '
        Me.ToolTipOffTextBox.Location = New System.Drawing.Point(194, 232)
        Me.ToolTipOffTextBox.Name = "ToolTipOffTextBox"
        Me.ToolTipOffTextBox.Size = New System.Drawing.Size(105, 20)
        Me.ToolTipOffTextBox.TabIndex = 52
        Me.ToolTipOffTextBox.Text = "ToolTipOffTextbox"
        Me.ToolTipOffTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(331, 207)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "InfoTex PÅ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(219, 207)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "InfoText AV"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KnappSetFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolTipOnTextbox)
        Me.Controls.Add(Me.ToolTipOffTextBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.B_TextBox_2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TypGroupBox)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.TextColorLabelOn)
        Me.Controls.Add(Me.TextColorLabelOff)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BGColorLabelOn)
        Me.Controls.Add(Me.BGColorLabelOff)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ExampleButton)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextOnTextBox)
        Me.Controls.Add(Me.TextOffTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.FontLabel)
        Me.Controls.Add(Me.B_TextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.KnappTransparentCheckBox)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KnappSetFormulär"
        Me.Text = "KnappSetFormulär"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents KnappTransparentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents B_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextOffTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TextOnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ExampleButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents BGColorLabelOff As System.Windows.Forms.Label
    Friend WithEvents BGColorLabelOn As System.Windows.Forms.Label
    Friend WithEvents TextColorLabelOn As System.Windows.Forms.Label
    Friend WithEvents TextColorLabelOff As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents TypGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents B_TextBox_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTipOnTextbox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTipOffTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
