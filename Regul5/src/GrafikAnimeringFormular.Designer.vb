<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikAnimeringFormular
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
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.YPosTextBox = New System.Windows.Forms.TextBox()
        Me.XPosTextBox = New System.Windows.Forms.TextBox()
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.InfoPlaceLabel = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BreddTextBox = New System.Windows.Forms.TextBox()
        Me.LängdTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RamCheckBox = New System.Windows.Forms.CheckBox()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.BTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FileTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StretchCheckBox = New System.Windows.Forms.CheckBox()
        Me.FrameTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StartButton = New System.Windows.Forms.Button()
        Me.RepeatCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.AnimateTimeTextBox = New System.Windows.Forms.TextBox()
        Me.InvisbleCheckBox = New System.Windows.Forms.CheckBox()
        Me.TimerIntervalTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.AlwaysCheckBox = New System.Windows.Forms.CheckBox()
        Me.BStopTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.FrameCountLabel = New System.Windows.Forms.Label()
        Me.AnimationTimeLabel = New System.Windows.Forms.Label()
        Me.UseChoosenTimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ResetStartCheckBox = New System.Windows.Forms.CheckBox()
        Me.RightButton = New System.Windows.Forms.Button()
        Me.LeftButton = New System.Windows.Forms.Button()
        Me.ToolTipTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox()
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(576, 121)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(576, 87)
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
        Me.AValueTextBox.Visible = False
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
        Me.GroupBox1.Visible = False
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(576, 52)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 6
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(176, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(134, 200)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Regulatornummer"
        Me.GroupBox2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(-3, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Stapelfärg"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(-3, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Alternativ stapelfärg"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 247)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "X-Pos pixels"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(100, 247)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Y-Pos pixels"
        '
        'YPosTextBox
        '
        Me.YPosTextBox.Location = New System.Drawing.Point(113, 263)
        Me.YPosTextBox.Name = "YPosTextBox"
        Me.YPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.YPosTextBox.TabIndex = 3
        Me.YPosTextBox.Text = "YPosTextBox"
        Me.YPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPosTextBox
        '
        Me.XPosTextBox.Location = New System.Drawing.Point(32, 263)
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
        Me.InfoPlaceLabel.Location = New System.Drawing.Point(12, 28)
        Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(298, 87)
        Me.InfoPlaceLabel.TabIndex = 13
        Me.InfoPlaceLabel.Text = "Dra rutan till önskad position. Finjustera med piltangenterna. Klicka på OK"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(395, -4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(24, 20)
        Me.TextBox1.TabIndex = 14
        '
        'BreddTextBox
        '
        Me.BreddTextBox.Location = New System.Drawing.Point(32, 314)
        Me.BreddTextBox.Name = "BreddTextBox"
        Me.BreddTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BreddTextBox.TabIndex = 18
        Me.BreddTextBox.Text = "TextBox2"
        Me.BreddTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LängdTextBox
        '
        Me.LängdTextBox.Location = New System.Drawing.Point(113, 314)
        Me.LängdTextBox.Name = "LängdTextBox"
        Me.LängdTextBox.Size = New System.Drawing.Size(39, 20)
        Me.LängdTextBox.TabIndex = 15
        Me.LängdTextBox.Text = "TextBox3"
        Me.LängdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(117, 298)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Höjd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(36, 298)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Bredd"
        '
        'RamCheckBox
        '
        Me.RamCheckBox.AutoSize = True
        Me.RamCheckBox.Location = New System.Drawing.Point(210, 227)
        Me.RamCheckBox.Name = "RamCheckBox"
        Me.RamCheckBox.Size = New System.Drawing.Size(100, 17)
        Me.RamCheckBox.TabIndex = 21
        Me.RamCheckBox.Text = "Ram runt bilden"
        Me.RamCheckBox.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(158, 289)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(24, 33)
        Me.UpButton.TabIndex = 24
        Me.UpButton.Text = ChrW(&HF0E1)
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(158, 328)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(24, 33)
        Me.DownButton.TabIndex = 25
        Me.DownButton.Text = ChrW(&HF0E2)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'BTextBox
        '
        Me.BTextBox.Location = New System.Drawing.Point(419, 343)
        Me.BTextBox.Name = "BTextBox"
        Me.BTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BTextBox.TabIndex = 3
        Me.BTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(404, 307)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 33)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "B-Värde för start animering"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(323, 45)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(219, 123)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'FileTextBox
        '
        Me.FileTextBox.Location = New System.Drawing.Point(323, 19)
        Me.FileTextBox.Name = "FileTextBox"
        Me.FileTextBox.Size = New System.Drawing.Size(332, 20)
        Me.FileTextBox.TabIndex = 29
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(334, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Bildfil"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StretchCheckBox
        '
        Me.StretchCheckBox.AutoSize = True
        Me.StretchCheckBox.Location = New System.Drawing.Point(210, 285)
        Me.StretchCheckBox.Name = "StretchCheckBox"
        Me.StretchCheckBox.Size = New System.Drawing.Size(184, 17)
        Me.StretchCheckBox.TabIndex = 31
        Me.StretchCheckBox.Text = "Anpassa bildens storlek till ramen "
        Me.StretchCheckBox.UseVisualStyleBackColor = True
        '
        'FrameTimer
        '
        Me.FrameTimer.Interval = 5000
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(582, 186)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(60, 22)
        Me.StartButton.TabIndex = 32
        Me.StartButton.Text = "Testa"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'RepeatCheckBox
        '
        Me.RepeatCheckBox.AutoSize = True
        Me.RepeatCheckBox.Location = New System.Drawing.Point(408, 174)
        Me.RepeatCheckBox.Name = "RepeatCheckBox"
        Me.RepeatCheckBox.Size = New System.Drawing.Size(130, 17)
        Me.RepeatCheckBox.TabIndex = 33
        Me.RepeatCheckBox.Text = "Repetera uppspelning"
        Me.RepeatCheckBox.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(392, 366)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Vald Animeringstid [S]"
        '
        'AnimateTimeTextBox
        '
        Me.AnimateTimeTextBox.Location = New System.Drawing.Point(419, 382)
        Me.AnimateTimeTextBox.Name = "AnimateTimeTextBox"
        Me.AnimateTimeTextBox.Size = New System.Drawing.Size(39, 20)
        Me.AnimateTimeTextBox.TabIndex = 35
        Me.AnimateTimeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'InvisbleCheckBox
        '
        Me.InvisbleCheckBox.AutoSize = True
        Me.InvisbleCheckBox.Location = New System.Drawing.Point(408, 197)
        Me.InvisbleCheckBox.Name = "InvisbleCheckBox"
        Me.InvisbleCheckBox.Size = New System.Drawing.Size(162, 17)
        Me.InvisbleCheckBox.TabIndex = 36
        Me.InvisbleCheckBox.Text = "Osynlig mellan uppspelningar"
        Me.InvisbleCheckBox.UseVisualStyleBackColor = True
        '
        'TimerIntervalTextBox
        '
        Me.TimerIntervalTextBox.Location = New System.Drawing.Point(532, 382)
        Me.TimerIntervalTextBox.Name = "TimerIntervalTextBox"
        Me.TimerIntervalTextBox.Size = New System.Drawing.Size(39, 20)
        Me.TimerIntervalTextBox.TabIndex = 38
        Me.TimerIntervalTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(517, 366)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Tidsupplösning [S]"
        '
        'AlwaysCheckBox
        '
        Me.AlwaysCheckBox.AutoSize = True
        Me.AlwaysCheckBox.Location = New System.Drawing.Point(407, 220)
        Me.AlwaysCheckBox.Name = "AlwaysCheckBox"
        Me.AlwaysCheckBox.Size = New System.Drawing.Size(102, 17)
        Me.AlwaysCheckBox.TabIndex = 39
        Me.AlwaysCheckBox.Text = "Spela hela tiden"
        Me.AlwaysCheckBox.UseVisualStyleBackColor = True
        '
        'BStopTextBox
        '
        Me.BStopTextBox.Location = New System.Drawing.Point(532, 344)
        Me.BStopTextBox.Name = "BStopTextBox"
        Me.BStopTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BStopTextBox.TabIndex = 40
        Me.BStopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(517, 308)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 33)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "B-Värde för stopp animering"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(29, 419)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Kommentar"
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(28, 435)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 43
        '
        'FrameCountLabel
        '
        Me.FrameCountLabel.AutoSize = True
        Me.FrameCountLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameCountLabel.Location = New System.Drawing.Point(28, 373)
        Me.FrameCountLabel.Name = "FrameCountLabel"
        Me.FrameCountLabel.Size = New System.Drawing.Size(92, 15)
        Me.FrameCountLabel.TabIndex = 44
        Me.FrameCountLabel.Text = "FrameCountLabel"
        '
        'AnimationTimeLabel
        '
        Me.AnimationTimeLabel.AutoSize = True
        Me.AnimationTimeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AnimationTimeLabel.Location = New System.Drawing.Point(28, 393)
        Me.AnimationTimeLabel.Name = "AnimationTimeLabel"
        Me.AnimationTimeLabel.Size = New System.Drawing.Size(104, 15)
        Me.AnimationTimeLabel.TabIndex = 45
        Me.AnimationTimeLabel.Text = "AnimationTimeLabel"
        '
        'UseChoosenTimeCheckBox
        '
        Me.UseChoosenTimeCheckBox.AutoSize = True
        Me.UseChoosenTimeCheckBox.Location = New System.Drawing.Point(407, 243)
        Me.UseChoosenTimeCheckBox.Name = "UseChoosenTimeCheckBox"
        Me.UseChoosenTimeCheckBox.Size = New System.Drawing.Size(159, 17)
        Me.UseChoosenTimeCheckBox.TabIndex = 46
        Me.UseChoosenTimeCheckBox.Text = "Välj egen tid för uppspelning"
        Me.UseChoosenTimeCheckBox.UseVisualStyleBackColor = True
        '
        'ResetStartCheckBox
        '
        Me.ResetStartCheckBox.AutoSize = True
        Me.ResetStartCheckBox.Location = New System.Drawing.Point(407, 266)
        Me.ResetStartCheckBox.Name = "ResetStartCheckBox"
        Me.ResetStartCheckBox.Size = New System.Drawing.Size(220, 17)
        Me.ResetStartCheckBox.TabIndex = 47
        Me.ResetStartCheckBox.Text = "Reset av startsignal när animering är klar."
        Me.ResetStartCheckBox.UseVisualStyleBackColor = True
        '
        'RightButton
        '
        Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RightButton.Location = New System.Drawing.Point(57, 339)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(33, 23)
        Me.RightButton.TabIndex = 54
        Me.RightButton.Text = ChrW(&HF0E0)
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'LeftButton
        '
        Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LeftButton.Location = New System.Drawing.Point(18, 339)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(33, 23)
        Me.LeftButton.TabIndex = 53
        Me.LeftButton.Text = ChrW(&HF0DF)
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'ToolTipTextBox
        '
        Me.ToolTipTextBox.Location = New System.Drawing.Point(187, 368)
        Me.ToolTipTextBox.Name = "ToolTipTextBox"
        Me.ToolTipTextBox.Size = New System.Drawing.Size(182, 20)
        Me.ToolTipTextBox.TabIndex = 56
        Me.ToolTipTextBox.Text = "ToolTipTextbox"
        Me.ToolTipTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(264, 343)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "InfoText"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel1.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel1.Location = New System.Drawing.Point(12, 174)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(139, 65)
        Me.Panel1.TabIndex = 59
        '
        'GrafikAnimeringFormular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 469)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolTipTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.RightButton)
        Me.Controls.Add(Me.LeftButton)
        Me.Controls.Add(Me.ResetStartCheckBox)
        Me.Controls.Add(Me.UseChoosenTimeCheckBox)
        Me.Controls.Add(Me.AnimationTimeLabel)
        Me.Controls.Add(Me.FrameCountLabel)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.BStopTextBox)
        Me.Controls.Add(Me.AlwaysCheckBox)
        Me.Controls.Add(Me.TimerIntervalTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.InvisbleCheckBox)
        Me.Controls.Add(Me.AnimateTimeTextBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.RepeatCheckBox)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.StretchCheckBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.FileTextBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTextBox)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.RamCheckBox)
        Me.Controls.Add(Me.BreddTextBox)
        Me.Controls.Add(Me.LängdTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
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
        Me.Name = "GrafikAnimeringFormular"
        Me.Text = "GrafikAnimeringFormular"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents BTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StretchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FrameTimer As System.Windows.Forms.Timer
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents RepeatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents AnimateTimeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InvisbleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TimerIntervalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents AlwaysCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BStopTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FrameCountLabel As System.Windows.Forms.Label
    Friend WithEvents AnimationTimeLabel As System.Windows.Forms.Label
    Friend WithEvents UseChoosenTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ResetStartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents ToolTipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
