<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikSprayFormulär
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
        Me.InfoPlaceLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.YPosTextBox = New System.Windows.Forms.TextBox()
        Me.XPosTextBox = New System.Windows.Forms.TextBox()
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DummyTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BottomWidthTextBox = New System.Windows.Forms.TextBox()
        Me.HöjdTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LeftButton = New System.Windows.Forms.Button()
        Me.RightButton = New System.Windows.Forms.Button()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TopWIdthIncButton = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TopWIdthDecButton = New System.Windows.Forms.Button()
        Me.TopWidthTextBox = New System.Windows.Forms.TextBox()
        Me.MaxlevelDecButton = New System.Windows.Forms.Button()
        Me.MaxLevelIncButton = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MaxLevelTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BottomIndexTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.IntensitetTextBox = New System.Windows.Forms.TextBox()
        Me.DropPanel = New System.Windows.Forms.Panel()
        Me.DroppHöjdTextBox = New System.Windows.Forms.TextBox()
        Me.DroppBreddTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox()
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(628, 284)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(628, 250)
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
        Me.GroupBox1.Controls.Add(Me.InfoPlaceLabel)
        Me.GroupBox1.Controls.Add(Me.LValueTextBox)
        Me.GroupBox1.Controls.Add(Me.AValueTextBox)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(131, 156)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "  Värde"
        '
        'InfoPlaceLabel
        '
        Me.InfoPlaceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPlaceLabel.ForeColor = System.Drawing.Color.Red
        Me.InfoPlaceLabel.Location = New System.Drawing.Point(-10, -3)
        Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(413, 140)
        Me.InfoPlaceLabel.TabIndex = 30
        Me.InfoPlaceLabel.Text = "InfoPlaceLabel"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(628, 215)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 6
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(167, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(151, 200)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Regulatornummer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "X-Pos pixels"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(108, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Y-Pos pixels"
        '
        'YPosTextBox
        '
        Me.YPosTextBox.Location = New System.Drawing.Point(121, 38)
        Me.YPosTextBox.Name = "YPosTextBox"
        Me.YPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.YPosTextBox.TabIndex = 3
        Me.YPosTextBox.Text = "YPosTextBox"
        Me.YPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPosTextBox
        '
        Me.XPosTextBox.Location = New System.Drawing.Point(40, 38)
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
        'DummyTextBox
        '
        Me.DummyTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.DummyTextBox.Location = New System.Drawing.Point(464, 183)
        Me.DummyTextBox.Name = "DummyTextBox"
        Me.DummyTextBox.Size = New System.Drawing.Size(24, 20)
        Me.DummyTextBox.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(422, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 27)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Färg Spray"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BottomWidthTextBox
        '
        Me.BottomWidthTextBox.Location = New System.Drawing.Point(22, 89)
        Me.BottomWidthTextBox.Name = "BottomWidthTextBox"
        Me.BottomWidthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BottomWidthTextBox.TabIndex = 18
        Me.BottomWidthTextBox.Text = "TextBox2"
        Me.BottomWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'HöjdTextBox
        '
        Me.HöjdTextBox.Location = New System.Drawing.Point(121, 89)
        Me.HöjdTextBox.Name = "HöjdTextBox"
        Me.HöjdTextBox.Size = New System.Drawing.Size(39, 20)
        Me.HöjdTextBox.TabIndex = 15
        Me.HöjdTextBox.Text = "TextBox3"
        Me.HöjdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(125, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Höjd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Bredd Undersida"
        '
        'LeftButton
        '
        Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LeftButton.Location = New System.Drawing.Point(6, 113)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(33, 23)
        Me.LeftButton.TabIndex = 22
        Me.LeftButton.Text = ChrW(&HF0DF)
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'RightButton
        '
        Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RightButton.Location = New System.Drawing.Point(45, 113)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(33, 23)
        Me.RightButton.TabIndex = 23
        Me.RightButton.Text = ChrW(&HF0E0)
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(166, 64)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(24, 33)
        Me.UpButton.TabIndex = 24
        Me.UpButton.Text = ChrW(&HF0E1)
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(166, 103)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(24, 33)
        Me.DownButton.TabIndex = 25
        Me.DownButton.Text = ChrW(&HF0E2)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TopWIdthIncButton)
        Me.GroupBox3.Controls.Add(Me.RightButton)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.YPosTextBox)
        Me.GroupBox3.Controls.Add(Me.DownButton)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.XPosTextBox)
        Me.GroupBox3.Controls.Add(Me.UpButton)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.TopWIdthDecButton)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.LeftButton)
        Me.GroupBox3.Controls.Add(Me.HöjdTextBox)
        Me.GroupBox3.Controls.Add(Me.TopWidthTextBox)
        Me.GroupBox3.Controls.Add(Me.BottomWidthTextBox)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 272)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(357, 148)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Spray Area"
        '
        'TopWIdthIncButton
        '
        Me.TopWIdthIncButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.TopWIdthIncButton.Location = New System.Drawing.Point(304, 113)
        Me.TopWIdthIncButton.Name = "TopWIdthIncButton"
        Me.TopWIdthIncButton.Size = New System.Drawing.Size(33, 23)
        Me.TopWIdthIncButton.TabIndex = 23
        Me.TopWIdthIncButton.Text = ChrW(&HF0E0)
        Me.TopWIdthIncButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(262, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Bredd Översida"
        '
        'TopWIdthDecButton
        '
        Me.TopWIdthDecButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.TopWIdthDecButton.Location = New System.Drawing.Point(265, 113)
        Me.TopWIdthDecButton.Name = "TopWIdthDecButton"
        Me.TopWIdthDecButton.Size = New System.Drawing.Size(33, 23)
        Me.TopWIdthDecButton.TabIndex = 22
        Me.TopWIdthDecButton.Text = ChrW(&HF0DF)
        Me.TopWIdthDecButton.UseVisualStyleBackColor = True
        '
        'TopWidthTextBox
        '
        Me.TopWidthTextBox.Location = New System.Drawing.Point(282, 89)
        Me.TopWidthTextBox.Name = "TopWidthTextBox"
        Me.TopWidthTextBox.Size = New System.Drawing.Size(39, 20)
        Me.TopWidthTextBox.TabIndex = 18
        Me.TopWidthTextBox.Text = "TopWidthTextBox"
        Me.TopWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MaxlevelDecButton
        '
        Me.MaxlevelDecButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MaxlevelDecButton.Location = New System.Drawing.Point(110, 124)
        Me.MaxlevelDecButton.Name = "MaxlevelDecButton"
        Me.MaxlevelDecButton.Size = New System.Drawing.Size(24, 33)
        Me.MaxlevelDecButton.TabIndex = 25
        Me.MaxlevelDecButton.Text = ChrW(&HF0E2)
        Me.MaxlevelDecButton.UseVisualStyleBackColor = True
        '
        'MaxLevelIncButton
        '
        Me.MaxLevelIncButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.MaxLevelIncButton.Location = New System.Drawing.Point(110, 85)
        Me.MaxLevelIncButton.Name = "MaxLevelIncButton"
        Me.MaxLevelIncButton.Size = New System.Drawing.Size(24, 33)
        Me.MaxLevelIncButton.TabIndex = 24
        Me.MaxLevelIncButton.Text = ChrW(&HF0E1)
        Me.MaxLevelIncButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(13, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 38)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = " Maxhöjd nivåstapel %"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MaxLevelTextBox
        '
        Me.MaxLevelTextBox.Location = New System.Drawing.Point(37, 107)
        Me.MaxLevelTextBox.Name = "MaxLevelTextBox"
        Me.MaxLevelTextBox.Size = New System.Drawing.Size(39, 20)
        Me.MaxLevelTextBox.TabIndex = 15
        Me.MaxLevelTextBox.Text = "MaxLevelTextBox"
        Me.MaxLevelTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(408, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(93, 128)
        Me.Panel1.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 17)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "A-Värde för bottennivå"
        Me.Label1.UseCompatibleTextRendering = True
        '
        'BottomIndexTextBox
        '
        Me.BottomIndexTextBox.Location = New System.Drawing.Point(41, 41)
        Me.BottomIndexTextBox.Name = "BottomIndexTextBox"
        Me.BottomIndexTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BottomIndexTextBox.TabIndex = 33
        Me.BottomIndexTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.BottomIndexTextBox)
        Me.GroupBox4.Controls.Add(Me.MaxlevelDecButton)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.MaxLevelTextBox)
        Me.GroupBox4.Controls.Add(Me.MaxLevelIncButton)
        Me.GroupBox4.Location = New System.Drawing.Point(408, 215)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(189, 168)
        Me.GroupBox4.TabIndex = 35
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Bottennivå"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.IntensitetTextBox)
        Me.GroupBox5.Controls.Add(Me.DropPanel)
        Me.GroupBox5.Controls.Add(Me.DroppHöjdTextBox)
        Me.GroupBox5.Controls.Add(Me.DroppBreddTextBox)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Location = New System.Drawing.Point(518, 44)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(177, 165)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Droppform"
        '
        'IntensitetTextBox
        '
        Me.IntensitetTextBox.Location = New System.Drawing.Point(122, 88)
        Me.IntensitetTextBox.Name = "IntensitetTextBox"
        Me.IntensitetTextBox.Size = New System.Drawing.Size(37, 20)
        Me.IntensitetTextBox.TabIndex = 4
        Me.IntensitetTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DropPanel
        '
        Me.DropPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DropPanel.Location = New System.Drawing.Point(44, 116)
        Me.DropPanel.Name = "DropPanel"
        Me.DropPanel.Size = New System.Drawing.Size(46, 43)
        Me.DropPanel.TabIndex = 3
        '
        'DroppHöjdTextBox
        '
        Me.DroppHöjdTextBox.Location = New System.Drawing.Point(67, 88)
        Me.DroppHöjdTextBox.Name = "DroppHöjdTextBox"
        Me.DroppHöjdTextBox.Size = New System.Drawing.Size(37, 20)
        Me.DroppHöjdTextBox.TabIndex = 2
        Me.DroppHöjdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DroppBreddTextBox
        '
        Me.DroppBreddTextBox.Location = New System.Drawing.Point(24, 88)
        Me.DroppBreddTextBox.Name = "DroppBreddTextBox"
        Me.DroppBreddTextBox.Size = New System.Drawing.Size(37, 20)
        Me.DroppBreddTextBox.TabIndex = 1
        Me.DroppBreddTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(19, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 20)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Bredd    Höjd           Intensitet"
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(22, 439)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 45
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 423)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Kommentar"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel2.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel2.Location = New System.Drawing.Point(22, 201)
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
        'GrafikSprayFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DummyTextBox)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrafikSprayFormulär"
        Me.Text = "GrafikSprayFormulär"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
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
    Friend WithEvents DummyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BottomWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HöjdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents InfoPlaceLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TopWIdthIncButton As System.Windows.Forms.Button
    Friend WithEvents MaxlevelDecButton As System.Windows.Forms.Button
    Friend WithEvents MaxLevelIncButton As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TopWIdthDecButton As System.Windows.Forms.Button
    Friend WithEvents MaxLevelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TopWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BottomIndexTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DroppHöjdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DroppBreddTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DropPanel As System.Windows.Forms.Panel
    Friend WithEvents IntensitetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox

End Class
