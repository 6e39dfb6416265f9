<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikLinjeFormulär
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
        Me.LValueTextBox = New System.Windows.Forms.TextBox
        Me.AValueTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.YPosTextBox = New System.Windows.Forms.TextBox
        Me.XPosTextBox = New System.Windows.Forms.TextBox
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.InfoPlaceLabel = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ColorLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.BreddTextBox = New System.Windows.Forms.TextBox
        Me.LängdTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LarmColorLabel = New System.Windows.Forms.Label
        Me.UpButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TjockTextBox = New System.Windows.Forms.TextBox
        Me.TjockincButton = New System.Windows.Forms.Button
        Me.TjcokDecButton = New System.Windows.Forms.Button
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.RightButton = New System.Windows.Forms.Button
        Me.LeftButton = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(552, 241)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(552, 207)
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
        Me.AValueTextBox.Location = New System.Drawing.Point(33, 101)
        Me.AValueTextBox.Name = "AValueTextBox"
        Me.AValueTextBox.Size = New System.Drawing.Size(39, 20)
        Me.AValueTextBox.TabIndex = 1
        Me.AValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LValueTextBox)
        Me.GroupBox1.Controls.Add(Me.AValueTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(131, 156)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "  Värde"
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(552, 172)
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
        Me.GroupBox2.Size = New System.Drawing.Size(134, 200)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Regulatornummer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(32, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "X-Pos pixels"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(113, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Y-Pos pixels"
        '
        'YPosTextBox
        '
        Me.YPosTextBox.Location = New System.Drawing.Point(126, 264)
        Me.YPosTextBox.Name = "YPosTextBox"
        Me.YPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.YPosTextBox.TabIndex = 3
        Me.YPosTextBox.Text = "YPosTextBox"
        Me.YPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPosTextBox
        '
        Me.XPosTextBox.Location = New System.Drawing.Point(45, 264)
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
        Me.InfoPlaceLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoPlaceLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPlaceLabel.ForeColor = System.Drawing.Color.Red
        Me.InfoPlaceLabel.Location = New System.Drawing.Point(207, 228)
        Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(339, 87)
        Me.InfoPlaceLabel.TabIndex = 13
        Me.InfoPlaceLabel.Text = "Dra linjen till önskad position. Finjustera med piltangenterna. Klicka på OK"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(395, -4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 20)
        Me.TextBox1.TabIndex = 14
        '
        'ColorLabel
        '
        Me.ColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorLabel.Location = New System.Drawing.Point(315, 43)
        Me.ColorLabel.Name = "ColorLabel"
        Me.ColorLabel.Size = New System.Drawing.Size(87, 10)
        Me.ColorLabel.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(334, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Linjefärg"
        '
        'BreddTextBox
        '
        Me.BreddTextBox.Location = New System.Drawing.Point(45, 315)
        Me.BreddTextBox.Name = "BreddTextBox"
        Me.BreddTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BreddTextBox.TabIndex = 18
        Me.BreddTextBox.Text = "TextBox2"
        Me.BreddTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LängdTextBox
        '
        Me.LängdTextBox.Location = New System.Drawing.Point(126, 315)
        Me.LängdTextBox.Name = "LängdTextBox"
        Me.LängdTextBox.Size = New System.Drawing.Size(39, 20)
        Me.LängdTextBox.TabIndex = 15
        Me.LängdTextBox.Text = "TextBox3"
        Me.LängdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(130, 299)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Längd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(49, 299)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Bredd"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(411, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Alternativ Linjefärg"
        '
        'LarmColorLabel
        '
        Me.LarmColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LarmColorLabel.Location = New System.Drawing.Point(414, 43)
        Me.LarmColorLabel.Name = "LarmColorLabel"
        Me.LarmColorLabel.Size = New System.Drawing.Size(91, 10)
        Me.LarmColorLabel.TabIndex = 19
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(171, 290)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(24, 33)
        Me.UpButton.TabIndex = 24
        Me.UpButton.Text = ChrW(&HF0E1)
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(171, 329)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(24, 33)
        Me.DownButton.TabIndex = 25
        Me.DownButton.Text = ChrW(&HF0E2)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(510, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(109, 156)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Riktning"
        '
        'BTextBox
        '
        Me.BTextBox.Location = New System.Drawing.Point(442, 180)
        Me.BTextBox.Name = "BTextBox"
        Me.BTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BTextBox.TabIndex = 3
        Me.BTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(430, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 30)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "B-Värde för alternativ färg"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(312, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Tjocklek"
        '
        'TjockTextBox
        '
        Me.TjockTextBox.Location = New System.Drawing.Point(316, 180)
        Me.TjockTextBox.Name = "TjockTextBox"
        Me.TjockTextBox.Size = New System.Drawing.Size(39, 20)
        Me.TjockTextBox.TabIndex = 27
        Me.TjockTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TjockincButton
        '
        Me.TjockincButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.TjockincButton.Location = New System.Drawing.Point(361, 149)
        Me.TjockincButton.Name = "TjockincButton"
        Me.TjockincButton.Size = New System.Drawing.Size(24, 33)
        Me.TjockincButton.TabIndex = 29
        Me.TjockincButton.Text = ChrW(&HF0E1)
        Me.TjockincButton.UseVisualStyleBackColor = True
        '
        'TjcokDecButton
        '
        Me.TjcokDecButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.TjcokDecButton.Location = New System.Drawing.Point(361, 188)
        Me.TjcokDecButton.Name = "TjcokDecButton"
        Me.TjcokDecButton.Size = New System.Drawing.Size(24, 33)
        Me.TjcokDecButton.TabIndex = 30
        Me.TjcokDecButton.Text = ChrW(&HF0E2)
        Me.TjcokDecButton.UseVisualStyleBackColor = True
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(11, 394)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 45
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 378)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Kommentar"
        '
        'RightButton
        '
        Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RightButton.Location = New System.Drawing.Point(74, 341)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(33, 23)
        Me.RightButton.TabIndex = 54
        Me.RightButton.Text = ChrW(&HF0E0)
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'LeftButton
        '
        Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LeftButton.Location = New System.Drawing.Point(35, 341)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(33, 23)
        Me.LeftButton.TabIndex = 53
        Me.LeftButton.Text = ChrW(&HF0DF)
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel1.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel1.Location = New System.Drawing.Point(15, 174)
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
        'GrafikLinjeFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RightButton)
        Me.Controls.Add(Me.LeftButton)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TjcokDecButton)
        Me.Controls.Add(Me.TjockincButton)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TjockTextBox)
        Me.Controls.Add(Me.BTextBox)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LarmColorLabel)
        Me.Controls.Add(Me.BreddTextBox)
        Me.Controls.Add(Me.LängdTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ColorLabel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.InfoPlaceLabel)
        Me.Controls.Add(Me.XPosTextBox)
        Me.Controls.Add(Me.YPosTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrafikLinjeFormulär"
        Me.Text = "GrafikLinjeFormulär"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents YPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents XPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BlinkTimer As System.Windows.Forms.Timer
    Friend WithEvents InfoPlaceLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BreddTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LängdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LarmColorLabel As System.Windows.Forms.Label
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TjockTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TjockincButton As System.Windows.Forms.Button
    Friend WithEvents TjcokDecButton As System.Windows.Forms.Button
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
