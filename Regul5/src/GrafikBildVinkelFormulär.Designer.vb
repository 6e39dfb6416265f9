<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikBildVinkelFormulär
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
        Me.AValueSkalningTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FileTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RightButton = New System.Windows.Forms.Button()
        Me.LeftButton = New System.Windows.Forms.Button()
        Me.CenterCheckBox = New System.Windows.Forms.CheckBox()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.ToolTipTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SkalningLabel = New System.Windows.Forms.Label()
        Me.RotationScrollBar = New System.Windows.Forms.VScrollBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ScaleFactorScrollBar = New System.Windows.Forms.VScrollBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ScaleLabel = New System.Windows.Forms.Label()
        Me.RotationLabel = New System.Windows.Forms.Label()
        Me.BGTransparentCheckBox = New System.Windows.Forms.CheckBox()
        Me.VinkelLabel = New System.Windows.Forms.Label()
        Me.AValueRotationTextBox = New System.Windows.Forms.TextBox()
        Me.BGColorButton = New System.Windows.Forms.Button()
        Me.ConstantScaleTextBox = New System.Windows.Forms.TextBox()
        Me.ConstantAngleTextBox = New System.Windows.Forms.TextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.StretchCheckBox = New System.Windows.Forms.CheckBox()
        Me.SynligLabel = New System.Windows.Forms.Label()
        Me.BValueSynligTextBox = New System.Windows.Forms.TextBox()
        Me.SkalMinLabel = New System.Windows.Forms.Label()
        Me.MinSkalningTextBox = New System.Windows.Forms.TextBox()
        Me.SkalMaxLabel = New System.Windows.Forms.Label()
        Me.MaxSkalningTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MaxVinkelTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MinVinkelTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox()
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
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
        'AValueSkalningTextBox
        '
        Me.AValueSkalningTextBox.Location = New System.Drawing.Point(175, 236)
        Me.AValueSkalningTextBox.Name = "AValueSkalningTextBox"
        Me.AValueSkalningTextBox.Size = New System.Drawing.Size(39, 20)
        Me.AValueSkalningTextBox.TabIndex = 1
        Me.AValueSkalningTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ApplyButton
        '
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.Location = New System.Drawing.Point(576, 52)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 6
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(44, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "X-Pos pixels"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(125, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Y-Pos pixels"
        '
        'YPosTextBox
        '
        Me.YPosTextBox.Location = New System.Drawing.Point(138, 36)
        Me.YPosTextBox.Name = "YPosTextBox"
        Me.YPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.YPosTextBox.TabIndex = 3
        Me.YPosTextBox.Text = "YPosTextBox"
        Me.YPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPosTextBox
        '
        Me.XPosTextBox.Location = New System.Drawing.Point(57, 36)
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
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(215, 121)
        Me.InfoPlaceLabel.TabIndex = 13
        Me.InfoPlaceLabel.Text = "Dra rutan till önskad position. Finjustera med piltangenterna. Klicka på OK"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(395, -4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(1, 20)
        Me.TextBox1.TabIndex = 14
        '
        'BreddTextBox
        '
        Me.BreddTextBox.Location = New System.Drawing.Point(57, 87)
        Me.BreddTextBox.Name = "BreddTextBox"
        Me.BreddTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BreddTextBox.TabIndex = 18
        Me.BreddTextBox.Text = "TextBox2"
        Me.BreddTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LängdTextBox
        '
        Me.LängdTextBox.Location = New System.Drawing.Point(138, 87)
        Me.LängdTextBox.Name = "LängdTextBox"
        Me.LängdTextBox.Size = New System.Drawing.Size(39, 20)
        Me.LängdTextBox.TabIndex = 15
        Me.LängdTextBox.Text = "TextBox3"
        Me.LängdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(142, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Höjd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(61, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Bredd"
        '
        'RamCheckBox
        '
        Me.RamCheckBox.AutoSize = True
        Me.RamCheckBox.Enabled = False
        Me.RamCheckBox.Location = New System.Drawing.Point(379, 175)
        Me.RamCheckBox.Name = "RamCheckBox"
        Me.RamCheckBox.Size = New System.Drawing.Size(69, 17)
        Me.RamCheckBox.TabIndex = 21
        Me.RamCheckBox.Text = "Visa ram "
        Me.RamCheckBox.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(183, 62)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(24, 33)
        Me.UpButton.TabIndex = 24
        Me.UpButton.Text = ChrW(&HF0E1)
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(183, 101)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(24, 33)
        Me.DownButton.TabIndex = 25
        Me.DownButton.Text = ChrW(&HF0E2)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(310, 47)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(201, 120)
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
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(31, 390)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Kommentar"
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(30, 406)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 43
        '
        'RightButton
        '
        Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RightButton.Location = New System.Drawing.Point(82, 113)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(33, 23)
        Me.RightButton.TabIndex = 52
        Me.RightButton.Text = ChrW(&HF0E0)
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'LeftButton
        '
        Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LeftButton.Location = New System.Drawing.Point(43, 113)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(33, 23)
        Me.LeftButton.TabIndex = 51
        Me.LeftButton.Text = ChrW(&HF0DF)
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'CenterCheckBox
        '
        Me.CenterCheckBox.AutoSize = True
        Me.CenterCheckBox.Enabled = False
        Me.CenterCheckBox.Location = New System.Drawing.Point(379, 198)
        Me.CenterCheckBox.Name = "CenterCheckBox"
        Me.CenterCheckBox.Size = New System.Drawing.Size(97, 17)
        Me.CenterCheckBox.TabIndex = 56
        Me.CenterCheckBox.Text = "Centrera bilden"
        Me.CenterCheckBox.UseVisualStyleBackColor = True
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'ToolTipTextBox
        '
        Me.ToolTipTextBox.Location = New System.Drawing.Point(12, 358)
        Me.ToolTipTextBox.Name = "ToolTipTextBox"
        Me.ToolTipTextBox.Size = New System.Drawing.Size(182, 20)
        Me.ToolTipTextBox.TabIndex = 58
        Me.ToolTipTextBox.Text = "ToolTipTextbox"
        Me.ToolTipTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTipTextBox.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 338)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "InfoText"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label13.Visible = False
        '
        'SkalningLabel
        '
        Me.SkalningLabel.Location = New System.Drawing.Point(172, 195)
        Me.SkalningLabel.Name = "SkalningLabel"
        Me.SkalningLabel.Size = New System.Drawing.Size(55, 36)
        Me.SkalningLabel.TabIndex = 59
        Me.SkalningLabel.Text = "A(..) skalning"
        Me.SkalningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RotationScrollBar
        '
        Me.RotationScrollBar.LargeChange = 1
        Me.RotationScrollBar.Location = New System.Drawing.Point(247, 22)
        Me.RotationScrollBar.Maximum = 1000
        Me.RotationScrollBar.Name = "RotationScrollBar"
        Me.RotationScrollBar.Size = New System.Drawing.Size(22, 145)
        Me.RotationScrollBar.TabIndex = 60
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.XPosTextBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.YPosTextBox)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.LängdTextBox)
        Me.GroupBox1.Controls.Add(Me.BreddTextBox)
        Me.GroupBox1.Controls.Add(Me.RightButton)
        Me.GroupBox1.Controls.Add(Me.UpButton)
        Me.GroupBox1.Controls.Add(Me.LeftButton)
        Me.GroupBox1.Controls.Add(Me.DownButton)
        Me.GroupBox1.Location = New System.Drawing.Point(337, 257)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 143)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bakgrund"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(234, -4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 26)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Vinkel"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScaleFactorScrollBar
        '
        Me.ScaleFactorScrollBar.LargeChange = 1
        Me.ScaleFactorScrollBar.Location = New System.Drawing.Point(188, 22)
        Me.ScaleFactorScrollBar.Maximum = 1000
        Me.ScaleFactorScrollBar.Name = "ScaleFactorScrollBar"
        Me.ScaleFactorScrollBar.Size = New System.Drawing.Size(22, 145)
        Me.ScaleFactorScrollBar.TabIndex = 65
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(184, -4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 26)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Skala"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScaleLabel
        '
        Me.ScaleLabel.Location = New System.Drawing.Point(184, 169)
        Me.ScaleLabel.Name = "ScaleLabel"
        Me.ScaleLabel.Size = New System.Drawing.Size(43, 26)
        Me.ScaleLabel.TabIndex = 68
        Me.ScaleLabel.Text = "---"
        Me.ScaleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RotationLabel
        '
        Me.RotationLabel.Location = New System.Drawing.Point(235, 171)
        Me.RotationLabel.Name = "RotationLabel"
        Me.RotationLabel.Size = New System.Drawing.Size(43, 26)
        Me.RotationLabel.TabIndex = 67
        Me.RotationLabel.Text = "---"
        Me.RotationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BGTransparentCheckBox
        '
        Me.BGTransparentCheckBox.AutoSize = True
        Me.BGTransparentCheckBox.Location = New System.Drawing.Point(379, 234)
        Me.BGTransparentCheckBox.Name = "BGTransparentCheckBox"
        Me.BGTransparentCheckBox.Size = New System.Drawing.Size(132, 17)
        Me.BGTransparentCheckBox.TabIndex = 69
        Me.BGTransparentCheckBox.Text = "Transparent Bakgrund"
        Me.BGTransparentCheckBox.UseVisualStyleBackColor = True
        Me.BGTransparentCheckBox.Visible = False
        '
        'VinkelLabel
        '
        Me.VinkelLabel.Location = New System.Drawing.Point(233, 197)
        Me.VinkelLabel.Name = "VinkelLabel"
        Me.VinkelLabel.Size = New System.Drawing.Size(52, 36)
        Me.VinkelLabel.TabIndex = 71
        Me.VinkelLabel.Text = "A(..) vinkel"
        Me.VinkelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AValueRotationTextBox
        '
        Me.AValueRotationTextBox.Location = New System.Drawing.Point(239, 236)
        Me.AValueRotationTextBox.Name = "AValueRotationTextBox"
        Me.AValueRotationTextBox.Size = New System.Drawing.Size(39, 20)
        Me.AValueRotationTextBox.TabIndex = 70
        Me.AValueRotationTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BGColorButton
        '
        Me.BGColorButton.Location = New System.Drawing.Point(401, 231)
        Me.BGColorButton.Name = "BGColorButton"
        Me.BGColorButton.Size = New System.Drawing.Size(88, 28)
        Me.BGColorButton.TabIndex = 72
        Me.BGColorButton.Text = "Bakgrundsfärg"
        Me.BGColorButton.UseVisualStyleBackColor = True
        '
        'ConstantScaleTextBox
        '
        Me.ConstantScaleTextBox.Location = New System.Drawing.Point(175, 262)
        Me.ConstantScaleTextBox.Name = "ConstantScaleTextBox"
        Me.ConstantScaleTextBox.Size = New System.Drawing.Size(39, 20)
        Me.ConstantScaleTextBox.TabIndex = 73
        Me.ConstantScaleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ConstantAngleTextBox
        '
        Me.ConstantAngleTextBox.Location = New System.Drawing.Point(238, 262)
        Me.ConstantAngleTextBox.Name = "ConstantAngleTextBox"
        Me.ConstantAngleTextBox.Size = New System.Drawing.Size(39, 20)
        Me.ConstantAngleTextBox.TabIndex = 74
        Me.ConstantAngleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StretchCheckBox
        '
        Me.StretchCheckBox.AutoSize = True
        Me.StretchCheckBox.Enabled = False
        Me.StretchCheckBox.Location = New System.Drawing.Point(379, 216)
        Me.StretchCheckBox.Name = "StretchCheckBox"
        Me.StretchCheckBox.Size = New System.Drawing.Size(245, 17)
        Me.StretchCheckBox.TabIndex = 75
        Me.StretchCheckBox.Text = "Anpassa bildens storlek till bildarean ""Stretch""."
        Me.StretchCheckBox.UseVisualStyleBackColor = True
        '
        'SynligLabel
        '
        Me.SynligLabel.Location = New System.Drawing.Point(9, 123)
        Me.SynligLabel.Name = "SynligLabel"
        Me.SynligLabel.Size = New System.Drawing.Size(67, 28)
        Me.SynligLabel.TabIndex = 77
        Me.SynligLabel.Text = "B(..) synlig"
        Me.SynligLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BValueSynligTextBox
        '
        Me.BValueSynligTextBox.Location = New System.Drawing.Point(20, 154)
        Me.BValueSynligTextBox.Name = "BValueSynligTextBox"
        Me.BValueSynligTextBox.Size = New System.Drawing.Size(35, 20)
        Me.BValueSynligTextBox.TabIndex = 76
        Me.BValueSynligTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SkalMinLabel
        '
        Me.SkalMinLabel.Location = New System.Drawing.Point(12, 179)
        Me.SkalMinLabel.Name = "SkalMinLabel"
        Me.SkalMinLabel.Size = New System.Drawing.Size(55, 36)
        Me.SkalMinLabel.TabIndex = 79
        Me.SkalMinLabel.Text = "Skalning Minvärde"
        Me.SkalMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinSkalningTextBox
        '
        Me.MinSkalningTextBox.Location = New System.Drawing.Point(20, 218)
        Me.MinSkalningTextBox.Name = "MinSkalningTextBox"
        Me.MinSkalningTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MinSkalningTextBox.TabIndex = 78
        Me.MinSkalningTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SkalMaxLabel
        '
        Me.SkalMaxLabel.Location = New System.Drawing.Point(86, 179)
        Me.SkalMaxLabel.Name = "SkalMaxLabel"
        Me.SkalMaxLabel.Size = New System.Drawing.Size(55, 36)
        Me.SkalMaxLabel.TabIndex = 81
        Me.SkalMaxLabel.Text = "Skalning Maxvärde"
        Me.SkalMaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MaxSkalningTextBox
        '
        Me.MaxSkalningTextBox.Location = New System.Drawing.Point(89, 218)
        Me.MaxSkalningTextBox.Name = "MaxSkalningTextBox"
        Me.MaxSkalningTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MaxSkalningTextBox.TabIndex = 80
        Me.MaxSkalningTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(86, 265)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 36)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Vinkel Maxvärde"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MaxVinkelTextBox
        '
        Me.MaxVinkelTextBox.Location = New System.Drawing.Point(89, 304)
        Me.MaxVinkelTextBox.Name = "MaxVinkelTextBox"
        Me.MaxVinkelTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MaxVinkelTextBox.TabIndex = 84
        Me.MaxVinkelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 265)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 36)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "Vinkel Minvärde"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinVinkelTextBox
        '
        Me.MinVinkelTextBox.Location = New System.Drawing.Point(20, 304)
        Me.MinVinkelTextBox.Name = "MinVinkelTextBox"
        Me.MinVinkelTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MinVinkelTextBox.TabIndex = 82
        Me.MinVinkelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel1.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel1.Location = New System.Drawing.Point(164, 286)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(139, 65)
        Me.Panel1.TabIndex = 86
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
        'GrafikBildVinkelFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 438)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MaxVinkelTextBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MinVinkelTextBox)
        Me.Controls.Add(Me.SkalMaxLabel)
        Me.Controls.Add(Me.MaxSkalningTextBox)
        Me.Controls.Add(Me.SkalMinLabel)
        Me.Controls.Add(Me.MinSkalningTextBox)
        Me.Controls.Add(Me.SynligLabel)
        Me.Controls.Add(Me.BValueSynligTextBox)
        Me.Controls.Add(Me.StretchCheckBox)
        Me.Controls.Add(Me.ConstantAngleTextBox)
        Me.Controls.Add(Me.ConstantScaleTextBox)
        Me.Controls.Add(Me.BGColorButton)
        Me.Controls.Add(Me.VinkelLabel)
        Me.Controls.Add(Me.AValueRotationTextBox)
        Me.Controls.Add(Me.BGTransparentCheckBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ScaleLabel)
        Me.Controls.Add(Me.RotationLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ScaleFactorScrollBar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RotationScrollBar)
        Me.Controls.Add(Me.SkalningLabel)
        Me.Controls.Add(Me.ToolTipTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CenterCheckBox)
        Me.Controls.Add(Me.AValueSkalningTextBox)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.FileTextBox)
        Me.Controls.Add(Me.RamCheckBox)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.InfoPlaceLabel)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrafikBildVinkelFormulär"
        Me.Text = "GrafikBildVinkelFormulär"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AValueSkalningTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents YPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents XPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BlinkTimer As System.Windows.Forms.Timer
    Friend WithEvents InfoPlaceLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BreddTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LängdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents CenterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents ToolTipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents SkalningLabel As System.Windows.Forms.Label
    Friend WithEvents RotationScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ScaleFactorScrollBar As System.Windows.Forms.VScrollBar
    Friend WithEvents ScaleLabel As System.Windows.Forms.Label
    Friend WithEvents RotationLabel As System.Windows.Forms.Label
    Friend WithEvents BGColorButton As System.Windows.Forms.Button
    Friend WithEvents VinkelLabel As System.Windows.Forms.Label
    Friend WithEvents AValueRotationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BGTransparentCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ConstantAngleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConstantScaleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents StretchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SynligLabel As System.Windows.Forms.Label
    Friend WithEvents BValueSynligTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SkalMaxLabel As System.Windows.Forms.Label
    Friend WithEvents MaxSkalningTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SkalMinLabel As System.Windows.Forms.Label
    Friend WithEvents MinSkalningTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MaxVinkelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MinVinkelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
End Class
