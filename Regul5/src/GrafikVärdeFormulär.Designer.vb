<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikVärdeFormulär
    Inherits System.Windows.Forms.Form

    'Formen åsidosätter Dispose för att rensa upp komponentlistan.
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

    'Obs: Följande procedur krävs av Windows Formulärdesigner
    'Den kan ändras med hjälp av Windows Formulärdesigner.  
    'Ändra den inte i kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.AvbrytButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.LValueTextBox = New System.Windows.Forms.TextBox
        Me.AValueTextBox = New System.Windows.Forms.TextBox
        Me.BValueTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DecLabel = New System.Windows.Forms.Label
        Me.DecTextBox = New System.Windows.Forms.TextBox
        Me.PreTextBox = New System.Windows.Forms.TextBox
        Me.EndTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.FontLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ColorLabel = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.YPosTextBox = New System.Windows.Forms.TextBox
        Me.XPosTextBox = New System.Windows.Forms.TextBox
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.InfoPlaceLabel = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextOffLabel = New System.Windows.Forms.Label
        Me.TextOnLabel = New System.Windows.Forms.Label
        Me.TextOffTextBox = New System.Windows.Forms.TextBox
        Me.TextOnTextBox = New System.Windows.Forms.TextBox
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ToolTipTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(527, 242)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(527, 208)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(67, 28)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'LValueTextBox
        '
        Me.LValueTextBox.Location = New System.Drawing.Point(33, 75)
        Me.LValueTextBox.Name = "LValueTextBox"
        Me.LValueTextBox.Size = New System.Drawing.Size(39, 20)
        Me.LValueTextBox.TabIndex = 2
        Me.LValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AValueTextBox
        '
        Me.AValueTextBox.Location = New System.Drawing.Point(33, 127)
        Me.AValueTextBox.Name = "AValueTextBox"
        Me.AValueTextBox.Size = New System.Drawing.Size(39, 20)
        Me.AValueTextBox.TabIndex = 1
        Me.AValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BValueTextBox
        '
        Me.BValueTextBox.Location = New System.Drawing.Point(33, 101)
        Me.BValueTextBox.Name = "BValueTextBox"
        Me.BValueTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BValueTextBox.TabIndex = 0
        Me.BValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LValueTextBox)
        Me.GroupBox1.Controls.Add(Me.BValueTextBox)
        Me.GroupBox1.Controls.Add(Me.AValueTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(131, 166)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "  Värde"
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(527, 173)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 6
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(176, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(134, 203)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Regulatornummer"
        '
        'DecLabel
        '
        Me.DecLabel.AutoSize = True
        Me.DecLabel.Location = New System.Drawing.Point(25, 211)
        Me.DecLabel.Name = "DecLabel"
        Me.DecLabel.Size = New System.Drawing.Size(81, 13)
        Me.DecLabel.TabIndex = 7
        Me.DecLabel.Text = "Antal Decimaler"
        '
        'DecTextBox
        '
        Me.DecTextBox.Location = New System.Drawing.Point(38, 227)
        Me.DecTextBox.Name = "DecTextBox"
        Me.DecTextBox.Size = New System.Drawing.Size(39, 20)
        Me.DecTextBox.TabIndex = 3
        Me.DecTextBox.Text = "DecTextBox"
        Me.DecTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PreTextBox
        '
        Me.PreTextBox.Location = New System.Drawing.Point(316, 31)
        Me.PreTextBox.Name = "PreTextBox"
        Me.PreTextBox.Size = New System.Drawing.Size(106, 20)
        Me.PreTextBox.TabIndex = 3
        Me.PreTextBox.Text = "PreTextBox"
        Me.PreTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EndTextBox
        '
        Me.EndTextBox.Location = New System.Drawing.Point(443, 31)
        Me.EndTextBox.Name = "EndTextBox"
        Me.EndTextBox.Size = New System.Drawing.Size(84, 20)
        Me.EndTextBox.TabIndex = 8
        Me.EndTextBox.Text = "EndTextBox"
        Me.EndTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(345, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Förtext                            Eftertext"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.FontLabel)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.ColorLabel)
        Me.GroupBox3.Location = New System.Drawing.Point(316, 67)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 92)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Font"
        '
        'FontLabel
        '
        Me.FontLabel.Location = New System.Drawing.Point(6, 49)
        Me.FontLabel.Name = "FontLabel"
        Me.FontLabel.Size = New System.Drawing.Size(230, 40)
        Me.FontLabel.TabIndex = 10
        Me.FontLabel.Text = "FontLabel"
        Me.FontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(110, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Färg"
        '
        'ColorLabel
        '
        Me.ColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorLabel.Location = New System.Drawing.Point(152, 20)
        Me.ColorLabel.Name = "ColorLabel"
        Me.ColorLabel.Size = New System.Drawing.Size(73, 17)
        Me.ColorLabel.TabIndex = 10
        Me.ColorLabel.Text = "colorLabel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 306)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "X-Pos pixels"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(113, 306)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Y-Pos pixels"
        '
        'YPosTextBox
        '
        Me.YPosTextBox.Location = New System.Drawing.Point(126, 322)
        Me.YPosTextBox.Name = "YPosTextBox"
        Me.YPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.YPosTextBox.TabIndex = 3
        Me.YPosTextBox.Text = "YPosTextBox"
        Me.YPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPosTextBox
        '
        Me.XPosTextBox.Location = New System.Drawing.Point(45, 322)
        Me.XPosTextBox.Name = "XPosTextBox"
        Me.XPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.XPosTextBox.TabIndex = 12
        Me.XPosTextBox.Text = "XPosTextBox"
        Me.XPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BlinkTimer
        '
        Me.BlinkTimer.Interval = 500
        '
        'InfoPlaceLabel
        '
        Me.InfoPlaceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPlaceLabel.ForeColor = System.Drawing.Color.Red
        Me.InfoPlaceLabel.Location = New System.Drawing.Point(220, 218)
        Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(262, 78)
        Me.InfoPlaceLabel.TabIndex = 13
        Me.InfoPlaceLabel.Text = "Dra texten till önskad position. Finjustera med piltangenterna. Klicka på OK"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(582, 5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 20)
        Me.TextBox1.TabIndex = 14
        '
        'TextOffLabel
        '
        Me.TextOffLabel.AutoSize = True
        Me.TextOffLabel.Location = New System.Drawing.Point(32, 260)
        Me.TextOffLabel.Name = "TextOffLabel"
        Me.TextOffLabel.Size = New System.Drawing.Size(45, 13)
        Me.TextOffLabel.TabIndex = 15
        Me.TextOffLabel.Text = "Text AV"
        '
        'TextOnLabel
        '
        Me.TextOnLabel.AutoSize = True
        Me.TextOnLabel.Location = New System.Drawing.Point(132, 260)
        Me.TextOnLabel.Name = "TextOnLabel"
        Me.TextOnLabel.Size = New System.Drawing.Size(45, 13)
        Me.TextOnLabel.TabIndex = 16
        Me.TextOnLabel.Text = "Text PÅ"
        '
        'TextOffTextBox
        '
        Me.TextOffTextBox.Location = New System.Drawing.Point(9, 276)
        Me.TextOffTextBox.Name = "TextOffTextBox"
        Me.TextOffTextBox.Size = New System.Drawing.Size(104, 20)
        Me.TextOffTextBox.TabIndex = 3
        Me.TextOffTextBox.Text = "TextOffTextBox"
        Me.TextOffTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextOnTextBox
        '
        Me.TextOnTextBox.Location = New System.Drawing.Point(119, 277)
        Me.TextOnTextBox.Name = "TextOnTextBox"
        Me.TextOnTextBox.Size = New System.Drawing.Size(89, 20)
        Me.TextOnTextBox.TabIndex = 16
        Me.TextOnTextBox.Text = "TextOnTextBox"
        Me.TextOnTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(9, 367)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 45
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 351)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Kommentar"
        '
        'ToolTipTextBox
        '
        Me.ToolTipTextBox.Location = New System.Drawing.Point(325, 195)
        Me.ToolTipTextBox.Name = "ToolTipTextBox"
        Me.ToolTipTextBox.Size = New System.Drawing.Size(182, 20)
        Me.ToolTipTextBox.TabIndex = 54
        Me.ToolTipTextBox.Text = "ToolTipTextbox"
        Me.ToolTipTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(402, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "InfoText"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel1.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel1.Location = New System.Drawing.Point(239, 296)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(139, 65)
        Me.Panel1.TabIndex = 87
        '
        'OwnTimerUsedCheckBox
        '
        Me.OwnTimerUsedCheckBox.AutoSize = True
        Me.OwnTimerUsedCheckBox.Location = New System.Drawing.Point(10, 10)
        Me.OwnTimerUsedCheckBox.Name = "OwnTimerUsedCheckBox"
        Me.OwnTimerUsedCheckBox.Size = New System.Drawing.Size(115, 17)
        Me.OwnTimerUsedCheckBox.TabIndex = 57
        Me.OwnTimerUsedCheckBox.Text = "Använd egen timer"
        Me.OwnTimerUsedCheckBox.UseVisualStyleBackColor = True
        '
        'UpdateRateTextBox
        '
        Me.UpdateRateTextBox.Location = New System.Drawing.Point(10, 33)
        Me.UpdateRateTextBox.Name = "UpdateRateTextBox"
        Me.UpdateRateTextBox.Size = New System.Drawing.Size(110, 20)
        Me.UpdateRateTextBox.TabIndex = 58
        Me.UpdateRateTextBox.Text = "UpdateRateTextBox"
        Me.UpdateRateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GrafikVärdeFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 399)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolTipTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextOffTextBox)
        Me.Controls.Add(Me.TextOffLabel)
        Me.Controls.Add(Me.TextOnTextBox)
        Me.Controls.Add(Me.TextOnLabel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.InfoPlaceLabel)
        Me.Controls.Add(Me.XPosTextBox)
        Me.Controls.Add(Me.YPosTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EndTextBox)
        Me.Controls.Add(Me.PreTextBox)
        Me.Controls.Add(Me.DecTextBox)
        Me.Controls.Add(Me.DecLabel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrafikVärdeFormulär"
        Me.Text = "GrafikVärdeFormulär"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DecLabel As System.Windows.Forms.Label
    Friend WithEvents DecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PreTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EndTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents FontLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ColorLabel As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents YPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents XPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BlinkTimer As System.Windows.Forms.Timer
    Friend WithEvents InfoPlaceLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextOffLabel As System.Windows.Forms.Label
    Friend WithEvents TextOnLabel As System.Windows.Forms.Label
    Friend WithEvents TextOffTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TextOnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolTipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox
End Class
