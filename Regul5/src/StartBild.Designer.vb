<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartBild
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
        Me.PictureBoxStop = New System.Windows.Forms.PictureBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Shape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Shape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShapeTop = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShapeBottom = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShapeRight = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShapeLeft = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Shape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Shape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.KundnamnLabel = New System.Windows.Forms.Label()
        Me.ProgramTypeLabel = New System.Windows.Forms.Label()
        Me.CopyRightLabel1 = New System.Windows.Forms.Label()
        Me.CopyRightLabel2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.CCHelpLabel = New System.Windows.Forms.Label()
        Me.CCLabel1 = New System.Windows.Forms.Label()
        Me.CCLabel2 = New System.Windows.Forms.Label()
        Me.AdressLabel1 = New System.Windows.Forms.Label()
        Me.AdressLabel2 = New System.Windows.Forms.Label()
        Me.AdressLabel3 = New System.Windows.Forms.Label()
        Me.AdressLabel4 = New System.Windows.Forms.Label()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.DeleteTextBox = New System.Windows.Forms.TextBox()
        Me.CCLabel3 = New System.Windows.Forms.Label()
        Me.MotKodTextBox = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        CType(Me.PictureBoxStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxStop
        '
        Me.PictureBoxStop.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxStop.Image = My.Resources.Resources.Stopgen
        Me.PictureBoxStop.Location = New System.Drawing.Point(374, 163)
        Me.PictureBoxStop.Name = "PictureBoxStop"
        Me.PictureBoxStop.Size = New System.Drawing.Size(101, 64)
        Me.PictureBoxStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxStop.TabIndex = 0
        Me.PictureBoxStop.TabStop = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Shape4, Me.Shape3, Me.RectangleShapeTop, Me.RectangleShapeBottom, Me.RectangleShapeRight, Me.RectangleShapeLeft, Me.Shape2, Me.Shape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1332, 881)
        Me.ShapeContainer1.TabIndex = 1
        Me.ShapeContainer1.TabStop = False
        '
        'Shape4
        '
        Me.Shape4.BorderColor = System.Drawing.Color.White
        Me.Shape4.Location = New System.Drawing.Point(590, 459)
        Me.Shape4.Name = "Shape4"
        Me.Shape4.Size = New System.Drawing.Size(144, 102)
        '
        'Shape3
        '
        Me.Shape3.BorderColor = System.Drawing.Color.White
        Me.Shape3.Location = New System.Drawing.Point(130, 459)
        Me.Shape3.Name = "Shape3"
        Me.Shape3.Size = New System.Drawing.Size(176, 127)
        '
        'RectangleShapeTop
        '
        Me.RectangleShapeTop.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeTop.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeTop.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeTop.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeTop.Location = New System.Drawing.Point(190, 13)
        Me.RectangleShapeTop.Name = "RectangleShapeTop"
        Me.RectangleShapeTop.Size = New System.Drawing.Size(551, 22)
        '
        'RectangleShapeBottom
        '
        Me.RectangleShapeBottom.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeBottom.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeBottom.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeBottom.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeBottom.Location = New System.Drawing.Point(176, 631)
        Me.RectangleShapeBottom.Name = "RectangleShapeBottom"
        Me.RectangleShapeBottom.Size = New System.Drawing.Size(551, 22)
        '
        'RectangleShapeRight
        '
        Me.RectangleShapeRight.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeRight.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeRight.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeRight.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeRight.Location = New System.Drawing.Point(820, 324)
        Me.RectangleShapeRight.Name = "RectangleShapeRight"
        Me.RectangleShapeRight.Size = New System.Drawing.Size(40, 305)
        '
        'RectangleShapeLeft
        '
        Me.RectangleShapeLeft.BackColor = System.Drawing.Color.Blue
        Me.RectangleShapeLeft.BorderColor = System.Drawing.Color.Blue
        Me.RectangleShapeLeft.FillColor = System.Drawing.Color.Blue
        Me.RectangleShapeLeft.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShapeLeft.Location = New System.Drawing.Point(33, 329)
        Me.RectangleShapeLeft.Name = "RectangleShapeLeft"
        Me.RectangleShapeLeft.Size = New System.Drawing.Size(40, 305)
        '
        'Shape2
        '
        Me.Shape2.BorderColor = System.Drawing.Color.White
        Me.Shape2.Location = New System.Drawing.Point(265, 98)
        Me.Shape2.Name = "Shape2"
        Me.Shape2.Size = New System.Drawing.Size(347, 218)
        '
        'Shape1
        '
        Me.Shape1.BorderColor = System.Drawing.Color.White
        Me.Shape1.Location = New System.Drawing.Point(243, 76)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(386, 257)
        '
        'KundnamnLabel
        '
        Me.KundnamnLabel.AutoSize = True
        Me.KundnamnLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KundnamnLabel.ForeColor = System.Drawing.Color.White
        Me.KundnamnLabel.Location = New System.Drawing.Point(361, 27)
        Me.KundnamnLabel.Name = "KundnamnLabel"
        Me.KundnamnLabel.Size = New System.Drawing.Size(515, 73)
        Me.KundnamnLabel.TabIndex = 4
        Me.KundnamnLabel.Text = "KundnamnLabel"
        '
        'ProgramTypeLabel
        '
        Me.ProgramTypeLabel.AutoSize = True
        Me.ProgramTypeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgramTypeLabel.ForeColor = System.Drawing.Color.White
        Me.ProgramTypeLabel.Location = New System.Drawing.Point(261, 92)
        Me.ProgramTypeLabel.Name = "ProgramTypeLabel"
        Me.ProgramTypeLabel.Size = New System.Drawing.Size(352, 42)
        Me.ProgramTypeLabel.TabIndex = 5
        Me.ProgramTypeLabel.Text = "ProgramTypeLabel"
        '
        'CopyRightLabel1
        '
        Me.CopyRightLabel1.AutoSize = True
        Me.CopyRightLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyRightLabel1.ForeColor = System.Drawing.Color.White
        Me.CopyRightLabel1.Location = New System.Drawing.Point(318, 425)
        Me.CopyRightLabel1.Name = "CopyRightLabel1"
        Me.CopyRightLabel1.Size = New System.Drawing.Size(238, 31)
        Me.CopyRightLabel1.TabIndex = 6
        Me.CopyRightLabel1.Text = "CopyRightLabel1"
        '
        'CopyRightLabel2
        '
        Me.CopyRightLabel2.AutoSize = True
        Me.CopyRightLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyRightLabel2.ForeColor = System.Drawing.Color.White
        Me.CopyRightLabel2.Location = New System.Drawing.Point(318, 470)
        Me.CopyRightLabel2.Name = "CopyRightLabel2"
        Me.CopyRightLabel2.Size = New System.Drawing.Size(238, 31)
        Me.CopyRightLabel2.TabIndex = 7
        Me.CopyRightLabel2.Text = "CopyRightLabel2"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(76, 194)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(114, 75)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 98)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(149, 49)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "2017-01-02"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 49)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "2016-12-27"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(76, 161)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(149, 49)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "2017-02-01"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(76, 216)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(149, 49)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "2017-02-02"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(76, 271)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(149, 49)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "2017-02-04"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(76, 393)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(149, 49)
        Me.Button6.TabIndex = 21
        Me.Button6.Text = "2017-11-10"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(76, 448)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(149, 49)
        Me.Button7.TabIndex = 22
        Me.Button7.Text = "2017-11-21"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(76, 503)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(149, 49)
        Me.Button8.TabIndex = 23
        Me.Button8.Text = "2017-11-24"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(76, 558)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(149, 49)
        Me.Button9.TabIndex = 24
        Me.Button9.Text = "2017-12-06"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(76, 613)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(149, 49)
        Me.Button10.TabIndex = 25
        Me.Button10.Text = "2017-12-20"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(76, 667)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(149, 49)
        Me.Button11.TabIndex = 26
        Me.Button11.Text = "2018-01-05"
        Me.Button11.UseVisualStyleBackColor = True
        Me.Button11.Visible = False
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(76, 326)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(149, 49)
        Me.Button12.TabIndex = 27
        Me.Button12.Text = "2017-04-04"
        Me.Button12.UseVisualStyleBackColor = True
        Me.Button12.Visible = False
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(76, 722)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(149, 49)
        Me.Button13.TabIndex = 28
        Me.Button13.Text = "2018-02-27"
        Me.Button13.UseVisualStyleBackColor = True
        Me.Button13.Visible = False
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(76, 777)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(149, 49)
        Me.Button14.TabIndex = 29
        Me.Button14.Text = "2018-03-04"
        Me.Button14.UseVisualStyleBackColor = True
        Me.Button14.Visible = False
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(243, 777)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(149, 49)
        Me.Button15.TabIndex = 30
        Me.Button15.Text = "2018-10-27"
        Me.Button15.UseVisualStyleBackColor = True
        Me.Button15.Visible = False
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(427, 777)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(149, 49)
        Me.Button16.TabIndex = 31
        Me.Button16.Text = "2018-12-09"
        Me.Button16.UseVisualStyleBackColor = True
        Me.Button16.Visible = False
        '
        'CCHelpLabel
        '
        Me.CCHelpLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CCHelpLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCHelpLabel.Location = New System.Drawing.Point(658, 543)
        Me.CCHelpLabel.Name = "CCHelpLabel"
        Me.CCHelpLabel.Size = New System.Drawing.Size(230, 209)
        Me.CCHelpLabel.TabIndex = 35
        Me.CCHelpLabel.Text = "Label1"
        '
        'CCLabel1
        '
        Me.CCLabel1.AutoSize = True
        Me.CCLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLabel1.Location = New System.Drawing.Point(375, 606)
        Me.CCLabel1.Name = "CCLabel1"
        Me.CCLabel1.Size = New System.Drawing.Size(100, 24)
        Me.CCLabel1.TabIndex = 2
        Me.CCLabel1.Text = "CCLabel1"
        '
        'CCLabel2
        '
        Me.CCLabel2.AutoSize = True
        Me.CCLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLabel2.Location = New System.Drawing.Point(375, 653)
        Me.CCLabel2.Name = "CCLabel2"
        Me.CCLabel2.Size = New System.Drawing.Size(100, 24)
        Me.CCLabel2.TabIndex = 3
        Me.CCLabel2.Text = "CCLabel2"
        '
        'AdressLabel1
        '
        Me.AdressLabel1.AutoSize = True
        Me.AdressLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdressLabel1.ForeColor = System.Drawing.Color.White
        Me.AdressLabel1.Location = New System.Drawing.Point(351, 342)
        Me.AdressLabel1.Name = "AdressLabel1"
        Me.AdressLabel1.Size = New System.Drawing.Size(205, 33)
        Me.AdressLabel1.TabIndex = 8
        Me.AdressLabel1.Text = "AdressLabel1"
        '
        'AdressLabel2
        '
        Me.AdressLabel2.AutoSize = True
        Me.AdressLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdressLabel2.ForeColor = System.Drawing.Color.White
        Me.AdressLabel2.Location = New System.Drawing.Point(351, 375)
        Me.AdressLabel2.Name = "AdressLabel2"
        Me.AdressLabel2.Size = New System.Drawing.Size(205, 33)
        Me.AdressLabel2.TabIndex = 9
        Me.AdressLabel2.Text = "AdressLabel2"
        '
        'AdressLabel3
        '
        Me.AdressLabel3.AutoSize = True
        Me.AdressLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdressLabel3.ForeColor = System.Drawing.Color.White
        Me.AdressLabel3.Location = New System.Drawing.Point(351, 301)
        Me.AdressLabel3.Name = "AdressLabel3"
        Me.AdressLabel3.Size = New System.Drawing.Size(205, 33)
        Me.AdressLabel3.TabIndex = 10
        Me.AdressLabel3.Text = "AdressLabel3"
        '
        'AdressLabel4
        '
        Me.AdressLabel4.AutoSize = True
        Me.AdressLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdressLabel4.ForeColor = System.Drawing.Color.White
        Me.AdressLabel4.Location = New System.Drawing.Point(331, 392)
        Me.AdressLabel4.Name = "AdressLabel4"
        Me.AdressLabel4.Size = New System.Drawing.Size(205, 33)
        Me.AdressLabel4.TabIndex = 11
        Me.AdressLabel4.Text = "AdressLabel4"
        Me.AdressLabel4.Visible = False
        '
        'StartButton
        '
        Me.StartButton.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.StartButton.FlatAppearance.BorderSize = 2
        Me.StartButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartButton.Location = New System.Drawing.Point(377, 504)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(137, 58)
        Me.StartButton.TabIndex = 12
        Me.StartButton.Text = "Start"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'DeleteTextBox
        '
        Me.DeleteTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeleteTextBox.Location = New System.Drawing.Point(500, 667)
        Me.DeleteTextBox.Name = "DeleteTextBox"
        Me.DeleteTextBox.Size = New System.Drawing.Size(113, 26)
        Me.DeleteTextBox.TabIndex = 32
        Me.DeleteTextBox.Visible = False
        Me.DeleteTextBox.WordWrap = False
        '
        'CCLabel3
        '
        Me.CCLabel3.AutoSize = True
        Me.CCLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLabel3.Location = New System.Drawing.Point(388, 692)
        Me.CCLabel3.Name = "CCLabel3"
        Me.CCLabel3.Size = New System.Drawing.Size(100, 24)
        Me.CCLabel3.TabIndex = 33
        Me.CCLabel3.Text = "CCLabel3"
        '
        'MotKodTextBox
        '
        Me.MotKodTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MotKodTextBox.Location = New System.Drawing.Point(539, 713)
        Me.MotKodTextBox.Name = "MotKodTextBox"
        Me.MotKodTextBox.Size = New System.Drawing.Size(37, 26)
        Me.MotKodTextBox.TabIndex = 34
        Me.MotKodTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MotKodTextBox.Visible = False
        Me.MotKodTextBox.WordWrap = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Image = My.Resources.Resources.EmailmotkoderBild
        Me.PictureBox2.Location = New System.Drawing.Point(0, 212)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1125, 465)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 36
        Me.PictureBox2.TabStop = False
        '
        'CloseButton
        '
        Me.CloseButton.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CloseButton.FlatAppearance.BorderSize = 2
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(231, 504)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(137, 58)
        Me.CloseButton.TabIndex = 37
        Me.CloseButton.Text = "Avsluta"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'StartBild
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkBlue
        Me.ClientSize = New System.Drawing.Size(1332, 881)
        Me.ControlBox = False
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.MotKodTextBox)
        Me.Controls.Add(Me.AdressLabel1)
        Me.Controls.Add(Me.CCLabel3)
        Me.Controls.Add(Me.CCLabel1)
        Me.Controls.Add(Me.DeleteTextBox)
        Me.Controls.Add(Me.CCLabel2)
        Me.Controls.Add(Me.AdressLabel2)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.AdressLabel3)
        Me.Controls.Add(Me.AdressLabel4)
        Me.Controls.Add(Me.CCHelpLabel)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.CopyRightLabel2)
        Me.Controls.Add(Me.CopyRightLabel1)
        Me.Controls.Add(Me.ProgramTypeLabel)
        Me.Controls.Add(Me.KundnamnLabel)
        Me.Controls.Add(Me.PictureBoxStop)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "StartBild"
        Me.Text = "StartBild"
        CType(Me.PictureBoxStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBoxStop As System.Windows.Forms.PictureBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents Shape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Shape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents KundnamnLabel As System.Windows.Forms.Label
    Friend WithEvents ProgramTypeLabel As System.Windows.Forms.Label
    Friend WithEvents CopyRightLabel1 As System.Windows.Forms.Label
    Friend WithEvents CopyRightLabel2 As System.Windows.Forms.Label
    Friend WithEvents RectangleShapeLeft As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShapeRight As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShapeBottom As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShapeTop As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Shape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Shape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents CCHelpLabel As System.Windows.Forms.Label
    Friend WithEvents CCLabel1 As System.Windows.Forms.Label
    Friend WithEvents CCLabel2 As System.Windows.Forms.Label
    Friend WithEvents AdressLabel1 As System.Windows.Forms.Label
    Friend WithEvents AdressLabel2 As System.Windows.Forms.Label
    Friend WithEvents AdressLabel3 As System.Windows.Forms.Label
    Friend WithEvents AdressLabel4 As System.Windows.Forms.Label
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents DeleteTextBox As TextBox
    Friend WithEvents CCLabel3 As System.Windows.Forms.Label
    Friend WithEvents MotKodTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
