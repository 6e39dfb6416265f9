<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HMeny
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
        Me.RectangleShapeLeft = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShapeTop = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShapeRight = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShapeBottom = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Shape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Shape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.WelcomeLabel = New System.Windows.Forms.Label()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.GetConfigButton = New System.Windows.Forms.Button()
        Me.SettingsButton = New System.Windows.Forms.Button()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.ConfigViewButton = New System.Windows.Forms.Button()
        Me.ConfigBlockButton = New System.Windows.Forms.Button()
        Me.PID_Button = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ExitTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RectangleShapeLeft
        '
        Me.RectangleShapeLeft.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeLeft.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeLeft.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeLeft.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeLeft.Location = New System.Drawing.Point(36, 213)
        Me.RectangleShapeLeft.Name = "RectangleShapeLeft"
        Me.RectangleShapeLeft.Size = New System.Drawing.Size(40, 305)
        '
        'RectangleShapeTop
        '
        Me.RectangleShapeTop.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeTop.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeTop.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeTop.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeTop.Location = New System.Drawing.Point(399, 8)
        Me.RectangleShapeTop.Name = "RectangleShapeTop"
        Me.RectangleShapeTop.Size = New System.Drawing.Size(551, 22)
        '
        'RectangleShapeRight
        '
        Me.RectangleShapeRight.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeRight.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeRight.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeRight.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeRight.Location = New System.Drawing.Point(1297, 369)
        Me.RectangleShapeRight.Name = "RectangleShapeRight"
        Me.RectangleShapeRight.Size = New System.Drawing.Size(40, 305)
        '
        'RectangleShapeBottom
        '
        Me.RectangleShapeBottom.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeBottom.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeBottom.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeBottom.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeBottom.Location = New System.Drawing.Point(427, 771)
        Me.RectangleShapeBottom.Name = "RectangleShapeBottom"
        Me.RectangleShapeBottom.Size = New System.Drawing.Size(551, 22)
        '
        'Shape4
        '
        Me.Shape4.BorderColor = System.Drawing.Color.White
        Me.Shape4.Location = New System.Drawing.Point(1068, 498)
        Me.Shape4.Name = "Shape4"
        Me.Shape4.Size = New System.Drawing.Size(144, 102)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Shape3, Me.Shape4, Me.RectangleShapeBottom, Me.RectangleShapeRight, Me.RectangleShapeTop, Me.RectangleShapeLeft})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1392, 809)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        'Shape3
        '
        Me.Shape3.BorderColor = System.Drawing.Color.White
        Me.Shape3.Location = New System.Drawing.Point(975, 352)
        Me.Shape3.Name = "Shape3"
        Me.Shape3.Size = New System.Drawing.Size(251, 102)
        '
        'WelcomeLabel
        '
        Me.WelcomeLabel.AutoSize = True
        Me.WelcomeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WelcomeLabel.ForeColor = System.Drawing.Color.White
        Me.WelcomeLabel.Location = New System.Drawing.Point(458, 42)
        Me.WelcomeLabel.Name = "WelcomeLabel"
        Me.WelcomeLabel.Size = New System.Drawing.Size(354, 55)
        Me.WelcomeLabel.TabIndex = 5
        Me.WelcomeLabel.Text = "WelcomeLabel"
        '
        'VersionLabel
        '
        Me.VersionLabel.AutoSize = True
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.White
        Me.VersionLabel.Location = New System.Drawing.Point(485, 97)
        Me.VersionLabel.Name = "VersionLabel"
        Me.VersionLabel.Size = New System.Drawing.Size(317, 55)
        Me.VersionLabel.TabIndex = 6
        Me.VersionLabel.Text = "VersionLabel"
        '
        'GetConfigButton
        '
        Me.GetConfigButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetConfigButton.Location = New System.Drawing.Point(495, 232)
        Me.GetConfigButton.Name = "GetConfigButton"
        Me.GetConfigButton.Size = New System.Drawing.Size(266, 59)
        Me.GetConfigButton.TabIndex = 7
        Me.GetConfigButton.Text = "GetConfigButton"
        Me.GetConfigButton.UseVisualStyleBackColor = True
        '
        'SettingsButton
        '
        Me.SettingsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsButton.Location = New System.Drawing.Point(495, 307)
        Me.SettingsButton.Name = "SettingsButton"
        Me.SettingsButton.Size = New System.Drawing.Size(266, 59)
        Me.SettingsButton.TabIndex = 8
        Me.SettingsButton.Text = "SettingsButton"
        Me.SettingsButton.UseVisualStyleBackColor = True
        '
        'StartButton
        '
        Me.StartButton.Enabled = False
        Me.StartButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartButton.Location = New System.Drawing.Point(495, 372)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(266, 59)
        Me.StartButton.TabIndex = 9
        Me.StartButton.Text = "StartButton"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'ConfigViewButton
        '
        Me.ConfigViewButton.Enabled = False
        Me.ConfigViewButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigViewButton.Location = New System.Drawing.Point(495, 437)
        Me.ConfigViewButton.Name = "ConfigViewButton"
        Me.ConfigViewButton.Size = New System.Drawing.Size(266, 59)
        Me.ConfigViewButton.TabIndex = 10
        Me.ConfigViewButton.Text = "ConfigViewButton"
        Me.ConfigViewButton.UseVisualStyleBackColor = True
        '
        'ConfigBlockButton
        '
        Me.ConfigBlockButton.Enabled = False
        Me.ConfigBlockButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigBlockButton.Location = New System.Drawing.Point(495, 502)
        Me.ConfigBlockButton.Name = "ConfigBlockButton"
        Me.ConfigBlockButton.Size = New System.Drawing.Size(266, 59)
        Me.ConfigBlockButton.TabIndex = 11
        Me.ConfigBlockButton.Text = "ConfigBlockButton"
        Me.ConfigBlockButton.UseVisualStyleBackColor = True
        '
        'PID_Button
        '
        Me.PID_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PID_Button.Location = New System.Drawing.Point(495, 567)
        Me.PID_Button.Name = "PID_Button"
        Me.PID_Button.Size = New System.Drawing.Size(266, 59)
        Me.PID_Button.TabIndex = 12
        Me.PID_Button.Text = "PID_Button"
        Me.PID_Button.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(495, 632)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(266, 59)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Text = "CloseButton"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ExitTimer
        '
        Me.ExitTimer.Interval = 5000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(250, 241)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 49)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "2016-12-27"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(250, 313)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(149, 49)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "2017-01-02"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(250, 382)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(149, 49)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "2017-02-01"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(250, 447)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(149, 49)
        Me.Button4.TabIndex = 20
        Me.Button4.Text = "2017-02-02"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(250, 512)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(149, 49)
        Me.Button5.TabIndex = 21
        Me.Button5.Text = "2017-02-04"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(250, 748)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(149, 49)
        Me.Button16.TabIndex = 35
        Me.Button16.Text = "2018-12-09"
        Me.Button16.UseVisualStyleBackColor = True
        Me.Button16.Visible = False
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(250, 687)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(149, 49)
        Me.Button15.TabIndex = 34
        Me.Button15.Text = "2018-10-27"
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button15.Visible = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(250, 632)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(149, 49)
        Me.Button14.TabIndex = 33
        Me.Button14.Text = "2018-03-04"
        Me.Button14.UseVisualStyleBackColor = True
        Me.Button14.Visible = False
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(250, 577)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(149, 49)
        Me.Button13.TabIndex = 32
        Me.Button13.Text = "2018-02-27"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'HMeny
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(1392, 809)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.PID_Button)
        Me.Controls.Add(Me.ConfigBlockButton)
        Me.Controls.Add(Me.ConfigViewButton)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.SettingsButton)
        Me.Controls.Add(Me.GetConfigButton)
        Me.Controls.Add(Me.VersionLabel)
        Me.Controls.Add(Me.WelcomeLabel)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "HMeny"
        Me.ShowInTaskbar = False
        Me.Text = "HMeny"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RectangleShapeLeft As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShapeTop As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShapeRight As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShapeBottom As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Shape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents WelcomeLabel As System.Windows.Forms.Label
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents GetConfigButton As Button
    Friend WithEvents SettingsButton As Button
    Friend WithEvents StartButton As Button
    Friend WithEvents ConfigViewButton As Button
    Friend WithEvents ConfigBlockButton As Button
    Friend WithEvents PID_Button As Button
    Friend WithEvents CloseButton As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Shape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ExitTimer As Timer
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button13 As Button
End Class
