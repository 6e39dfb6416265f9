<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LastSetMerFormulär
    Inherits System.Windows.Forms.Form

    'Formen åsidosätter dispose-metoden för att rensa komponentlistan.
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

    'Krävs av Windows Formulärdesigner
    Private components As System.ComponentModel.IContainer

    'OBS: följande procedur krävs av Windows Formulärdesigner
    'Den kan ändras med Windows Formulärdesigner.  
    'Ändra den inte med kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AvbrytButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.FontTextLabel = New System.Windows.Forms.Label
        Me.LastBGColorLabel = New System.Windows.Forms.Label
        Me.LastTextColorLabel = New System.Windows.Forms.Label
        Me.LastEnhetTextBox = New System.Windows.Forms.TextBox
        Me.MaxLastTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.MinLastTextBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LastRamCheckBox = New System.Windows.Forms.CheckBox
        Me.LastTransparentCheckBox = New System.Windows.Forms.CheckBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(154, 198)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(52, 198)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(67, 28)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Font"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(173, 145)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Bakgrundsfärg"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(173, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Textfärg"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(292, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Enhet"
        '
        'FontTextLabel
        '
        Me.FontTextLabel.AutoSize = True
        Me.FontTextLabel.Location = New System.Drawing.Point(26, 40)
        Me.FontTextLabel.Name = "FontTextLabel"
        Me.FontTextLabel.Size = New System.Drawing.Size(28, 13)
        Me.FontTextLabel.TabIndex = 8
        Me.FontTextLabel.Text = "Font"
        '
        'LastBGColorLabel
        '
        Me.LastBGColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastBGColorLabel.Location = New System.Drawing.Point(173, 164)
        Me.LastBGColorLabel.Name = "LastBGColorLabel"
        Me.LastBGColorLabel.Size = New System.Drawing.Size(46, 13)
        Me.LastBGColorLabel.TabIndex = 9
        '
        'LastTextColorLabel
        '
        Me.LastTextColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastTextColorLabel.Location = New System.Drawing.Point(176, 113)
        Me.LastTextColorLabel.Name = "LastTextColorLabel"
        Me.LastTextColorLabel.Size = New System.Drawing.Size(43, 13)
        Me.LastTextColorLabel.TabIndex = 10
        '
        'LastEnhetTextBox
        '
        Me.LastEnhetTextBox.Location = New System.Drawing.Point(262, 105)
        Me.LastEnhetTextBox.Name = "LastEnhetTextBox"
        Me.LastEnhetTextBox.Size = New System.Drawing.Size(95, 20)
        Me.LastEnhetTextBox.TabIndex = 11
        Me.LastEnhetTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MaxLastTextBox
        '
        Me.MaxLastTextBox.Location = New System.Drawing.Point(301, 157)
        Me.MaxLastTextBox.Name = "MaxLastTextBox"
        Me.MaxLastTextBox.Size = New System.Drawing.Size(46, 20)
        Me.MaxLastTextBox.TabIndex = 13
        Me.MaxLastTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(300, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Max"
        '
        'MinLastTextBox
        '
        Me.MinLastTextBox.Location = New System.Drawing.Point(304, 200)
        Me.MinLastTextBox.Name = "MinLastTextBox"
        Me.MinLastTextBox.Size = New System.Drawing.Size(46, 20)
        Me.MinLastTextBox.TabIndex = 15
        Me.MinLastTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(303, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Min"
        '
        'LastRamCheckBox
        '
        Me.LastRamCheckBox.AutoSize = True
        Me.LastRamCheckBox.Location = New System.Drawing.Point(29, 141)
        Me.LastRamCheckBox.Name = "LastRamCheckBox"
        Me.LastRamCheckBox.Size = New System.Drawing.Size(48, 17)
        Me.LastRamCheckBox.TabIndex = 16
        Me.LastRamCheckBox.Text = "Ram"
        Me.LastRamCheckBox.UseVisualStyleBackColor = True
        '
        'LastTransparentCheckBox
        '
        Me.LastTransparentCheckBox.AutoSize = True
        Me.LastTransparentCheckBox.Location = New System.Drawing.Point(29, 165)
        Me.LastTransparentCheckBox.Name = "LastTransparentCheckBox"
        Me.LastTransparentCheckBox.Size = New System.Drawing.Size(83, 17)
        Me.LastTransparentCheckBox.TabIndex = 17
        Me.LastTransparentCheckBox.Text = "Transparent"
        Me.LastTransparentCheckBox.UseVisualStyleBackColor = True
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(12, 260)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(335, 20)
        Me.CommentTextBox.TabIndex = 72
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 244)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 71
        Me.Label13.Text = "Kommentar"
        '
        'LastSetMerFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(368, 297)
        Me.ControlBox = False
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LastTransparentCheckBox)
        Me.Controls.Add(Me.LastRamCheckBox)
        Me.Controls.Add(Me.MinLastTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MaxLastTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LastEnhetTextBox)
        Me.Controls.Add(Me.LastTextColorLabel)
        Me.Controls.Add(Me.LastBGColorLabel)
        Me.Controls.Add(Me.FontTextLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LastSetMerFormulär"
        Me.Text = "LastSetMerFormulär"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FontTextLabel As System.Windows.Forms.Label
    Friend WithEvents LastBGColorLabel As System.Windows.Forms.Label
    Friend WithEvents LastTextColorLabel As System.Windows.Forms.Label
    Friend WithEvents LastEnhetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaxLastTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MinLastTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LastRamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LastTransparentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
