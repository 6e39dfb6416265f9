<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BinärRutaSetFormulär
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
        Me.TextColorLabelOn = New System.Windows.Forms.Label
        Me.TextColorLabelOff = New System.Windows.Forms.Label
        Me.KnappBGColorLabelOn = New System.Windows.Forms.Label
        Me.KnappBGColorLabelOff = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextOnTextBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextOffTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Knapp_B_signal_TextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.AvbrytButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Indikator_B_signal_TextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.IndikatorColorLabelOn = New System.Windows.Forms.Label
        Me.IndikatorColorLabelOff = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ÖverskriftTextBox = New System.Windows.Forms.TextBox
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextColorLabelOn
        '
        Me.TextColorLabelOn.Location = New System.Drawing.Point(239, 164)
        Me.TextColorLabelOn.Name = "TextColorLabelOn"
        Me.TextColorLabelOn.Size = New System.Drawing.Size(96, 17)
        Me.TextColorLabelOn.TabIndex = 59
        Me.TextColorLabelOn.Text = "TextColorLabelOn"
        Me.TextColorLabelOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TextColorLabelOn.UseCompatibleTextRendering = True
        '
        'TextColorLabelOff
        '
        Me.TextColorLabelOff.Location = New System.Drawing.Point(127, 164)
        Me.TextColorLabelOff.Name = "TextColorLabelOff"
        Me.TextColorLabelOff.Size = New System.Drawing.Size(96, 17)
        Me.TextColorLabelOff.TabIndex = 58
        Me.TextColorLabelOff.Text = "TextColorLabelOff"
        Me.TextColorLabelOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TextColorLabelOff.UseCompatibleTextRendering = True
        '
        'KnappBGColorLabelOn
        '
        Me.KnappBGColorLabelOn.Location = New System.Drawing.Point(239, 99)
        Me.KnappBGColorLabelOn.Name = "KnappBGColorLabelOn"
        Me.KnappBGColorLabelOn.Size = New System.Drawing.Size(91, 17)
        Me.KnappBGColorLabelOn.TabIndex = 55
        Me.KnappBGColorLabelOn.Text = "KnappBGColorLabelOn"
        Me.KnappBGColorLabelOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.KnappBGColorLabelOn.UseCompatibleTextRendering = True
        '
        'KnappBGColorLabelOff
        '
        Me.KnappBGColorLabelOff.Location = New System.Drawing.Point(127, 99)
        Me.KnappBGColorLabelOff.Name = "KnappBGColorLabelOff"
        Me.KnappBGColorLabelOff.Size = New System.Drawing.Size(91, 17)
        Me.KnappBGColorLabelOff.TabIndex = 54
        Me.KnappBGColorLabelOff.Text = "KnappBGColorLabelOff"
        Me.KnappBGColorLabelOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.KnappBGColorLabelOff.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(239, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 17)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Bakgrundsfärg PÅ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.UseCompatibleTextRendering = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(239, 138)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 17)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "Textfärg PÅ"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.UseCompatibleTextRendering = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(127, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 17)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "Textfärg AV"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(127, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 17)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Bakgrundsfärg AV"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.UseCompatibleTextRendering = True
        '
        'TextOnTextBox
        '
        Me.TextOnTextBox.Location = New System.Drawing.Point(248, 38)
        Me.TextOnTextBox.Name = "TextOnTextBox"
        Me.TextOnTextBox.Size = New System.Drawing.Size(73, 20)
        Me.TextOnTextBox.TabIndex = 49
        Me.TextOnTextBox.Text = "TextOnTextBox"
        Me.TextOnTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(144, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Knapp Text AV"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextOffTextBox
        '
        Me.TextOffTextBox.Location = New System.Drawing.Point(140, 38)
        Me.TextOffTextBox.Name = "TextOffTextBox"
        Me.TextOffTextBox.Size = New System.Drawing.Size(73, 20)
        Me.TextOffTextBox.TabIndex = 48
        Me.TextOffTextBox.Text = "TextOffTextBox"
        Me.TextOffTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(245, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Knapp Text PÅ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Knapp_B_signal_TextBox
        '
        Me.Knapp_B_signal_TextBox.Location = New System.Drawing.Point(24, 115)
        Me.Knapp_B_signal_TextBox.Name = "Knapp_B_signal_TextBox"
        Me.Knapp_B_signal_TextBox.Size = New System.Drawing.Size(73, 20)
        Me.Knapp_B_signal_TextBox.TabIndex = 43
        Me.Knapp_B_signal_TextBox.Text = "Knapp_B_signal_TextBox"
        Me.Knapp_B_signal_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "B-signal Knapp"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(14, 12)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 40
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(14, 46)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(67, 28)
        Me.OKButton.TabIndex = 39
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 60
        Me.Label8.Text = "B-signal Indikator"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Indikator_B_signal_TextBox
        '
        Me.Indikator_B_signal_TextBox.Location = New System.Drawing.Point(26, 161)
        Me.Indikator_B_signal_TextBox.Name = "Indikator_B_signal_TextBox"
        Me.Indikator_B_signal_TextBox.Size = New System.Drawing.Size(73, 20)
        Me.Indikator_B_signal_TextBox.TabIndex = 61
        Me.Indikator_B_signal_TextBox.Text = "Indikator_B_signal_TextBox"
        Me.Indikator_B_signal_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(417, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Indikator"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(394, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 17)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "Färg PÅ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label5.UseCompatibleTextRendering = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(446, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 17)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Färg AV"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label9.UseCompatibleTextRendering = True
        '
        'IndikatorColorLabelOn
        '
        Me.IndikatorColorLabelOn.Location = New System.Drawing.Point(394, 73)
        Me.IndikatorColorLabelOn.Name = "IndikatorColorLabelOn"
        Me.IndikatorColorLabelOn.Size = New System.Drawing.Size(46, 17)
        Me.IndikatorColorLabelOn.TabIndex = 65
        Me.IndikatorColorLabelOn.Text = "IndikatorColorLabelOn"
        Me.IndikatorColorLabelOn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.IndikatorColorLabelOn.UseCompatibleTextRendering = True
        '
        'IndikatorColorLabelOff
        '
        Me.IndikatorColorLabelOff.Location = New System.Drawing.Point(446, 73)
        Me.IndikatorColorLabelOff.Name = "IndikatorColorLabelOff"
        Me.IndikatorColorLabelOff.Size = New System.Drawing.Size(46, 17)
        Me.IndikatorColorLabelOff.TabIndex = 66
        Me.IndikatorColorLabelOff.Text = "IndikatorColorLabelOff"
        Me.IndikatorColorLabelOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.IndikatorColorLabelOff.UseCompatibleTextRendering = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(32, 202)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Överskrift"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ÖverskriftTextBox
        '
        Me.ÖverskriftTextBox.Location = New System.Drawing.Point(26, 218)
        Me.ÖverskriftTextBox.Name = "ÖverskriftTextBox"
        Me.ÖverskriftTextBox.Size = New System.Drawing.Size(110, 20)
        Me.ÖverskriftTextBox.TabIndex = 68
        Me.ÖverskriftTextBox.Text = "ÖverskriftTextBox"
        Me.ÖverskriftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(11, 280)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(487, 20)
        Me.CommentTextBox.TabIndex = 70
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "Kommentar"
        '
        'BinärRutaSetFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 309)
        Me.ControlBox = False
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ÖverskriftTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.IndikatorColorLabelOff)
        Me.Controls.Add(Me.IndikatorColorLabelOn)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Indikator_B_signal_TextBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextColorLabelOn)
        Me.Controls.Add(Me.TextColorLabelOff)
        Me.Controls.Add(Me.KnappBGColorLabelOn)
        Me.Controls.Add(Me.KnappBGColorLabelOff)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextOnTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextOffTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Knapp_B_signal_TextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BinärRutaSetFormulär"
        Me.Text = "BinRutaSetFormulär"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextColorLabelOn As System.Windows.Forms.Label
    Friend WithEvents TextColorLabelOff As System.Windows.Forms.Label
    Friend WithEvents KnappBGColorLabelOn As System.Windows.Forms.Label
    Friend WithEvents KnappBGColorLabelOff As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextOnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextOffTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Knapp_B_signal_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Indikator_B_signal_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents IndikatorColorLabelOn As System.Windows.Forms.Label
    Friend WithEvents IndikatorColorLabelOff As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ÖverskriftTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
