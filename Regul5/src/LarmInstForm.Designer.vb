<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LarmInstForm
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FontTextLabel = New System.Windows.Forms.Label()
        Me.ColorEttLabel = New System.Windows.Forms.Label()
        Me.ColorBGLabel = New System.Windows.Forms.Label()
        Me.ColorTvåLabel = New System.Windows.Forms.Label()
        Me.ColorRNLabel = New System.Windows.Forms.Label()
        Me.ColorTreLabel = New System.Windows.Forms.Label()
        Me.L_list_textbox = New System.Windows.Forms.TextBox()
        Me.LarmAutoCheck = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.AvbrytButton = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SoundUsedCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SoundFileTextBox = New System.Windows.Forms.TextBox()
        Me.SoundLengthTextBox = New System.Windows.Forms.TextBox()
        Me.SoundVolumeTextBox = New System.Windows.Forms.TextBox()
        Me.SoundRepeatCheckBox = New System.Windows.Forms.CheckBox()
        Me.TestButton = New System.Windows.Forms.Button()
        Me.StopButton = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SoundTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LarmToBTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SupressTimeTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(45, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 31)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Font"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(231, 16)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 31)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Färg nytt larm"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(375, 16)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 31)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Bakgrundsfärg"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(231, 92)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 31)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Färg kvitterat larm"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(377, 92)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 31)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Färg rutnät"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(231, 172)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 31)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Färg gammalt larm"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(409, 233)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(172, 31)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Antal rader larmlista"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FontTextLabel
        '
        Me.FontTextLabel.AutoSize = True
        Me.FontTextLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FontTextLabel.Location = New System.Drawing.Point(49, 77)
        Me.FontTextLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FontTextLabel.Name = "FontTextLabel"
        Me.FontTextLabel.Size = New System.Drawing.Size(96, 18)
        Me.FontTextLabel.TabIndex = 7
        Me.FontTextLabel.Text = "FontTextLabel"
        Me.FontTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorEttLabel
        '
        Me.ColorEttLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorEttLabel.Location = New System.Drawing.Point(231, 47)
        Me.ColorEttLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColorEttLabel.Name = "ColorEttLabel"
        Me.ColorEttLabel.Size = New System.Drawing.Size(126, 30)
        Me.ColorEttLabel.TabIndex = 8
        Me.ColorEttLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorBGLabel
        '
        Me.ColorBGLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorBGLabel.Location = New System.Drawing.Point(381, 47)
        Me.ColorBGLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColorBGLabel.Name = "ColorBGLabel"
        Me.ColorBGLabel.Size = New System.Drawing.Size(126, 34)
        Me.ColorBGLabel.TabIndex = 9
        Me.ColorBGLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorTvåLabel
        '
        Me.ColorTvåLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorTvåLabel.Location = New System.Drawing.Point(231, 123)
        Me.ColorTvåLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColorTvåLabel.Name = "ColorTvåLabel"
        Me.ColorTvåLabel.Size = New System.Drawing.Size(126, 30)
        Me.ColorTvåLabel.TabIndex = 10
        Me.ColorTvåLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorRNLabel
        '
        Me.ColorRNLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorRNLabel.Location = New System.Drawing.Point(381, 123)
        Me.ColorRNLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColorRNLabel.Name = "ColorRNLabel"
        Me.ColorRNLabel.Size = New System.Drawing.Size(126, 30)
        Me.ColorRNLabel.TabIndex = 11
        Me.ColorRNLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ColorTreLabel
        '
        Me.ColorTreLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ColorTreLabel.Location = New System.Drawing.Point(231, 203)
        Me.ColorTreLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ColorTreLabel.Name = "ColorTreLabel"
        Me.ColorTreLabel.Size = New System.Drawing.Size(126, 30)
        Me.ColorTreLabel.TabIndex = 12
        Me.ColorTreLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_list_textbox
        '
        Me.L_list_textbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_list_textbox.Location = New System.Drawing.Point(432, 265)
        Me.L_list_textbox.Margin = New System.Windows.Forms.Padding(4)
        Me.L_list_textbox.Name = "L_list_textbox"
        Me.L_list_textbox.Size = New System.Drawing.Size(49, 26)
        Me.L_list_textbox.TabIndex = 1
        Me.L_list_textbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmAutoCheck
        '
        Me.LarmAutoCheck.AutoSize = True
        Me.LarmAutoCheck.Location = New System.Drawing.Point(237, 260)
        Me.LarmAutoCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.LarmAutoCheck.Name = "LarmAutoCheck"
        Me.LarmAutoCheck.Size = New System.Drawing.Size(99, 20)
        Me.LarmAutoCheck.TabIndex = 14
        Me.LarmAutoCheck.Text = "Storlek Auto"
        Me.LarmAutoCheck.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(29, 233)
        Me.OKButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(80, 38)
        Me.OKButton.TabIndex = 15
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(117, 233)
        Me.AvbrytButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(80, 38)
        Me.AvbrytButton.TabIndex = 16
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(620, 689)
        Me.ShapeContainer1.TabIndex = 17
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 29
        Me.LineShape1.X2 = 605
        Me.LineShape1.Y1 = 301
        Me.LineShape1.Y2 = 302
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(232, 314)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(184, 24)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Ljudsignal vid larm"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(32, 402)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 22)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Ljudfil"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SoundUsedCheckBox
        '
        Me.SoundUsedCheckBox.AutoSize = True
        Me.SoundUsedCheckBox.Location = New System.Drawing.Point(38, 320)
        Me.SoundUsedCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SoundUsedCheckBox.Name = "SoundUsedCheckBox"
        Me.SoundUsedCheckBox.Size = New System.Drawing.Size(107, 20)
        Me.SoundUsedCheckBox.TabIndex = 20
        Me.SoundUsedCheckBox.Text = "Ljud används"
        Me.SoundUsedCheckBox.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(35, 479)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(322, 22)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Längd på ljudsignal [S]. 0=Spela hela längden."
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(26, 554)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 22)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Volym 0-100%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SoundFileTextBox
        '
        Me.SoundFileTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoundFileTextBox.Location = New System.Drawing.Point(35, 428)
        Me.SoundFileTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SoundFileTextBox.Name = "SoundFileTextBox"
        Me.SoundFileTextBox.Size = New System.Drawing.Size(536, 26)
        Me.SoundFileTextBox.TabIndex = 23
        '
        'SoundLengthTextBox
        '
        Me.SoundLengthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoundLengthTextBox.Location = New System.Drawing.Point(38, 505)
        Me.SoundLengthTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SoundLengthTextBox.Name = "SoundLengthTextBox"
        Me.SoundLengthTextBox.Size = New System.Drawing.Size(74, 26)
        Me.SoundLengthTextBox.TabIndex = 24
        '
        'SoundVolumeTextBox
        '
        Me.SoundVolumeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoundVolumeTextBox.Location = New System.Drawing.Point(42, 580)
        Me.SoundVolumeTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SoundVolumeTextBox.Name = "SoundVolumeTextBox"
        Me.SoundVolumeTextBox.Size = New System.Drawing.Size(70, 26)
        Me.SoundVolumeTextBox.TabIndex = 25
        '
        'SoundRepeatCheckBox
        '
        Me.SoundRepeatCheckBox.AutoSize = True
        Me.SoundRepeatCheckBox.Location = New System.Drawing.Point(38, 361)
        Me.SoundRepeatCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SoundRepeatCheckBox.Name = "SoundRepeatCheckBox"
        Me.SoundRepeatCheckBox.Size = New System.Drawing.Size(227, 20)
        Me.SoundRepeatCheckBox.TabIndex = 26
        Me.SoundRepeatCheckBox.Text = "Repetera uppspelning av ljudfilen"
        Me.SoundRepeatCheckBox.UseVisualStyleBackColor = True
        '
        'TestButton
        '
        Me.TestButton.Location = New System.Drawing.Point(491, 314)
        Me.TestButton.Margin = New System.Windows.Forms.Padding(4)
        Me.TestButton.Name = "TestButton"
        Me.TestButton.Size = New System.Drawing.Size(80, 38)
        Me.TestButton.TabIndex = 27
        Me.TestButton.Text = "Testa"
        Me.TestButton.UseVisualStyleBackColor = True
        '
        'StopButton
        '
        Me.StopButton.Location = New System.Drawing.Point(491, 373)
        Me.StopButton.Margin = New System.Windows.Forms.Padding(4)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(80, 38)
        Me.StopButton.TabIndex = 28
        Me.StopButton.Text = "Stopp"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SoundTimer
        '
        '
        'LarmToBTextBox
        '
        Me.LarmToBTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LarmToBTextBox.Location = New System.Drawing.Point(38, 172)
        Me.LarmToBTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.LarmToBTextBox.Name = "LarmToBTextBox"
        Me.LarmToBTextBox.Size = New System.Drawing.Size(49, 26)
        Me.LarmToBTextBox.TabIndex = 29
        Me.LarmToBTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.LarmToBTextBox.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(25, 140)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(172, 31)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "B(xx) som sätts vid larm."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Visible = False
        '
        'SupressTimeTextBox
        '
        Me.SupressTimeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupressTimeTextBox.Location = New System.Drawing.Point(432, 204)
        Me.SupressTimeTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SupressTimeTextBox.Name = "SupressTimeTextBox"
        Me.SupressTimeTextBox.Size = New System.Drawing.Size(49, 26)
        Me.SupressTimeTextBox.TabIndex = 31
        Me.SupressTimeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(409, 153)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(172, 50)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Fördröjning vid start innan larmhanteringen  startar [S]"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(35, 650)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(487, 22)
        Me.CommentTextBox.TabIndex = 72
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(36, 634)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 16)
        Me.Label14.TabIndex = 71
        Me.Label14.Text = "Kommentar"
        '
        'LarmInstForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 689)
        Me.ControlBox = False
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.SupressTimeTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LarmToBTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.TestButton)
        Me.Controls.Add(Me.SoundRepeatCheckBox)
        Me.Controls.Add(Me.SoundVolumeTextBox)
        Me.Controls.Add(Me.SoundLengthTextBox)
        Me.Controls.Add(Me.SoundFileTextBox)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.SoundUsedCheckBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.LarmAutoCheck)
        Me.Controls.Add(Me.L_list_textbox)
        Me.Controls.Add(Me.ColorTreLabel)
        Me.Controls.Add(Me.ColorRNLabel)
        Me.Controls.Add(Me.ColorTvåLabel)
        Me.Controls.Add(Me.ColorBGLabel)
        Me.Controls.Add(Me.ColorEttLabel)
        Me.Controls.Add(Me.FontTextLabel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LarmInstForm"
        Me.Text = "Inställningar för larmfönster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents FontTextLabel As System.Windows.Forms.Label
    Friend WithEvents ColorEttLabel As System.Windows.Forms.Label
    Friend WithEvents ColorBGLabel As System.Windows.Forms.Label
    Friend WithEvents ColorTvåLabel As System.Windows.Forms.Label
    Friend WithEvents ColorRNLabel As System.Windows.Forms.Label
    Friend WithEvents ColorTreLabel As System.Windows.Forms.Label
    Friend WithEvents L_list_textbox As System.Windows.Forms.TextBox
    Friend WithEvents LarmAutoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SoundUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents SoundFileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SoundLengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SoundVolumeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SoundRepeatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TestButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SoundTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LarmToBTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents SupressTimeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
