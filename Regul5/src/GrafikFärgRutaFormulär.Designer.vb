<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikFärgRutaFormulär
    Inherits System.Windows.Forms.Form

    'Formen överskuggar Dispose för att rensa komponentlistan.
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

    'Krävs av Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Form-Designer
    'Den kan modifieras med hjälp av Windows Form-Designer.  
    'Modifiera inte med kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AvbrytButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.LValueTextBox = New System.Windows.Forms.TextBox()
        Me.AValueTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BreddTextBox = New System.Windows.Forms.TextBox()
        Me.LängdTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RamCheckBox = New System.Windows.Forms.CheckBox()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SinusMaxTextBox = New System.Windows.Forms.TextBox()
        Me.SinusMinTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WaveLengthTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumberOfColorsTextBox = New System.Windows.Forms.TextBox()
        Me.ExampleLabel = New System.Windows.Forms.Label()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.ColorTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HelpPanel = New System.Windows.Forms.Panel()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RightButton = New System.Windows.Forms.Button()
        Me.LeftButton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox()
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(588, 300)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(588, 266)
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
        Me.GroupBox1.Controls.Add(Me.InfoPlaceLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(131, 156)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "  Värde"
        '
        'InfoPlaceLabel
        '
        Me.InfoPlaceLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPlaceLabel.ForeColor = System.Drawing.Color.Red
        Me.InfoPlaceLabel.Location = New System.Drawing.Point(86, 62)
        Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(339, 122)
        Me.InfoPlaceLabel.TabIndex = 13
        Me.InfoPlaceLabel.Text = "Dra rutan till önskad position. Finjustera med piltangenterna. Klicka på OK"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(588, 231)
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
        Me.TextBox1.Location = New System.Drawing.Point(500, 9)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 20)
        Me.TextBox1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(332, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Färg"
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
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Höjd"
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
        Me.Label7.Location = New System.Drawing.Point(380, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Växlingstid"
        '
        'RamCheckBox
        '
        Me.RamCheckBox.AutoSize = True
        Me.RamCheckBox.Location = New System.Drawing.Point(530, 12)
        Me.RamCheckBox.Name = "RamCheckBox"
        Me.RamCheckBox.Size = New System.Drawing.Size(114, 17)
        Me.RamCheckBox.TabIndex = 21
        Me.RamCheckBox.Text = "Ram runt färgrutan"
        Me.RamCheckBox.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(170, 257)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(24, 33)
        Me.UpButton.TabIndex = 24
        Me.UpButton.Text = ChrW(&HF0E1)
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(170, 296)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(24, 33)
        Me.DownButton.TabIndex = 25
        Me.DownButton.Text = ChrW(&HF0E2)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SinusMaxTextBox)
        Me.GroupBox3.Controls.Add(Me.SinusMinTextBox)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.WaveLengthTextBox)
        Me.GroupBox3.Location = New System.Drawing.Point(530, 105)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(106, 123)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sinus"
        Me.GroupBox3.Visible = False
        '
        'SinusMaxTextBox
        '
        Me.SinusMaxTextBox.AcceptsReturn = True
        Me.SinusMaxTextBox.Location = New System.Drawing.Point(65, 86)
        Me.SinusMaxTextBox.Name = "SinusMaxTextBox"
        Me.SinusMaxTextBox.Size = New System.Drawing.Size(35, 20)
        Me.SinusMaxTextBox.TabIndex = 5
        Me.SinusMaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SinusMinTextBox
        '
        Me.SinusMinTextBox.AcceptsReturn = True
        Me.SinusMinTextBox.Location = New System.Drawing.Point(8, 86)
        Me.SinusMinTextBox.Name = "SinusMinTextBox"
        Me.SinusMinTextBox.Size = New System.Drawing.Size(35, 20)
        Me.SinusMinTextBox.TabIndex = 4
        Me.SinusMinTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(62, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Max"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Min"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Våglängd [S]"
        '
        'WaveLengthTextBox
        '
        Me.WaveLengthTextBox.AcceptsReturn = True
        Me.WaveLengthTextBox.Location = New System.Drawing.Point(33, 44)
        Me.WaveLengthTextBox.Name = "WaveLengthTextBox"
        Me.WaveLengthTextBox.Size = New System.Drawing.Size(35, 20)
        Me.WaveLengthTextBox.TabIndex = 0
        Me.WaveLengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(316, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Antal färger"
        '
        'NumberOfColorsTextBox
        '
        Me.NumberOfColorsTextBox.AcceptsReturn = True
        Me.NumberOfColorsTextBox.Location = New System.Drawing.Point(383, 6)
        Me.NumberOfColorsTextBox.Name = "NumberOfColorsTextBox"
        Me.NumberOfColorsTextBox.Size = New System.Drawing.Size(35, 20)
        Me.NumberOfColorsTextBox.TabIndex = 6
        Me.NumberOfColorsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ExampleLabel
        '
        Me.ExampleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExampleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExampleLabel.Location = New System.Drawing.Point(527, 48)
        Me.ExampleLabel.Name = "ExampleLabel"
        Me.ExampleLabel.Size = New System.Drawing.Size(70, 48)
        Me.ExampleLabel.TabIndex = 27
        Me.ExampleLabel.Text = "ExampleLabel"
        Me.ExampleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(456, 11)
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(34, 334)
        Me.VScrollBar1.TabIndex = 28
        '
        'ColorTimer
        '
        '
        'HelpPanel
        '
        Me.HelpPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpPanel.Location = New System.Drawing.Point(219, 249)
        Me.HelpPanel.Name = "HelpPanel"
        Me.HelpPanel.Size = New System.Drawing.Size(65, 33)
        Me.HelpPanel.TabIndex = 30
        Me.HelpPanel.Visible = False
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(41, 365)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 45
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(42, 349)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Kommentar"
        '
        'RightButton
        '
        Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RightButton.Location = New System.Drawing.Point(64, 308)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(33, 23)
        Me.RightButton.TabIndex = 58
        Me.RightButton.Text = ChrW(&HF0E0)
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'LeftButton
        '
        Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LeftButton.Location = New System.Drawing.Point(25, 308)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(33, 23)
        Me.LeftButton.TabIndex = 57
        Me.LeftButton.Text = ChrW(&HF0DF)
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel1.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel1.Location = New System.Drawing.Point(221, 294)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(139, 65)
        Me.Panel1.TabIndex = 88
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
        'GrafikFärgRutaFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 393)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RightButton)
        Me.Controls.Add(Me.LeftButton)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.HelpPanel)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.ExampleLabel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.NumberOfColorsTextBox)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.RamCheckBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BreddTextBox)
        Me.Controls.Add(Me.LängdTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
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
        Me.Name = "GrafikFärgRutaFormulär"
        Me.Text = "GrafikFärgRutaFormulär"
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
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BreddTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LängdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SinusMaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SinusMinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WaveLengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NumberOfColorsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExampleLabel As System.Windows.Forms.Label
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents ColorTimer As System.Windows.Forms.Timer
    Friend WithEvents HelpPanel As System.Windows.Forms.Panel
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
