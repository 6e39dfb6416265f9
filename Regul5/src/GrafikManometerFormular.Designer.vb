Partial Class GrafikManometerFormular
    Inherits System.Windows.Forms.Form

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
        Me.InfoPlaceLabel = New System.Windows.Forms.Label
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.YPosTextBox = New System.Windows.Forms.TextBox
        Me.XPosTextBox = New System.Windows.Forms.TextBox
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ColorLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.BreddTextBox = New System.Windows.Forms.TextBox
        Me.LängdTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.RamCheckBox = New System.Windows.Forms.CheckBox
        Me.UpButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.SkalFontLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SkalColorLabel = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TickSpaceTextBox = New System.Windows.Forms.TextBox
        Me.MinorTicksPerMajorTextBox = New System.Windows.Forms.TextBox
        Me.startarcangleTextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.arcextentTextBox = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.startarcscaleTextBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.endarcscaleTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.arcdirectionLabel = New System.Windows.Forms.Label
        Me.arcradiusTextBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.centerxTextBox = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.centeryTextBox = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.NeedleLengthTextBox = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.NeedleBaseWidthTextBox = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.NeedleOverhangTextBox = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.NeedleEdgeWidthTextBox = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.NeedleEdgeColorLabel = New System.Windows.Forms.Label
        Me.LineWidthTextBox = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.FontUnitLabel = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.UnitColorLabel = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.MinorTickLengthTextBox = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.MajorTickLengthTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.ManometerBackColorLabel = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Unit3TextBox = New System.Windows.Forms.TextBox
        Me.Unit2TextBox = New System.Windows.Forms.TextBox
        Me.Unit1TextBox = New System.Windows.Forms.TextBox
        Me.BGInvisbleCheckBox = New System.Windows.Forms.CheckBox
        Me.UnitYOffsetTextBox = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.RightButton = New System.Windows.Forms.Button
        Me.LeftButton = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(831, 257)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(831, 223)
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
        Me.InfoPlaceLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoPlaceLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPlaceLabel.ForeColor = System.Drawing.Color.Red
        Me.InfoPlaceLabel.Location = New System.Drawing.Point(0, 25)
        Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(339, 87)
        Me.InfoPlaceLabel.TabIndex = 13
        Me.InfoPlaceLabel.Text = "Dra ramen till önskad position. Finjustera med piltangenterna. Klicka på OK"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(831, 188)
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
        Me.TextBox1.Location = New System.Drawing.Point(909, 9)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(10, 20)
        Me.TextBox1.TabIndex = 14
        '
        'ColorLabel
        '
        Me.ColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorLabel.Location = New System.Drawing.Point(7, 43)
        Me.ColorLabel.Name = "ColorLabel"
        Me.ColorLabel.Size = New System.Drawing.Size(36, 23)
        Me.ColorLabel.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 27)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Färg"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'RamCheckBox
        '
        Me.RamCheckBox.AutoSize = True
        Me.RamCheckBox.Location = New System.Drawing.Point(569, 216)
        Me.RamCheckBox.Name = "RamCheckBox"
        Me.RamCheckBox.Size = New System.Drawing.Size(130, 17)
        Me.RamCheckBox.TabIndex = 21
        Me.RamCheckBox.Text = "Ram runt manometern"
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
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(327, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(209, 165)
        Me.Panel1.TabIndex = 26
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SkalFontLabel)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.SkalColorLabel)
        Me.GroupBox3.Location = New System.Drawing.Point(211, 234)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 92)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Font för skala"
        '
        'SkalFontLabel
        '
        Me.SkalFontLabel.Location = New System.Drawing.Point(6, 49)
        Me.SkalFontLabel.Name = "SkalFontLabel"
        Me.SkalFontLabel.Size = New System.Drawing.Size(230, 40)
        Me.SkalFontLabel.TabIndex = 10
        Me.SkalFontLabel.Text = "FontLabel"
        Me.SkalFontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(110, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "SkalFärg"
        '
        'SkalColorLabel
        '
        Me.SkalColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SkalColorLabel.Location = New System.Drawing.Point(163, 22)
        Me.SkalColorLabel.Name = "SkalColorLabel"
        Me.SkalColorLabel.Size = New System.Drawing.Size(73, 17)
        Me.SkalColorLabel.TabIndex = 10
        Me.SkalColorLabel.Text = "SkalColorLabel"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Delning skalstreck"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(112, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(143, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Markering var n'te skalstreck"
        '
        'TickSpaceTextBox
        '
        Me.TickSpaceTextBox.Location = New System.Drawing.Point(14, 41)
        Me.TickSpaceTextBox.Name = "TickSpaceTextBox"
        Me.TickSpaceTextBox.Size = New System.Drawing.Size(39, 20)
        Me.TickSpaceTextBox.TabIndex = 14
        Me.TickSpaceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MinorTicksPerMajorTextBox
        '
        Me.MinorTicksPerMajorTextBox.AcceptsReturn = True
        Me.MinorTicksPerMajorTextBox.Location = New System.Drawing.Point(115, 41)
        Me.MinorTicksPerMajorTextBox.Name = "MinorTicksPerMajorTextBox"
        Me.MinorTicksPerMajorTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MinorTicksPerMajorTextBox.TabIndex = 30
        Me.MinorTicksPerMajorTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'startarcangleTextBox
        '
        Me.startarcangleTextBox.Location = New System.Drawing.Point(554, 123)
        Me.startarcangleTextBox.Name = "startarcangleTextBox"
        Me.startarcangleTextBox.Size = New System.Drawing.Size(39, 20)
        Me.startarcangleTextBox.TabIndex = 33
        Me.startarcangleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(551, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Startvinkel"
        '
        'arcextentTextBox
        '
        Me.arcextentTextBox.Location = New System.Drawing.Point(619, 123)
        Me.arcextentTextBox.Name = "arcextentTextBox"
        Me.arcextentTextBox.Size = New System.Drawing.Size(39, 20)
        Me.arcextentTextBox.TabIndex = 35
        Me.arcextentTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(616, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Vinkelområde"
        '
        'startarcscaleTextBox
        '
        Me.startarcscaleTextBox.Location = New System.Drawing.Point(554, 163)
        Me.startarcscaleTextBox.Name = "startarcscaleTextBox"
        Me.startarcscaleTextBox.Size = New System.Drawing.Size(39, 20)
        Me.startarcscaleTextBox.TabIndex = 37
        Me.startarcscaleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(551, 147)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(48, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Skalstart"
        '
        'endarcscaleTextBox
        '
        Me.endarcscaleTextBox.Location = New System.Drawing.Point(619, 163)
        Me.endarcscaleTextBox.Name = "endarcscaleTextBox"
        Me.endarcscaleTextBox.Size = New System.Drawing.Size(39, 20)
        Me.endarcscaleTextBox.TabIndex = 39
        Me.endarcscaleTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(616, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Skalslut"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(566, 192)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Riktning"
        '
        'arcdirectionLabel
        '
        Me.arcdirectionLabel.AutoSize = True
        Me.arcdirectionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arcdirectionLabel.Location = New System.Drawing.Point(616, 188)
        Me.arcdirectionLabel.Name = "arcdirectionLabel"
        Me.arcdirectionLabel.Size = New System.Drawing.Size(137, 18)
        Me.arcdirectionLabel.TabIndex = 42
        Me.arcdirectionLabel.Text = "arcdirectionLabel"
        '
        'arcradiusTextBox
        '
        Me.arcradiusTextBox.Location = New System.Drawing.Point(714, 124)
        Me.arcradiusTextBox.Name = "arcradiusTextBox"
        Me.arcradiusTextBox.Size = New System.Drawing.Size(39, 20)
        Me.arcradiusTextBox.TabIndex = 43
        Me.arcradiusTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(711, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 44
        Me.Label15.Text = "Radie"
        '
        'centerxTextBox
        '
        Me.centerxTextBox.Location = New System.Drawing.Point(714, 163)
        Me.centerxTextBox.Name = "centerxTextBox"
        Me.centerxTextBox.Size = New System.Drawing.Size(39, 20)
        Me.centerxTextBox.TabIndex = 45
        Me.centerxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(711, 147)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Center X "
        '
        'centeryTextBox
        '
        Me.centeryTextBox.Location = New System.Drawing.Point(779, 163)
        Me.centeryTextBox.Name = "centeryTextBox"
        Me.centeryTextBox.Size = New System.Drawing.Size(39, 20)
        Me.centeryTextBox.TabIndex = 47
        Me.centeryTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(776, 147)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Center Y "
        '
        'NeedleLengthTextBox
        '
        Me.NeedleLengthTextBox.Location = New System.Drawing.Point(52, 46)
        Me.NeedleLengthTextBox.Name = "NeedleLengthTextBox"
        Me.NeedleLengthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.NeedleLengthTextBox.TabIndex = 49
        Me.NeedleLengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(49, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 27)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Längd"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NeedleBaseWidthTextBox
        '
        Me.NeedleBaseWidthTextBox.Location = New System.Drawing.Point(98, 46)
        Me.NeedleBaseWidthTextBox.Name = "NeedleBaseWidthTextBox"
        Me.NeedleBaseWidthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.NeedleBaseWidthTextBox.TabIndex = 51
        Me.NeedleBaseWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(95, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 27)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Bas bredd"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NeedleOverhangTextBox
        '
        Me.NeedleOverhangTextBox.Location = New System.Drawing.Point(143, 46)
        Me.NeedleOverhangTextBox.Name = "NeedleOverhangTextBox"
        Me.NeedleOverhangTextBox.Size = New System.Drawing.Size(39, 20)
        Me.NeedleOverhangTextBox.TabIndex = 53
        Me.NeedleOverhangTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(133, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 27)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "Överhäng"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NeedleEdgeWidthTextBox
        '
        Me.NeedleEdgeWidthTextBox.Location = New System.Drawing.Point(205, 46)
        Me.NeedleEdgeWidthTextBox.Name = "NeedleEdgeWidthTextBox"
        Me.NeedleEdgeWidthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.NeedleEdgeWidthTextBox.TabIndex = 55
        Me.NeedleEdgeWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(195, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 27)
        Me.Label21.TabIndex = 56
        Me.Label21.Text = "Kanttjocklek"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(264, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(51, 27)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Kantfärg"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NeedleEdgeColorLabel
        '
        Me.NeedleEdgeColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NeedleEdgeColorLabel.Location = New System.Drawing.Point(269, 43)
        Me.NeedleEdgeColorLabel.Name = "NeedleEdgeColorLabel"
        Me.NeedleEdgeColorLabel.Size = New System.Drawing.Size(36, 23)
        Me.NeedleEdgeColorLabel.TabIndex = 57
        '
        'LineWidthTextBox
        '
        Me.LineWidthTextBox.Location = New System.Drawing.Point(779, 124)
        Me.LineWidthTextBox.Name = "LineWidthTextBox"
        Me.LineWidthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.LineWidthTextBox.TabIndex = 59
        Me.LineWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(776, 94)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 27)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "Tjocklek Skala"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FontUnitLabel)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.UnitColorLabel)
        Me.GroupBox4.Location = New System.Drawing.Point(473, 237)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(256, 92)
        Me.GroupBox4.TabIndex = 28
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Font för text"
        '
        'FontUnitLabel
        '
        Me.FontUnitLabel.Location = New System.Drawing.Point(6, 49)
        Me.FontUnitLabel.Name = "FontUnitLabel"
        Me.FontUnitLabel.Size = New System.Drawing.Size(230, 40)
        Me.FontUnitLabel.TabIndex = 10
        Me.FontUnitLabel.Text = "FontUnitLabel"
        Me.FontUnitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(110, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "TextFärg"
        '
        'UnitColorLabel
        '
        Me.UnitColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UnitColorLabel.Location = New System.Drawing.Point(163, 22)
        Me.UnitColorLabel.Name = "UnitColorLabel"
        Me.UnitColorLabel.Size = New System.Drawing.Size(73, 17)
        Me.UnitColorLabel.TabIndex = 10
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.MinorTickLengthTextBox)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.MajorTickLengthTextBox)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.TickSpaceTextBox)
        Me.GroupBox5.Controls.Add(Me.MinorTicksPerMajorTextBox)
        Me.GroupBox5.Location = New System.Drawing.Point(242, 332)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(449, 68)
        Me.GroupBox5.TabIndex = 29
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Skala"
        '
        'MinorTickLengthTextBox
        '
        Me.MinorTickLengthTextBox.Location = New System.Drawing.Point(358, 39)
        Me.MinorTickLengthTextBox.Name = "MinorTickLengthTextBox"
        Me.MinorTickLengthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MinorTickLengthTextBox.TabIndex = 69
        Me.MinorTickLengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(348, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 27)
        Me.Label27.TabIndex = 70
        Me.Label27.Text = "Längd    små fnuttar"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MajorTickLengthTextBox
        '
        Me.MajorTickLengthTextBox.Location = New System.Drawing.Point(280, 39)
        Me.MajorTickLengthTextBox.Name = "MajorTickLengthTextBox"
        Me.MajorTickLengthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MajorTickLengthTextBox.TabIndex = 67
        Me.MajorTickLengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(270, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 27)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Längd    Stora fnuttar"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(323, 185)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(76, 27)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "Bakgrundsfärg"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ManometerBackColorLabel
        '
        Me.ManometerBackColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ManometerBackColorLabel.Location = New System.Drawing.Point(405, 189)
        Me.ManometerBackColorLabel.Name = "ManometerBackColorLabel"
        Me.ManometerBackColorLabel.Size = New System.Drawing.Size(36, 23)
        Me.ManometerBackColorLabel.TabIndex = 61
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Unit3TextBox)
        Me.GroupBox6.Controls.Add(Me.Unit2TextBox)
        Me.GroupBox6.Controls.Add(Me.Unit1TextBox)
        Me.GroupBox6.Location = New System.Drawing.Point(752, 296)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(155, 84)
        Me.GroupBox6.TabIndex = 63
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Text"
        '
        'Unit3TextBox
        '
        Me.Unit3TextBox.Location = New System.Drawing.Point(14, 56)
        Me.Unit3TextBox.Name = "Unit3TextBox"
        Me.Unit3TextBox.Size = New System.Drawing.Size(132, 20)
        Me.Unit3TextBox.TabIndex = 66
        Me.Unit3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Unit2TextBox
        '
        Me.Unit2TextBox.Location = New System.Drawing.Point(14, 36)
        Me.Unit2TextBox.Name = "Unit2TextBox"
        Me.Unit2TextBox.Size = New System.Drawing.Size(132, 20)
        Me.Unit2TextBox.TabIndex = 65
        Me.Unit2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Unit1TextBox
        '
        Me.Unit1TextBox.Location = New System.Drawing.Point(14, 15)
        Me.Unit1TextBox.Name = "Unit1TextBox"
        Me.Unit1TextBox.Size = New System.Drawing.Size(132, 20)
        Me.Unit1TextBox.TabIndex = 64
        Me.Unit1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BGInvisbleCheckBox
        '
        Me.BGInvisbleCheckBox.AutoSize = True
        Me.BGInvisbleCheckBox.Location = New System.Drawing.Point(447, 195)
        Me.BGInvisbleCheckBox.Name = "BGInvisbleCheckBox"
        Me.BGInvisbleCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.BGInvisbleCheckBox.TabIndex = 64
        Me.BGInvisbleCheckBox.Text = "Genomskinlig"
        Me.BGInvisbleCheckBox.UseVisualStyleBackColor = True
        '
        'UnitYOffsetTextBox
        '
        Me.UnitYOffsetTextBox.Location = New System.Drawing.Point(766, 271)
        Me.UnitYOffsetTextBox.Name = "UnitYOffsetTextBox"
        Me.UnitYOffsetTextBox.Size = New System.Drawing.Size(39, 20)
        Me.UnitYOffsetTextBox.TabIndex = 65
        Me.UnitYOffsetTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(763, 241)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 27)
        Me.Label26.TabIndex = 66
        Me.Label26.Text = "Text Y-pos"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(37, 447)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 68
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(34, 431)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 13)
        Me.Label28.TabIndex = 67
        Me.Label28.Text = "Kommentar"
        '
        'RightButton
        '
        Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RightButton.Location = New System.Drawing.Point(62, 310)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(33, 23)
        Me.RightButton.TabIndex = 70
        Me.RightButton.Text = ChrW(&HF0E0)
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'LeftButton
        '
        Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LeftButton.Location = New System.Drawing.Point(23, 310)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(33, 23)
        Me.LeftButton.TabIndex = 69
        Me.LeftButton.Text = ChrW(&HF0DF)
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.ColorLabel)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.NeedleLengthTextBox)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.NeedleBaseWidthTextBox)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.NeedleOverhangTextBox)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.NeedleEdgeWidthTextBox)
        Me.GroupBox7.Controls.Add(Me.NeedleEdgeColorLabel)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Location = New System.Drawing.Point(554, 9)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(324, 76)
        Me.GroupBox7.TabIndex = 14
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Nål"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel2.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel2.Location = New System.Drawing.Point(25, 357)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(139, 65)
        Me.Panel2.TabIndex = 87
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
        'GrafikManometerFormular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(936, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.RightButton)
        Me.Controls.Add(Me.LeftButton)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.UnitYOffsetTextBox)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.BGInvisbleCheckBox)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.ManometerBackColorLabel)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.LineWidthTextBox)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.centeryTextBox)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.centerxTextBox)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.arcradiusTextBox)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.arcdirectionLabel)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.endarcscaleTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.startarcscaleTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.arcextentTextBox)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.startarcangleTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.RamCheckBox)
        Me.Controls.Add(Me.BreddTextBox)
        Me.Controls.Add(Me.LängdTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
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
        Me.Name = "GrafikManometerFormular"
        Me.Text = "GrafikManometerFormular"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
