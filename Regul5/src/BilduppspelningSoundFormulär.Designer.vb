<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SoundSetupFormulär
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
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BStartTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FileTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.RepeatCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SoundTimeTextBox = New System.Windows.Forms.TextBox()
        Me.TimerIntervalTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BStopTextBox = New System.Windows.Forms.TextBox()
        Me.AlwaysCheckBox = New System.Windows.Forms.CheckBox()
        Me.VolumeTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StopButton = New System.Windows.Forms.Button()
        Me.BStopResetCheckBox = New System.Windows.Forms.CheckBox()
        Me.BStartResetCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.AVolymTextBox = New System.Windows.Forms.TextBox()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.BytBildStopCheckBox = New System.Windows.Forms.CheckBox()
        Me.SoundLengthLabel = New System.Windows.Forms.Label()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(338, 132)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(338, 98)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(67, 28)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(338, 63)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 6
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(85, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(1, 20)
        Me.TextBox1.TabIndex = 14
        '
        'BStartTextBox
        '
        Me.BStartTextBox.Location = New System.Drawing.Point(32, 194)
        Me.BStartTextBox.Name = "BStartTextBox"
        Me.BStartTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BStartTextBox.TabIndex = 3
        Me.BStartTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 177)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "B-Värde för start av uppspelning"
        '
        'FileTextBox
        '
        Me.FileTextBox.Location = New System.Drawing.Point(13, 30)
        Me.FileTextBox.Name = "FileTextBox"
        Me.FileTextBox.Size = New System.Drawing.Size(332, 20)
        Me.FileTextBox.TabIndex = 29
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 20)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Ljudfil"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StartButton
        '
        Me.StartButton.Location = New System.Drawing.Point(338, 239)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(67, 25)
        Me.StartButton.TabIndex = 32
        Me.StartButton.Text = "Testa"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'RepeatCheckBox
        '
        Me.RepeatCheckBox.Location = New System.Drawing.Point(149, 81)
        Me.RepeatCheckBox.Name = "RepeatCheckBox"
        Me.RepeatCheckBox.Size = New System.Drawing.Size(130, 17)
        Me.RepeatCheckBox.TabIndex = 33
        Me.RepeatCheckBox.Text = "Repetera uppspelning"
        Me.RepeatCheckBox.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Uppspelningstid [S]"
        Me.Label9.Visible = False
        '
        'SoundTimeTextBox
        '
        Me.SoundTimeTextBox.Location = New System.Drawing.Point(27, 81)
        Me.SoundTimeTextBox.Name = "SoundTimeTextBox"
        Me.SoundTimeTextBox.Size = New System.Drawing.Size(39, 20)
        Me.SoundTimeTextBox.TabIndex = 35
        Me.SoundTimeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SoundTimeTextBox.Visible = False
        '
        'TimerIntervalTextBox
        '
        Me.TimerIntervalTextBox.Location = New System.Drawing.Point(27, 123)
        Me.TimerIntervalTextBox.Name = "TimerIntervalTextBox"
        Me.TimerIntervalTextBox.Size = New System.Drawing.Size(39, 20)
        Me.TimerIntervalTextBox.TabIndex = 38
        Me.TimerIntervalTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TimerIntervalTextBox.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Tidsupplösning [S]"
        Me.Label10.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(181, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "B-Värde för stopp av uppspelning"
        '
        'BStopTextBox
        '
        Me.BStopTextBox.Location = New System.Drawing.Point(196, 196)
        Me.BStopTextBox.Name = "BStopTextBox"
        Me.BStopTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BStopTextBox.TabIndex = 39
        Me.BStopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AlwaysCheckBox
        '
        Me.AlwaysCheckBox.Location = New System.Drawing.Point(20, 81)
        Me.AlwaysCheckBox.Name = "AlwaysCheckBox"
        Me.AlwaysCheckBox.Size = New System.Drawing.Size(111, 17)
        Me.AlwaysCheckBox.TabIndex = 41
        Me.AlwaysCheckBox.Text = "Spela direkt. "
        Me.AlwaysCheckBox.UseVisualStyleBackColor = True
        '
        'VolumeTextBox
        '
        Me.VolumeTextBox.Location = New System.Drawing.Point(32, 287)
        Me.VolumeTextBox.Name = "VolumeTextBox"
        Me.VolumeTextBox.Size = New System.Drawing.Size(39, 20)
        Me.VolumeTextBox.TabIndex = 43
        Me.VolumeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(17, 271)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Fast volym 0 - 100 %"
        '
        'StopButton
        '
        Me.StopButton.Location = New System.Drawing.Point(337, 271)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(67, 25)
        Me.StopButton.TabIndex = 44
        Me.StopButton.Text = "Stopp"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'BStopResetCheckBox
        '
        Me.BStopResetCheckBox.Location = New System.Drawing.Point(184, 222)
        Me.BStopResetCheckBox.Name = "BStopResetCheckBox"
        Me.BStopResetCheckBox.Size = New System.Drawing.Size(125, 17)
        Me.BStopResetCheckBox.TabIndex = 45
        Me.BStopResetCheckBox.Text = "Reset av stoppsignal"
        Me.BStopResetCheckBox.UseVisualStyleBackColor = True
        '
        'BStartResetCheckBox
        '
        Me.BStartResetCheckBox.Location = New System.Drawing.Point(12, 222)
        Me.BStartResetCheckBox.Name = "BStartResetCheckBox"
        Me.BStartResetCheckBox.Size = New System.Drawing.Size(119, 17)
        Me.BStartResetCheckBox.TabIndex = 46
        Me.BStartResetCheckBox.Text = "Reset av startsignal"
        Me.BStartResetCheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(134, 271)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(147, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "A-Värde för styrning av volym."
        '
        'AVolymTextBox
        '
        Me.AVolymTextBox.Location = New System.Drawing.Point(149, 288)
        Me.AVolymTextBox.Name = "AVolymTextBox"
        Me.AVolymTextBox.Size = New System.Drawing.Size(39, 20)
        Me.AVolymTextBox.TabIndex = 47
        Me.AVolymTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'BytBildStopCheckBox
        '
        Me.BytBildStopCheckBox.Location = New System.Drawing.Point(149, 123)
        Me.BytBildStopCheckBox.Name = "BytBildStopCheckBox"
        Me.BytBildStopCheckBox.Size = New System.Drawing.Size(154, 17)
        Me.BytBildStopCheckBox.TabIndex = 50
        Me.BytBildStopCheckBox.Text = "Stoppa ljud vid bildbyte"
        Me.BytBildStopCheckBox.UseVisualStyleBackColor = True
        Me.BytBildStopCheckBox.Visible = False
        '
        'SoundLengthLabel
        '
        Me.SoundLengthLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SoundLengthLabel.Location = New System.Drawing.Point(119, 328)
        Me.SoundLengthLabel.Name = "SoundLengthLabel"
        Me.SoundLengthLabel.Size = New System.Drawing.Size(184, 26)
        Me.SoundLengthLabel.TabIndex = 51
        Me.SoundLengthLabel.Text = "SoundLengthLabel"
        Me.SoundLengthLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SoundSetupFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 363)
        Me.ControlBox = False
        Me.Controls.Add(Me.SoundLengthLabel)
        Me.Controls.Add(Me.BytBildStopCheckBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.AVolymTextBox)
        Me.Controls.Add(Me.BStartResetCheckBox)
        Me.Controls.Add(Me.BStopResetCheckBox)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.VolumeTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AlwaysCheckBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BStopTextBox)
        Me.Controls.Add(Me.TimerIntervalTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.SoundTimeTextBox)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.RepeatCheckBox)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.FileTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BStartTextBox)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SoundSetupFormulär"
        Me.Text = "SoundFormulär"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BStartTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents RepeatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SoundTimeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TimerIntervalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BStopTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AlwaysCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents VolumeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents BStopResetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BStartResetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents AVolymTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents BytBildStopCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SoundLengthLabel As System.Windows.Forms.Label

End Class
