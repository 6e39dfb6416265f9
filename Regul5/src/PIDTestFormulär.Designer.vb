Partial Class PIDTestFormulär
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.SetupButton = New System.Windows.Forms.Button()
        Me.RegInfoPanel = New System.Windows.Forms.Panel()
        Me.UtLabel = New System.Windows.Forms.Label()
        Me.DRLabel = New System.Windows.Forms.Label()
        Me.MinusLabel = New System.Windows.Forms.Label()
        Me.PlusLabel = New System.Windows.Forms.Label()
        Me.UtTextLabel = New System.Windows.Forms.Label()
        Me.ArvTextLabel = New System.Windows.Forms.Label()
        Me.BorTextLabel = New System.Windows.Forms.Label()
        Me.D_Label = New System.Windows.Forms.Label()
        Me.I_Label = New System.Windows.Forms.Label()
        Me.P_Label = New System.Windows.Forms.Label()
        Me.ArvLabel = New System.Windows.Forms.Label()
        Me.BorLabel = New System.Windows.Forms.Label()
        Me.Kurva_1_Visible_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Kurva_2_Visible_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Kurva_3_Visible_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Kurva_4_Visible_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Kurva_5_Visible_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Kurva_6_Visible_CheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RutnätAvPåToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RampStartTextBox = New System.Windows.Forms.TextBox()
        Me.RampSlutTextBox = New System.Windows.Forms.TextBox()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.RegOutStartTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RegBörStartTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RegPIDTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RegInfoTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DirRevButton = New System.Windows.Forms.Button()
        Me.DfilterLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DmaxTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.D_TextBox = New System.Windows.Forms.TextBox()
        Me.I_TextBox = New System.Windows.Forms.TextBox()
        Me.P_TextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BiasSelectLabel = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.VerkställButton = New System.Windows.Forms.Button()
        Me.StapelPanelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StapelPanel = New System.Windows.Forms.Panel()
        Me.DStapelLabel = New System.Windows.Forms.Label()
        Me.SummaStapelLabel = New System.Windows.Forms.Label()
        Me.DTeckenLabel = New System.Windows.Forms.Label()
        Me.ITeckenLabel = New System.Windows.Forms.Label()
        Me.IStapelLabel = New System.Windows.Forms.Label()
        Me.PStapelLabel = New System.Windows.Forms.Label()
        Me.SummaTeckenLabel = New System.Windows.Forms.Label()
        Me.PTeckenLabel = New System.Windows.Forms.Label()
        Me.SummaLabel = New System.Windows.Forms.Label()
        Me.StapelMinLabel = New System.Windows.Forms.Label()
        Me.StapelMaxLabel = New System.Windows.Forms.Label()
        Me.DLabel = New System.Windows.Forms.Label()
        Me.ILabel = New System.Windows.Forms.Label()
        Me.PLabel = New System.Windows.Forms.Label()
        Me.ZeroLabel = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.ZeroLineShape = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonRamp = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonSinus = New System.Windows.Forms.RadioButton()
        Me.SinusWaveLengthTextBox = New System.Windows.Forms.TextBox()
        Me.SinusAmplitudeTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SinusOffsetTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ScooterCheckBox = New System.Windows.Forms.CheckBox()
        Me.DLineCheckBox = New System.Windows.Forms.CheckBox()
        Me.DInfoPanel = New System.Windows.Forms.Panel()
        Me.DduFinalLabel = New System.Windows.Forms.Label()
        Me.DFltTidLabel = New System.Windows.Forms.Label()
        Me.DDUnfilteredLabel = New System.Windows.Forms.Label()
        Me.DduAfterGainLabel = New System.Windows.Forms.Label()
        Me.DTidLabel = New System.Windows.Forms.Label()
        Me.GainLabel = New System.Windows.Forms.Label()
        Me.LutLabel = New System.Windows.Forms.Label()
        Me.DInfoPanelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PIDSettingsPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.Label_aktiva_parametrar = New System.Windows.Forms.Label()
        Me.Label_aktiva_paramvärden_values = New System.Windows.Forms.Label()
        Me.PidUserChartControl11 = New PIDUserChartControl1()
        Me.RegInfoPanel.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StapelPanel.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.DInfoPanel.SuspendLayout()
        Me.PIDSettingsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(388, 12)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(60, 27)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "Avsluta"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'SetupButton
        '
        Me.SetupButton.Location = New System.Drawing.Point(454, 12)
        Me.SetupButton.Name = "SetupButton"
        Me.SetupButton.Size = New System.Drawing.Size(60, 27)
        Me.SetupButton.TabIndex = 1
        Me.SetupButton.Text = "Setup"
        Me.SetupButton.UseVisualStyleBackColor = True
        '
        'RegInfoPanel
        '
        Me.RegInfoPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RegInfoPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RegInfoPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RegInfoPanel.Controls.Add(Me.UtLabel)
        Me.RegInfoPanel.Controls.Add(Me.DRLabel)
        Me.RegInfoPanel.Controls.Add(Me.MinusLabel)
        Me.RegInfoPanel.Controls.Add(Me.PlusLabel)
        Me.RegInfoPanel.Controls.Add(Me.UtTextLabel)
        Me.RegInfoPanel.Controls.Add(Me.ArvTextLabel)
        Me.RegInfoPanel.Controls.Add(Me.BorTextLabel)
        Me.RegInfoPanel.Controls.Add(Me.D_Label)
        Me.RegInfoPanel.Controls.Add(Me.I_Label)
        Me.RegInfoPanel.Controls.Add(Me.P_Label)
        Me.RegInfoPanel.Controls.Add(Me.ArvLabel)
        Me.RegInfoPanel.Controls.Add(Me.BorLabel)
        Me.RegInfoPanel.Location = New System.Drawing.Point(569, 567)
        Me.RegInfoPanel.Name = "RegInfoPanel"
        Me.RegInfoPanel.Size = New System.Drawing.Size(333, 151)
        Me.RegInfoPanel.TabIndex = 5
        '
        'UtLabel
        '
        Me.UtLabel.AutoSize = True
        Me.UtLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UtLabel.Location = New System.Drawing.Point(142, 67)
        Me.UtLabel.Name = "UtLabel"
        Me.UtLabel.Size = New System.Drawing.Size(46, 15)
        Me.UtLabel.TabIndex = 16
        Me.UtLabel.Text = "UtLabel"
        Me.UtLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DRLabel
        '
        Me.DRLabel.AutoSize = True
        Me.DRLabel.Location = New System.Drawing.Point(100, 7)
        Me.DRLabel.Name = "DRLabel"
        Me.DRLabel.Size = New System.Drawing.Size(49, 13)
        Me.DRLabel.TabIndex = 14
        Me.DRLabel.Text = "DRLabel"
        Me.DRLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinusLabel
        '
        Me.MinusLabel.AutoSize = True
        Me.MinusLabel.Location = New System.Drawing.Point(63, 7)
        Me.MinusLabel.Name = "MinusLabel"
        Me.MinusLabel.Size = New System.Drawing.Size(10, 13)
        Me.MinusLabel.TabIndex = 13
        Me.MinusLabel.Text = "-"
        Me.MinusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlusLabel
        '
        Me.PlusLabel.AutoSize = True
        Me.PlusLabel.Location = New System.Drawing.Point(23, 7)
        Me.PlusLabel.Name = "PlusLabel"
        Me.PlusLabel.Size = New System.Drawing.Size(13, 13)
        Me.PlusLabel.TabIndex = 12
        Me.PlusLabel.Text = "+"
        Me.PlusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UtTextLabel
        '
        Me.UtTextLabel.AutoSize = True
        Me.UtTextLabel.Location = New System.Drawing.Point(274, 7)
        Me.UtTextLabel.Name = "UtTextLabel"
        Me.UtTextLabel.Size = New System.Drawing.Size(25, 13)
        Me.UtTextLabel.TabIndex = 11
        Me.UtTextLabel.Text = "Styr"
        Me.UtTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ArvTextLabel
        '
        Me.ArvTextLabel.AutoSize = True
        Me.ArvTextLabel.Location = New System.Drawing.Point(83, 138)
        Me.ArvTextLabel.Name = "ArvTextLabel"
        Me.ArvTextLabel.Size = New System.Drawing.Size(44, 13)
        Me.ArvTextLabel.TabIndex = 10
        Me.ArvTextLabel.Text = "Ärvärde"
        Me.ArvTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BorTextLabel
        '
        Me.BorTextLabel.AutoSize = True
        Me.BorTextLabel.Location = New System.Drawing.Point(23, 97)
        Me.BorTextLabel.Name = "BorTextLabel"
        Me.BorTextLabel.Size = New System.Drawing.Size(50, 13)
        Me.BorTextLabel.TabIndex = 9
        Me.BorTextLabel.Text = "Börvärde"
        Me.BorTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'D_Label
        '
        Me.D_Label.AutoSize = True
        Me.D_Label.Location = New System.Drawing.Point(242, 119)
        Me.D_Label.Name = "D_Label"
        Me.D_Label.Size = New System.Drawing.Size(47, 13)
        Me.D_Label.TabIndex = 6
        Me.D_Label.Text = "D_Label"
        Me.D_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.D_Label.Visible = False
        '
        'I_Label
        '
        Me.I_Label.AutoSize = True
        Me.I_Label.Location = New System.Drawing.Point(185, 119)
        Me.I_Label.Name = "I_Label"
        Me.I_Label.Size = New System.Drawing.Size(42, 13)
        Me.I_Label.TabIndex = 5
        Me.I_Label.Text = "I_Label"
        Me.I_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.I_Label.Visible = False
        '
        'P_Label
        '
        Me.P_Label.AutoSize = True
        Me.P_Label.Location = New System.Drawing.Point(133, 119)
        Me.P_Label.Name = "P_Label"
        Me.P_Label.Size = New System.Drawing.Size(46, 13)
        Me.P_Label.TabIndex = 4
        Me.P_Label.Text = "P_Label"
        Me.P_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ArvLabel
        '
        Me.ArvLabel.AutoSize = True
        Me.ArvLabel.Location = New System.Drawing.Point(78, 119)
        Me.ArvLabel.Name = "ArvLabel"
        Me.ArvLabel.Size = New System.Drawing.Size(49, 13)
        Me.ArvLabel.TabIndex = 3
        Me.ArvLabel.Text = "ArvLabel"
        Me.ArvLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BorLabel
        '
        Me.BorLabel.AutoSize = True
        Me.BorLabel.Location = New System.Drawing.Point(23, 119)
        Me.BorLabel.Name = "BorLabel"
        Me.BorLabel.Size = New System.Drawing.Size(49, 13)
        Me.BorLabel.TabIndex = 2
        Me.BorLabel.Text = "BorLabel"
        Me.BorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Kurva_1_Visible_CheckBox
        '
        Me.Kurva_1_Visible_CheckBox.AutoSize = True
        Me.Kurva_1_Visible_CheckBox.BackColor = System.Drawing.Color.Yellow
        Me.Kurva_1_Visible_CheckBox.Location = New System.Drawing.Point(10, 19)
        Me.Kurva_1_Visible_CheckBox.Name = "Kurva_1_Visible_CheckBox"
        Me.Kurva_1_Visible_CheckBox.Size = New System.Drawing.Size(42, 17)
        Me.Kurva_1_Visible_CheckBox.TabIndex = 21
        Me.Kurva_1_Visible_CheckBox.Text = "Bör"
        Me.Kurva_1_Visible_CheckBox.UseVisualStyleBackColor = False
        '
        'Kurva_2_Visible_CheckBox
        '
        Me.Kurva_2_Visible_CheckBox.AutoSize = True
        Me.Kurva_2_Visible_CheckBox.BackColor = System.Drawing.Color.Cyan
        Me.Kurva_2_Visible_CheckBox.Location = New System.Drawing.Point(73, 19)
        Me.Kurva_2_Visible_CheckBox.Name = "Kurva_2_Visible_CheckBox"
        Me.Kurva_2_Visible_CheckBox.Size = New System.Drawing.Size(36, 17)
        Me.Kurva_2_Visible_CheckBox.TabIndex = 22
        Me.Kurva_2_Visible_CheckBox.Text = "Är"
        Me.Kurva_2_Visible_CheckBox.UseVisualStyleBackColor = False
        '
        'Kurva_3_Visible_CheckBox
        '
        Me.Kurva_3_Visible_CheckBox.AutoSize = True
        Me.Kurva_3_Visible_CheckBox.BackColor = System.Drawing.Color.Lime
        Me.Kurva_3_Visible_CheckBox.Location = New System.Drawing.Point(133, 19)
        Me.Kurva_3_Visible_CheckBox.Name = "Kurva_3_Visible_CheckBox"
        Me.Kurva_3_Visible_CheckBox.Size = New System.Drawing.Size(37, 17)
        Me.Kurva_3_Visible_CheckBox.TabIndex = 23
        Me.Kurva_3_Visible_CheckBox.Text = "Ut"
        Me.Kurva_3_Visible_CheckBox.UseVisualStyleBackColor = False
        '
        'Kurva_4_Visible_CheckBox
        '
        Me.Kurva_4_Visible_CheckBox.AutoSize = True
        Me.Kurva_4_Visible_CheckBox.BackColor = System.Drawing.Color.Fuchsia
        Me.Kurva_4_Visible_CheckBox.Location = New System.Drawing.Point(9, 19)
        Me.Kurva_4_Visible_CheckBox.Name = "Kurva_4_Visible_CheckBox"
        Me.Kurva_4_Visible_CheckBox.Size = New System.Drawing.Size(33, 17)
        Me.Kurva_4_Visible_CheckBox.TabIndex = 24
        Me.Kurva_4_Visible_CheckBox.Text = "P"
        Me.Kurva_4_Visible_CheckBox.UseVisualStyleBackColor = False
        '
        'Kurva_5_Visible_CheckBox
        '
        Me.Kurva_5_Visible_CheckBox.AutoSize = True
        Me.Kurva_5_Visible_CheckBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Kurva_5_Visible_CheckBox.Location = New System.Drawing.Point(71, 19)
        Me.Kurva_5_Visible_CheckBox.Name = "Kurva_5_Visible_CheckBox"
        Me.Kurva_5_Visible_CheckBox.Size = New System.Drawing.Size(29, 17)
        Me.Kurva_5_Visible_CheckBox.TabIndex = 25
        Me.Kurva_5_Visible_CheckBox.Text = "I"
        Me.Kurva_5_Visible_CheckBox.UseVisualStyleBackColor = False
        '
        'Kurva_6_Visible_CheckBox
        '
        Me.Kurva_6_Visible_CheckBox.AutoSize = True
        Me.Kurva_6_Visible_CheckBox.BackColor = System.Drawing.Color.Purple
        Me.Kurva_6_Visible_CheckBox.Location = New System.Drawing.Point(121, 19)
        Me.Kurva_6_Visible_CheckBox.Name = "Kurva_6_Visible_CheckBox"
        Me.Kurva_6_Visible_CheckBox.Size = New System.Drawing.Size(34, 17)
        Me.Kurva_6_Visible_CheckBox.TabIndex = 26
        Me.Kurva_6_Visible_CheckBox.Text = "D"
        Me.Kurva_6_Visible_CheckBox.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RutnätAvPåToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(113, 26)
        '
        'RutnätAvPåToolStripMenuItem
        '
        Me.RutnätAvPåToolStripMenuItem.Name = "RutnätAvPåToolStripMenuItem"
        Me.RutnätAvPåToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.RutnätAvPåToolStripMenuItem.Text = "Rutnät "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Ramp Start"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(89, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Ramp Slut"
        '
        'RampStartTextBox
        '
        Me.RampStartTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampStartTextBox.Location = New System.Drawing.Point(10, 40)
        Me.RampStartTextBox.Name = "RampStartTextBox"
        Me.RampStartTextBox.Size = New System.Drawing.Size(51, 22)
        Me.RampStartTextBox.TabIndex = 48
        Me.RampStartTextBox.Text = "RampStartTextBox"
        Me.RampStartTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RampSlutTextBox
        '
        Me.RampSlutTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampSlutTextBox.Location = New System.Drawing.Point(92, 40)
        Me.RampSlutTextBox.Name = "RampSlutTextBox"
        Me.RampSlutTextBox.Size = New System.Drawing.Size(51, 22)
        Me.RampSlutTextBox.TabIndex = 49
        Me.RampSlutTextBox.Text = "RampSlutTextBox"
        Me.RampSlutTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StartButton
        '
        Me.StartButton.AutoSize = True
        Me.StartButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartButton.Location = New System.Drawing.Point(29, 76)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(80, 30)
        Me.StartButton.TabIndex = 51
        Me.StartButton.Text = "Start"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownButton.Location = New System.Drawing.Point(1030, 496)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(22, 36)
        Me.DownButton.TabIndex = 54
        Me.DownButton.Text = "DownButton"
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpButton.Location = New System.Drawing.Point(1030, 458)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(22, 36)
        Me.UpButton.TabIndex = 53
        Me.UpButton.Text = "UpButton"
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'RegOutStartTextBox
        '
        Me.RegOutStartTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegOutStartTextBox.Location = New System.Drawing.Point(1174, 506)
        Me.RegOutStartTextBox.Name = "RegOutStartTextBox"
        Me.RegOutStartTextBox.Size = New System.Drawing.Size(57, 24)
        Me.RegOutStartTextBox.TabIndex = 154
        Me.RegOutStartTextBox.Text = "RegOutStartTextBox"
        Me.RegOutStartTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(1171, 456)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 47)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "Regulator utsignal start"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegBörStartTextBox
        '
        Me.RegBörStartTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegBörStartTextBox.Location = New System.Drawing.Point(1099, 505)
        Me.RegBörStartTextBox.Name = "RegBörStartTextBox"
        Me.RegBörStartTextBox.Size = New System.Drawing.Size(57, 24)
        Me.RegBörStartTextBox.TabIndex = 152
        Me.RegBörStartTextBox.Text = "RegBörStartTextBox"
        Me.RegBörStartTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(1096, 455)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 47)
        Me.Label6.TabIndex = 151
        Me.Label6.Text = "Regulator börvärde start"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegPIDTimer
        '
        '
        'RegInfoTimer
        '
        '
        'DirRevButton
        '
        Me.DirRevButton.AutoSize = True
        Me.DirRevButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirRevButton.Location = New System.Drawing.Point(434, 17)
        Me.DirRevButton.Name = "DirRevButton"
        Me.DirRevButton.Size = New System.Drawing.Size(80, 30)
        Me.DirRevButton.TabIndex = 43
        Me.DirRevButton.Text = "Dir/Rev"
        Me.DirRevButton.UseVisualStyleBackColor = True
        '
        'DfilterLabel
        '
        Me.DfilterLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DfilterLabel.Location = New System.Drawing.Point(77, 38)
        Me.DfilterLabel.Name = "DfilterLabel"
        Me.DfilterLabel.Size = New System.Drawing.Size(61, 26)
        Me.DfilterLabel.TabIndex = 54
        Me.DfilterLabel.Text = "Dfilter"
        Me.DfilterLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(78, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 26)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "Dfilter"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DmaxTextBox
        '
        Me.DmaxTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DmaxTextBox.Location = New System.Drawing.Point(13, 42)
        Me.DmaxTextBox.Name = "DmaxTextBox"
        Me.DmaxTextBox.Size = New System.Drawing.Size(51, 22)
        Me.DmaxTextBox.TabIndex = 52
        Me.DmaxTextBox.Text = "TextBox2"
        Me.DmaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 26)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Dmax"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'D_TextBox
        '
        Me.D_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.D_TextBox.Location = New System.Drawing.Point(341, 41)
        Me.D_TextBox.Name = "D_TextBox"
        Me.D_TextBox.Size = New System.Drawing.Size(54, 22)
        Me.D_TextBox.TabIndex = 50
        Me.D_TextBox.Text = "D_TextBox"
        Me.D_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'I_TextBox
        '
        Me.I_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.I_TextBox.Location = New System.Drawing.Point(256, 41)
        Me.I_TextBox.Name = "I_TextBox"
        Me.I_TextBox.Size = New System.Drawing.Size(58, 22)
        Me.I_TextBox.TabIndex = 49
        Me.I_TextBox.Text = "I_TextBox"
        Me.I_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P_TextBox
        '
        Me.P_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P_TextBox.Location = New System.Drawing.Point(174, 41)
        Me.P_TextBox.Name = "P_TextBox"
        Me.P_TextBox.Size = New System.Drawing.Size(51, 22)
        Me.P_TextBox.TabIndex = 48
        Me.P_TextBox.Text = "P_TextBox"
        Me.P_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(338, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 24)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "D"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BiasSelectLabel
        '
        Me.BiasSelectLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BiasSelectLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BiasSelectLabel.Location = New System.Drawing.Point(256, 8)
        Me.BiasSelectLabel.Name = "BiasSelectLabel"
        Me.BiasSelectLabel.Size = New System.Drawing.Size(58, 26)
        Me.BiasSelectLabel.TabIndex = 46
        Me.BiasSelectLabel.Text = "I"
        Me.BiasSelectLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(191, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 26)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "P"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VerkställButton
        '
        Me.VerkställButton.AutoSize = True
        Me.VerkställButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerkställButton.Location = New System.Drawing.Point(538, 17)
        Me.VerkställButton.Name = "VerkställButton"
        Me.VerkställButton.Size = New System.Drawing.Size(80, 30)
        Me.VerkställButton.TabIndex = 44
        Me.VerkställButton.Text = "Verkställ"
        Me.VerkställButton.UseVisualStyleBackColor = True
        '
        'StapelPanel
        '
        Me.StapelPanel.AutoSize = True
        Me.StapelPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StapelPanel.Controls.Add(Me.DStapelLabel)
        Me.StapelPanel.Controls.Add(Me.SummaStapelLabel)
        Me.StapelPanel.Controls.Add(Me.DTeckenLabel)
        Me.StapelPanel.Controls.Add(Me.ITeckenLabel)
        Me.StapelPanel.Controls.Add(Me.IStapelLabel)
        Me.StapelPanel.Controls.Add(Me.PStapelLabel)
        Me.StapelPanel.Controls.Add(Me.SummaTeckenLabel)
        Me.StapelPanel.Controls.Add(Me.PTeckenLabel)
        Me.StapelPanel.Controls.Add(Me.SummaLabel)
        Me.StapelPanel.Controls.Add(Me.StapelMinLabel)
        Me.StapelPanel.Controls.Add(Me.StapelMaxLabel)
        Me.StapelPanel.Controls.Add(Me.DLabel)
        Me.StapelPanel.Controls.Add(Me.ILabel)
        Me.StapelPanel.Controls.Add(Me.PLabel)
        Me.StapelPanel.Controls.Add(Me.ZeroLabel)
        Me.StapelPanel.Controls.Add(Me.ShapeContainer2)
        Me.StapelPanel.Location = New System.Drawing.Point(131, 521)
        Me.StapelPanel.Name = "StapelPanel"
        Me.StapelPanel.Size = New System.Drawing.Size(260, 179)
        Me.StapelPanel.TabIndex = 162
        '
        'DStapelLabel
        '
        Me.DStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DStapelLabel.Location = New System.Drawing.Point(72, 12)
        Me.DStapelLabel.Name = "DStapelLabel"
        Me.DStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.DStapelLabel.TabIndex = 65
        '
        'SummaStapelLabel
        '
        Me.SummaStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SummaStapelLabel.Location = New System.Drawing.Point(58, 49)
        Me.SummaStapelLabel.Name = "SummaStapelLabel"
        Me.SummaStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.SummaStapelLabel.TabIndex = 64
        '
        'DTeckenLabel
        '
        Me.DTeckenLabel.AutoSize = True
        Me.DTeckenLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTeckenLabel.Location = New System.Drawing.Point(66, 155)
        Me.DTeckenLabel.Name = "DTeckenLabel"
        Me.DTeckenLabel.Size = New System.Drawing.Size(17, 15)
        Me.DTeckenLabel.TabIndex = 58
        Me.DTeckenLabel.Text = "D"
        Me.DTeckenLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ITeckenLabel
        '
        Me.ITeckenLabel.AutoSize = True
        Me.ITeckenLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ITeckenLabel.Location = New System.Drawing.Point(49, 152)
        Me.ITeckenLabel.Name = "ITeckenLabel"
        Me.ITeckenLabel.Size = New System.Drawing.Size(11, 15)
        Me.ITeckenLabel.TabIndex = 57
        Me.ITeckenLabel.Text = "I"
        Me.ITeckenLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'IStapelLabel
        '
        Me.IStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IStapelLabel.Location = New System.Drawing.Point(54, 82)
        Me.IStapelLabel.Name = "IStapelLabel"
        Me.IStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.IStapelLabel.TabIndex = 63
        '
        'PStapelLabel
        '
        Me.PStapelLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PStapelLabel.Location = New System.Drawing.Point(54, 99)
        Me.PStapelLabel.Name = "PStapelLabel"
        Me.PStapelLabel.Size = New System.Drawing.Size(31, 19)
        Me.PStapelLabel.TabIndex = 62
        '
        'SummaTeckenLabel
        '
        Me.SummaTeckenLabel.AutoSize = True
        Me.SummaTeckenLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaTeckenLabel.Location = New System.Drawing.Point(35, 118)
        Me.SummaTeckenLabel.Name = "SummaTeckenLabel"
        Me.SummaTeckenLabel.Size = New System.Drawing.Size(56, 15)
        Me.SummaTeckenLabel.TabIndex = 61
        Me.SummaTeckenLabel.Text = "Summa"
        Me.SummaTeckenLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PTeckenLabel
        '
        Me.PTeckenLabel.AutoSize = True
        Me.PTeckenLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTeckenLabel.Location = New System.Drawing.Point(4, 151)
        Me.PTeckenLabel.Name = "PTeckenLabel"
        Me.PTeckenLabel.Size = New System.Drawing.Size(16, 15)
        Me.PTeckenLabel.TabIndex = 56
        Me.PTeckenLabel.Text = "P"
        Me.PTeckenLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SummaLabel
        '
        Me.SummaLabel.AutoSize = True
        Me.SummaLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SummaLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SummaLabel.Location = New System.Drawing.Point(47, 88)
        Me.SummaLabel.Name = "SummaLabel"
        Me.SummaLabel.Size = New System.Drawing.Size(44, 15)
        Me.SummaLabel.TabIndex = 55
        Me.SummaLabel.Text = "Summa"
        Me.SummaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StapelMinLabel
        '
        Me.StapelMinLabel.Location = New System.Drawing.Point(13, 103)
        Me.StapelMinLabel.Name = "StapelMinLabel"
        Me.StapelMinLabel.Size = New System.Drawing.Size(35, 13)
        Me.StapelMinLabel.TabIndex = 45
        Me.StapelMinLabel.Text = "StapelMinLabel"
        Me.StapelMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StapelMaxLabel
        '
        Me.StapelMaxLabel.Location = New System.Drawing.Point(21, 13)
        Me.StapelMaxLabel.Name = "StapelMaxLabel"
        Me.StapelMaxLabel.Size = New System.Drawing.Size(35, 13)
        Me.StapelMaxLabel.TabIndex = 44
        Me.StapelMaxLabel.Text = "StapelMaxLabel"
        Me.StapelMaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DLabel
        '
        Me.DLabel.AutoSize = True
        Me.DLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLabel.Location = New System.Drawing.Point(72, 132)
        Me.DLabel.Name = "DLabel"
        Me.DLabel.Size = New System.Drawing.Size(17, 15)
        Me.DLabel.TabIndex = 52
        Me.DLabel.Text = "D"
        Me.DLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ILabel
        '
        Me.ILabel.AutoSize = True
        Me.ILabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ILabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ILabel.Location = New System.Drawing.Point(54, 132)
        Me.ILabel.Name = "ILabel"
        Me.ILabel.Size = New System.Drawing.Size(12, 15)
        Me.ILabel.TabIndex = 51
        Me.ILabel.Text = "I"
        Me.ILabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PLabel
        '
        Me.PLabel.AutoSize = True
        Me.PLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PLabel.Location = New System.Drawing.Point(28, 131)
        Me.PLabel.Name = "PLabel"
        Me.PLabel.Size = New System.Drawing.Size(16, 15)
        Me.PLabel.TabIndex = 50
        Me.PLabel.Text = "P"
        Me.PLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ZeroLabel
        '
        Me.ZeroLabel.Location = New System.Drawing.Point(46, 49)
        Me.ZeroLabel.Name = "ZeroLabel"
        Me.ZeroLabel.Size = New System.Drawing.Size(18, 13)
        Me.ZeroLabel.TabIndex = 46
        Me.ZeroLabel.Text = "0"
        Me.ZeroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.ZeroLineShape})
        Me.ShapeContainer2.Size = New System.Drawing.Size(258, 177)
        Me.ShapeContainer2.TabIndex = 66
        Me.ShapeContainer2.TabStop = False
        '
        'ZeroLineShape
        '
        Me.ZeroLineShape.Name = "ZeroLineShape"
        Me.ZeroLineShape.X1 = 16
        Me.ZeroLineShape.X2 = 101
        Me.ZeroLineShape.Y1 = 22
        Me.ZeroLineShape.Y2 = 22
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Kurva_2_Visible_CheckBox)
        Me.GroupBox1.Controls.Add(Me.Kurva_1_Visible_CheckBox)
        Me.GroupBox1.Controls.Add(Me.Kurva_3_Visible_CheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 51)
        Me.GroupBox1.TabIndex = 166
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vänster Y-skala"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Kurva_5_Visible_CheckBox)
        Me.GroupBox2.Controls.Add(Me.Kurva_4_Visible_CheckBox)
        Me.GroupBox2.Controls.Add(Me.Kurva_6_Visible_CheckBox)
        Me.GroupBox2.Location = New System.Drawing.Point(202, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 51)
        Me.GroupBox2.TabIndex = 167
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Höger Y-skala"
        '
        'RadioButtonRamp
        '
        Me.RadioButtonRamp.AutoSize = True
        Me.RadioButtonRamp.Location = New System.Drawing.Point(13, 19)
        Me.RadioButtonRamp.Name = "RadioButtonRamp"
        Me.RadioButtonRamp.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonRamp.TabIndex = 169
        Me.RadioButtonRamp.TabStop = True
        Me.RadioButtonRamp.Text = "Ramp"
        Me.RadioButtonRamp.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButtonSinus)
        Me.GroupBox3.Controls.Add(Me.RadioButtonRamp)
        Me.GroupBox3.Location = New System.Drawing.Point(172, 27)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(150, 67)
        Me.GroupBox3.TabIndex = 170
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Val av ärvärdessimulering"
        '
        'RadioButtonSinus
        '
        Me.RadioButtonSinus.AutoSize = True
        Me.RadioButtonSinus.Location = New System.Drawing.Point(13, 42)
        Me.RadioButtonSinus.Name = "RadioButtonSinus"
        Me.RadioButtonSinus.Size = New System.Drawing.Size(78, 17)
        Me.RadioButtonSinus.TabIndex = 170
        Me.RadioButtonSinus.TabStop = True
        Me.RadioButtonSinus.Text = "Sinuskurva"
        Me.RadioButtonSinus.UseVisualStyleBackColor = True
        '
        'SinusWaveLengthTextBox
        '
        Me.SinusWaveLengthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinusWaveLengthTextBox.Location = New System.Drawing.Point(229, 133)
        Me.SinusWaveLengthTextBox.Name = "SinusWaveLengthTextBox"
        Me.SinusWaveLengthTextBox.Size = New System.Drawing.Size(51, 22)
        Me.SinusWaveLengthTextBox.TabIndex = 174
        Me.SinusWaveLengthTextBox.Text = "SinusWaveLengthTextBox"
        Me.SinusWaveLengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SinusAmplitudeTextBox
        '
        Me.SinusAmplitudeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinusAmplitudeTextBox.Location = New System.Drawing.Point(147, 133)
        Me.SinusAmplitudeTextBox.Name = "SinusAmplitudeTextBox"
        Me.SinusAmplitudeTextBox.Size = New System.Drawing.Size(51, 22)
        Me.SinusAmplitudeTextBox.TabIndex = 173
        Me.SinusAmplitudeTextBox.Text = "SinusAplitudeTextBox"
        Me.SinusAmplitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(226, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 172
        Me.Label3.Text = "Våglängd [S]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(144, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 171
        Me.Label4.Text = "Amplitud [%]"
        '
        'SinusOffsetTextBox
        '
        Me.SinusOffsetTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SinusOffsetTextBox.Location = New System.Drawing.Point(304, 132)
        Me.SinusOffsetTextBox.Name = "SinusOffsetTextBox"
        Me.SinusOffsetTextBox.Size = New System.Drawing.Size(51, 22)
        Me.SinusOffsetTextBox.TabIndex = 176
        Me.SinusOffsetTextBox.Text = "SinusOffsetTextBox"
        Me.SinusOffsetTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(301, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 175
        Me.Label5.Text = "Offset [%]"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ScooterCheckBox)
        Me.Panel1.Controls.Add(Me.DLineCheckBox)
        Me.Panel1.Controls.Add(Me.SinusOffsetTextBox)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.SinusWaveLengthTextBox)
        Me.Panel1.Controls.Add(Me.RampStartTextBox)
        Me.Panel1.Controls.Add(Me.SinusAmplitudeTextBox)
        Me.Panel1.Controls.Add(Me.RampSlutTextBox)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.StartButton)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(909, 548)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(378, 170)
        Me.Panel1.TabIndex = 177
        '
        'ScooterCheckBox
        '
        Me.ScooterCheckBox.AutoSize = True
        Me.ScooterCheckBox.Enabled = False
        Me.ScooterCheckBox.Location = New System.Drawing.Point(10, 142)
        Me.ScooterCheckBox.Name = "ScooterCheckBox"
        Me.ScooterCheckBox.Size = New System.Drawing.Size(73, 17)
        Me.ScooterCheckBox.TabIndex = 178
        Me.ScooterCheckBox.Text = "Visa Linjal"
        Me.ScooterCheckBox.UseVisualStyleBackColor = True
        '
        'DLineCheckBox
        '
        Me.DLineCheckBox.AutoSize = True
        Me.DLineCheckBox.Location = New System.Drawing.Point(10, 119)
        Me.DLineCheckBox.Name = "DLineCheckBox"
        Me.DLineCheckBox.Size = New System.Drawing.Size(107, 17)
        Me.DLineCheckBox.TabIndex = 177
        Me.DLineCheckBox.Text = "Visa Derivatalinje"
        Me.DLineCheckBox.UseVisualStyleBackColor = True
        '
        'DInfoPanel
        '
        Me.DInfoPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DInfoPanel.BackgroundImage = My.Resources.Resources.D_funktion_BW
        Me.DInfoPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DInfoPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DInfoPanel.Controls.Add(Me.DduFinalLabel)
        Me.DInfoPanel.Controls.Add(Me.DFltTidLabel)
        Me.DInfoPanel.Controls.Add(Me.DDUnfilteredLabel)
        Me.DInfoPanel.Controls.Add(Me.DduAfterGainLabel)
        Me.DInfoPanel.Controls.Add(Me.DTidLabel)
        Me.DInfoPanel.Controls.Add(Me.GainLabel)
        Me.DInfoPanel.Controls.Add(Me.LutLabel)
        Me.DInfoPanel.Location = New System.Drawing.Point(107, 197)
        Me.DInfoPanel.Name = "DInfoPanel"
        Me.DInfoPanel.Size = New System.Drawing.Size(570, 123)
        Me.DInfoPanel.TabIndex = 185
        '
        'DduFinalLabel
        '
        Me.DduFinalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DduFinalLabel.Location = New System.Drawing.Point(512, 50)
        Me.DduFinalLabel.Name = "DduFinalLabel"
        Me.DduFinalLabel.Size = New System.Drawing.Size(46, 18)
        Me.DduFinalLabel.TabIndex = 24
        Me.DduFinalLabel.Text = "DduFinalLabel"
        Me.DduFinalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DFltTidLabel
        '
        Me.DFltTidLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DFltTidLabel.Location = New System.Drawing.Point(363, 93)
        Me.DFltTidLabel.Name = "DFltTidLabel"
        Me.DFltTidLabel.Size = New System.Drawing.Size(142, 18)
        Me.DFltTidLabel.TabIndex = 23
        Me.DFltTidLabel.Text = "DFltTidLabel"
        Me.DFltTidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DDUnfilteredLabel
        '
        Me.DDUnfilteredLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DDUnfilteredLabel.Location = New System.Drawing.Point(317, 50)
        Me.DDUnfilteredLabel.Name = "DDUnfilteredLabel"
        Me.DDUnfilteredLabel.Size = New System.Drawing.Size(57, 18)
        Me.DDUnfilteredLabel.TabIndex = 22
        Me.DDUnfilteredLabel.Text = "DDUnfilteredLabel"
        Me.DDUnfilteredLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DduAfterGainLabel
        '
        Me.DduAfterGainLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DduAfterGainLabel.Location = New System.Drawing.Point(152, 50)
        Me.DduAfterGainLabel.Name = "DduAfterGainLabel"
        Me.DduAfterGainLabel.Size = New System.Drawing.Size(57, 18)
        Me.DduAfterGainLabel.TabIndex = 21
        Me.DduAfterGainLabel.Text = "DduAfterGainLabel"
        Me.DduAfterGainLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DTidLabel
        '
        Me.DTidLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTidLabel.Location = New System.Drawing.Point(215, 93)
        Me.DTidLabel.Name = "DTidLabel"
        Me.DTidLabel.Size = New System.Drawing.Size(96, 18)
        Me.DTidLabel.TabIndex = 20
        Me.DTidLabel.Text = "DTidLabel"
        Me.DTidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GainLabel
        '
        Me.GainLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GainLabel.Location = New System.Drawing.Point(64, 93)
        Me.GainLabel.Name = "GainLabel"
        Me.GainLabel.Size = New System.Drawing.Size(74, 18)
        Me.GainLabel.TabIndex = 19
        Me.GainLabel.Text = "GainLabel"
        Me.GainLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LutLabel
        '
        Me.LutLabel.AutoSize = True
        Me.LutLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LutLabel.Location = New System.Drawing.Point(3, 50)
        Me.LutLabel.Name = "LutLabel"
        Me.LutLabel.Size = New System.Drawing.Size(63, 18)
        Me.LutLabel.TabIndex = 18
        Me.LutLabel.Text = "LutLabel"
        Me.LutLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DInfoPanelTimer
        '
        '
        'PIDSettingsPanel
        '
        Me.PIDSettingsPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PIDSettingsPanel.Controls.Add(Me.Label1)
        Me.PIDSettingsPanel.Controls.Add(Me.VerkställButton)
        Me.PIDSettingsPanel.Controls.Add(Me.Label10)
        Me.PIDSettingsPanel.Controls.Add(Me.BiasSelectLabel)
        Me.PIDSettingsPanel.Controls.Add(Me.Label8)
        Me.PIDSettingsPanel.Controls.Add(Me.P_TextBox)
        Me.PIDSettingsPanel.Controls.Add(Me.DirRevButton)
        Me.PIDSettingsPanel.Controls.Add(Me.I_TextBox)
        Me.PIDSettingsPanel.Controls.Add(Me.DfilterLabel)
        Me.PIDSettingsPanel.Controls.Add(Me.D_TextBox)
        Me.PIDSettingsPanel.Controls.Add(Me.Label2)
        Me.PIDSettingsPanel.Controls.Add(Me.DmaxTextBox)
        Me.PIDSettingsPanel.Location = New System.Drawing.Point(525, 12)
        Me.PIDSettingsPanel.Name = "PIDSettingsPanel"
        Me.PIDSettingsPanel.Size = New System.Drawing.Size(648, 75)
        Me.PIDSettingsPanel.TabIndex = 187
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(398, 45)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(101, 27)
        Me.PrintButton.TabIndex = 188
        Me.PrintButton.Text = "Bildskärmskopia"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'Label_aktiva_parametrar
        '
        Me.Label_aktiva_parametrar.Location = New System.Drawing.Point(1079, 219)
        Me.Label_aktiva_parametrar.Name = "Label_aktiva_parametrar"
        Me.Label_aktiva_parametrar.Size = New System.Drawing.Size(143, 47)
        Me.Label_aktiva_parametrar.TabIndex = 190
        Me.Label_aktiva_parametrar.Text = "Label_aktiva_parametrar"
        Me.Label_aktiva_parametrar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_aktiva_paramvärden_values
        '
        Me.Label_aktiva_paramvärden_values.Location = New System.Drawing.Point(1079, 278)
        Me.Label_aktiva_paramvärden_values.Name = "Label_aktiva_paramvärden_values"
        Me.Label_aktiva_paramvärden_values.Size = New System.Drawing.Size(143, 47)
        Me.Label_aktiva_paramvärden_values.TabIndex = 191
        Me.Label_aktiva_paramvärden_values.Text = "Label_aktiva_paramvärden_values"
        Me.Label_aktiva_paramvärden_values.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PidUserChartControl11
        '
        Me.PidUserChartControl11.Location = New System.Drawing.Point(22, 82)
        Me.PidUserChartControl11.Name = "PidUserChartControl11"
        Me.PidUserChartControl11.Size = New System.Drawing.Size(1007, 432)
        Me.PidUserChartControl11.TabIndex = 3
        '
        'PIDTestFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1299, 730)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_aktiva_paramvärden_values)
        Me.Controls.Add(Me.Label_aktiva_parametrar)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.PIDSettingsPanel)
        Me.Controls.Add(Me.DInfoPanel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StapelPanel)
        Me.Controls.Add(Me.RegOutStartTextBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.RegBörStartTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.SetupButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.RegInfoPanel)
        Me.Controls.Add(Me.PidUserChartControl11)
        Me.Controls.Add(Me.CloseButton)
        Me.IsMdiContainer = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PIDTestFormulär"
        Me.Text = "PIDTestForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.RegInfoPanel.ResumeLayout(False)
        Me.RegInfoPanel.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StapelPanel.ResumeLayout(False)
        Me.StapelPanel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.DInfoPanel.ResumeLayout(False)
        Me.DInfoPanel.PerformLayout()
        Me.PIDSettingsPanel.ResumeLayout(False)
        Me.PIDSettingsPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
