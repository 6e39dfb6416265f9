<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikScrollBarFormulär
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
    Me.AvbrytButton = New System.Windows.Forms.Button()
    Me.OKButton = New System.Windows.Forms.Button()
    Me.LValueTextBox = New System.Windows.Forms.TextBox()
    Me.AValueTextBox = New System.Windows.Forms.TextBox()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.StyrLabel = New System.Windows.Forms.Label()
    Me.InfoPlaceLabel = New System.Windows.Forms.Label()
    Me.ApplyButton = New System.Windows.Forms.Button()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
    Me.FontDialog1 = New System.Windows.Forms.FontDialog()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.YPosTextBox = New System.Windows.Forms.TextBox()
    Me.XPosTextBox = New System.Windows.Forms.TextBox()
    Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.ColorLabel = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.BreddTextBox = New System.Windows.Forms.TextBox()
    Me.LängdTextBox = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.IndikatorCheckBox = New System.Windows.Forms.CheckBox()
    Me.UpButton = New System.Windows.Forms.Button()
    Me.DownButton = New System.Windows.Forms.Button()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.DecimalerTextBox = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.FontLabel = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.IndikatorColorLabel = New System.Windows.Forms.Label()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.ÖverskriftTextBox = New System.Windows.Forms.TextBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.NumberOfScaleLabelsTextBox = New System.Windows.Forms.TextBox()
    Me.KontrollTextBox = New System.Windows.Forms.TextBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.VisningTextBox = New System.Windows.Forms.TextBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.CommentTextBox = New System.Windows.Forms.TextBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.RightButton = New System.Windows.Forms.Button()
    Me.LeftButton = New System.Windows.Forms.Button()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox()
    Me.UpdateRateTextBox = New System.Windows.Forms.TextBox()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'AvbrytButton
    '
    Me.AvbrytButton.Location = New System.Drawing.Point(588, 316)
    Me.AvbrytButton.Name = "AvbrytButton"
    Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
    Me.AvbrytButton.TabIndex = 3
    Me.AvbrytButton.Text = "Avbryt"
    Me.AvbrytButton.UseVisualStyleBackColor = True
    '
    'OKButton
    '
    Me.OKButton.Location = New System.Drawing.Point(588, 282)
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
    Me.GroupBox1.Controls.Add(Me.StyrLabel)
    Me.GroupBox1.Controls.Add(Me.LValueTextBox)
    Me.GroupBox1.Controls.Add(Me.AValueTextBox)
    Me.GroupBox1.Controls.Add(Me.InfoPlaceLabel)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(131, 156)
    Me.GroupBox1.TabIndex = 5
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "  Värde"
    '
    'StyrLabel
    '
    Me.StyrLabel.AutoSize = True
    Me.StyrLabel.Location = New System.Drawing.Point(36, 124)
    Me.StyrLabel.Name = "StyrLabel"
    Me.StyrLabel.Size = New System.Drawing.Size(51, 13)
    Me.StyrLabel.TabIndex = 11
    Me.StyrLabel.Text = "StyrLabel"
    '
    'InfoPlaceLabel
    '
    Me.InfoPlaceLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.InfoPlaceLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.InfoPlaceLabel.ForeColor = System.Drawing.Color.Red
    Me.InfoPlaceLabel.Location = New System.Drawing.Point(22, 4)
    Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
    Me.InfoPlaceLabel.Size = New System.Drawing.Size(252, 87)
    Me.InfoPlaceLabel.TabIndex = 13
    Me.InfoPlaceLabel.Text = "Dra rullningslisten till önskad position. Finjustera med piltangenterna. Klicka på" & _
    " OK"
    Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'ApplyButton
    '
    Me.ApplyButton.Location = New System.Drawing.Point(588, 247)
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
    Me.Label2.Location = New System.Drawing.Point(31, 215)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(64, 13)
    Me.Label2.TabIndex = 10
    Me.Label2.Text = "X-Pos pixels"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(112, 215)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(64, 13)
    Me.Label4.TabIndex = 11
    Me.Label4.Text = "Y-Pos pixels"
    '
    'YPosTextBox
    '
    Me.YPosTextBox.Location = New System.Drawing.Point(125, 231)
    Me.YPosTextBox.Name = "YPosTextBox"
    Me.YPosTextBox.Size = New System.Drawing.Size(39, 20)
    Me.YPosTextBox.TabIndex = 3
    Me.YPosTextBox.Text = "YPosTextBox"
    Me.YPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'XPosTextBox
    '
    Me.XPosTextBox.Location = New System.Drawing.Point(44, 231)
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
    Me.ColorLabel.Location = New System.Drawing.Point(346, 43)
    Me.ColorLabel.Name = "ColorLabel"
    Me.ColorLabel.Size = New System.Drawing.Size(34, 22)
    Me.ColorLabel.TabIndex = 10
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(334, 19)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(76, 13)
    Me.Label3.TabIndex = 10
    Me.Label3.Text = "Bakgrundsfärg"
    '
    'BreddTextBox
    '
    Me.BreddTextBox.Location = New System.Drawing.Point(44, 282)
    Me.BreddTextBox.Name = "BreddTextBox"
    Me.BreddTextBox.Size = New System.Drawing.Size(39, 20)
    Me.BreddTextBox.TabIndex = 18
    Me.BreddTextBox.Text = "TextBox2"
    Me.BreddTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'LängdTextBox
    '
    Me.LängdTextBox.Location = New System.Drawing.Point(125, 282)
    Me.LängdTextBox.Name = "LängdTextBox"
    Me.LängdTextBox.Size = New System.Drawing.Size(39, 20)
    Me.LängdTextBox.TabIndex = 15
    Me.LängdTextBox.Text = "TextBox3"
    Me.LängdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(129, 266)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(37, 13)
    Me.Label5.TabIndex = 17
    Me.Label5.Text = "Längd"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(48, 266)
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
    Me.Label7.Size = New System.Drawing.Size(100, 13)
    Me.Label7.TabIndex = 20
    Me.Label7.Text = "Alternativ stapelfärg"
    Me.Label7.Visible = False
    '
    'IndikatorCheckBox
    '
    Me.IndikatorCheckBox.AutoSize = True
    Me.IndikatorCheckBox.Location = New System.Drawing.Point(316, 86)
    Me.IndikatorCheckBox.Name = "IndikatorCheckBox"
    Me.IndikatorCheckBox.Size = New System.Drawing.Size(67, 17)
    Me.IndikatorCheckBox.TabIndex = 21
    Me.IndikatorCheckBox.Text = "Indikator"
    Me.IndikatorCheckBox.UseVisualStyleBackColor = True
    '
    'UpButton
    '
    Me.UpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
    Me.UpButton.Location = New System.Drawing.Point(170, 257)
    Me.UpButton.Name = "UpButton"
    Me.UpButton.Size = New System.Drawing.Size(24, 33)
    Me.UpButton.TabIndex = 24
    Me.UpButton.Text = "" & Global.Microsoft.VisualBasic.ChrW(61665)
    Me.UpButton.UseVisualStyleBackColor = True
    '
    'DownButton
    '
    Me.DownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
    Me.DownButton.Location = New System.Drawing.Point(170, 296)
    Me.DownButton.Name = "DownButton"
    Me.DownButton.Size = New System.Drawing.Size(24, 33)
    Me.DownButton.TabIndex = 25
    Me.DownButton.Text = "" & Global.Microsoft.VisualBasic.ChrW(61666)
    Me.DownButton.UseVisualStyleBackColor = True
    '
    'GroupBox3
    '
    Me.GroupBox3.Location = New System.Drawing.Point(524, 10)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(131, 74)
    Me.GroupBox3.TabIndex = 6
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Riktning"
    '
    'DecimalerTextBox
    '
    Me.DecimalerTextBox.Location = New System.Drawing.Point(211, 12)
    Me.DecimalerTextBox.Name = "DecimalerTextBox"
    Me.DecimalerTextBox.Size = New System.Drawing.Size(39, 20)
    Me.DecimalerTextBox.TabIndex = 3
    Me.DecimalerTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(151, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(54, 13)
    Me.Label1.TabIndex = 26
    Me.Label1.Text = "Decimaler"
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.FontLabel)
    Me.GroupBox4.Controls.Add(Me.Label8)
    Me.GroupBox4.Controls.Add(Me.IndikatorColorLabel)
    Me.GroupBox4.Location = New System.Drawing.Point(6, 38)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(244, 100)
    Me.GroupBox4.TabIndex = 27
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Font"
    '
    'FontLabel
    '
    Me.FontLabel.Location = New System.Drawing.Point(8, 50)
    Me.FontLabel.Name = "FontLabel"
    Me.FontLabel.Size = New System.Drawing.Size(230, 40)
    Me.FontLabel.TabIndex = 10
    Me.FontLabel.Text = "FontLabel"
    Me.FontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(176, 16)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(28, 13)
    Me.Label8.TabIndex = 10
    Me.Label8.Text = "Färg"
    '
    'IndikatorColorLabel
    '
    Me.IndikatorColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.IndikatorColorLabel.Location = New System.Drawing.Point(210, 16)
    Me.IndikatorColorLabel.Name = "IndikatorColorLabel"
    Me.IndikatorColorLabel.Size = New System.Drawing.Size(26, 16)
    Me.IndikatorColorLabel.TabIndex = 10
    Me.IndikatorColorLabel.Text = "Indikatorabel"
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.ÖverskriftTextBox)
    Me.GroupBox5.Controls.Add(Me.Label10)
    Me.GroupBox5.Controls.Add(Me.Label1)
    Me.GroupBox5.Controls.Add(Me.GroupBox4)
    Me.GroupBox5.Controls.Add(Me.DecimalerTextBox)
    Me.GroupBox5.Location = New System.Drawing.Point(316, 113)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(256, 146)
    Me.GroupBox5.TabIndex = 11
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Indikator"
    '
    'ÖverskriftTextBox
    '
    Me.ÖverskriftTextBox.Location = New System.Drawing.Point(64, 13)
    Me.ÖverskriftTextBox.Name = "ÖverskriftTextBox"
    Me.ÖverskriftTextBox.Size = New System.Drawing.Size(81, 20)
    Me.ÖverskriftTextBox.TabIndex = 28
    Me.ÖverskriftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(6, 16)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(52, 13)
    Me.Label10.TabIndex = 11
    Me.Label10.Text = "Överskrift"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(223, 231)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(88, 13)
    Me.Label9.TabIndex = 26
    Me.Label9.Text = "Antal Skalvärden"
    '
    'NumberOfScaleLabelsTextBox
    '
    Me.NumberOfScaleLabelsTextBox.Location = New System.Drawing.Point(230, 252)
    Me.NumberOfScaleLabelsTextBox.Name = "NumberOfScaleLabelsTextBox"
    Me.NumberOfScaleLabelsTextBox.Size = New System.Drawing.Size(45, 20)
    Me.NumberOfScaleLabelsTextBox.TabIndex = 29
    Me.NumberOfScaleLabelsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'KontrollTextBox
    '
    Me.KontrollTextBox.Location = New System.Drawing.Point(395, 54)
    Me.KontrollTextBox.Name = "KontrollTextBox"
    Me.KontrollTextBox.Size = New System.Drawing.Size(62, 20)
    Me.KontrollTextBox.TabIndex = 31
    Me.KontrollTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Location = New System.Drawing.Point(392, 38)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(62, 13)
    Me.Label11.TabIndex = 30
    Me.Label11.Text = "Kontroll text"
    '
    'VisningTextBox
    '
    Me.VisningTextBox.Location = New System.Drawing.Point(395, 93)
    Me.VisningTextBox.Name = "VisningTextBox"
    Me.VisningTextBox.Size = New System.Drawing.Size(62, 20)
    Me.VisningTextBox.TabIndex = 33
    Me.VisningTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Location = New System.Drawing.Point(392, 77)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(61, 13)
    Me.Label12.TabIndex = 32
    Me.Label12.Text = "Visning text"
    '
    'CommentTextBox
    '
    Me.CommentTextBox.Location = New System.Drawing.Point(30, 360)
    Me.CommentTextBox.Name = "CommentTextBox"
    Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
    Me.CommentTextBox.TabIndex = 45
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Location = New System.Drawing.Point(31, 344)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(60, 13)
    Me.Label13.TabIndex = 44
    Me.Label13.Text = "Kommentar"
    '
    'RightButton
    '
    Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
    Me.RightButton.Location = New System.Drawing.Point(62, 308)
    Me.RightButton.Name = "RightButton"
    Me.RightButton.Size = New System.Drawing.Size(33, 23)
    Me.RightButton.TabIndex = 62
    Me.RightButton.Text = "" & Global.Microsoft.VisualBasic.ChrW(61664)
    Me.RightButton.UseVisualStyleBackColor = True
    '
    'LeftButton
    '
    Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
    Me.LeftButton.Location = New System.Drawing.Point(23, 308)
    Me.LeftButton.Name = "LeftButton"
    Me.LeftButton.Size = New System.Drawing.Size(33, 23)
    Me.LeftButton.TabIndex = 61
    Me.LeftButton.Text = "" & Global.Microsoft.VisualBasic.ChrW(61663)
    Me.LeftButton.UseVisualStyleBackColor = True
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel1.Controls.Add(Me.OwnTimerUsedCheckBox)
    Me.Panel1.Controls.Add(Me.UpdateRateTextBox)
    Me.Panel1.Location = New System.Drawing.Point(333, 279)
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
    'GrafikScrollBarFormulär
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(667, 396)
    Me.ControlBox = False
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.RightButton)
    Me.Controls.Add(Me.LeftButton)
    Me.Controls.Add(Me.CommentTextBox)
    Me.Controls.Add(Me.Label13)
    Me.Controls.Add(Me.VisningTextBox)
    Me.Controls.Add(Me.Label12)
    Me.Controls.Add(Me.KontrollTextBox)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.NumberOfScaleLabelsTextBox)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.GroupBox5)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.DownButton)
    Me.Controls.Add(Me.UpButton)
    Me.Controls.Add(Me.IndikatorCheckBox)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.BreddTextBox)
    Me.Controls.Add(Me.LängdTextBox)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.ColorLabel)
    Me.Controls.Add(Me.TextBox1)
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
    Me.Name = "GrafikScrollBarFormulär"
    Me.Text = "GrafikScrollBarFormulär"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox5.PerformLayout()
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
  Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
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
  Friend WithEvents IndikatorCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents UpButton As System.Windows.Forms.Button
  Friend WithEvents DownButton As System.Windows.Forms.Button
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents DecimalerTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents FontLabel As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents IndikatorColorLabel As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents ÖverskriftTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents NumberOfScaleLabelsTextBox As System.Windows.Forms.TextBox
  Friend WithEvents KontrollTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents VisningTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents RightButton As System.Windows.Forms.Button
  Friend WithEvents LeftButton As System.Windows.Forms.Button
  Friend WithEvents StyrLabel As System.Windows.Forms.Label
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
  Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox
End Class
