<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlockToolsForm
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
        Me.A_ApplyButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ReplaceATextBox = New System.Windows.Forms.TextBox()
        Me.ReplaceAWithTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Number_Of_A_Label = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Number_Of_B_Label = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ReplaceBWithTextBox = New System.Windows.Forms.TextBox()
        Me.ReplaceBTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.B_ApplyButton = New System.Windows.Forms.Button()
        Me.MoveAUpStartTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ApplyMoveAUpButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MoveADownStartTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ApplyMoveADownButton = New System.Windows.Forms.Button()
        Me.MoveBUpStartTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ApplyMoveBUpButton = New System.Windows.Forms.Button()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.MoveBDownStartTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ApplyMoveBDownButton = New System.Windows.Forms.Button()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(103, 536)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(60, 32)
        Me.AvbrytButton.TabIndex = 63
        Me.AvbrytButton.Text = "Stäng"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'A_ApplyButton
        '
        Me.A_ApplyButton.Enabled = False
        Me.A_ApplyButton.Location = New System.Drawing.Point(193, 35)
        Me.A_ApplyButton.Name = "A_ApplyButton"
        Me.A_ApplyButton.Size = New System.Drawing.Size(60, 32)
        Me.A_ApplyButton.TabIndex = 62
        Me.A_ApplyButton.Text = "Verkställ"
        Me.A_ApplyButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 15)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Ersätt A-Numrering."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Ersätt"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(75, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "Med"
        '
        'ReplaceATextBox
        '
        Me.ReplaceATextBox.Location = New System.Drawing.Point(12, 42)
        Me.ReplaceATextBox.Name = "ReplaceATextBox"
        Me.ReplaceATextBox.Size = New System.Drawing.Size(57, 20)
        Me.ReplaceATextBox.TabIndex = 67
        Me.ReplaceATextBox.Text = "A -"
        '
        'ReplaceAWithTextBox
        '
        Me.ReplaceAWithTextBox.Location = New System.Drawing.Point(78, 42)
        Me.ReplaceAWithTextBox.Name = "ReplaceAWithTextBox"
        Me.ReplaceAWithTextBox.Size = New System.Drawing.Size(57, 20)
        Me.ReplaceAWithTextBox.TabIndex = 68
        Me.ReplaceAWithTextBox.Text = "A -"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(145, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Antal"
        '
        'Number_Of_A_Label
        '
        Me.Number_Of_A_Label.AutoSize = True
        Me.Number_Of_A_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Number_Of_A_Label.Location = New System.Drawing.Point(145, 45)
        Me.Number_Of_A_Label.Name = "Number_Of_A_Label"
        Me.Number_Of_A_Label.Size = New System.Drawing.Size(38, 16)
        Me.Number_Of_A_Label.TabIndex = 70
        Me.Number_Of_A_Label.Text = "Antal"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape6, Me.LineShape5, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(284, 589)
        Me.ShapeContainer1.TabIndex = 71
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 8
        Me.LineShape4.X2 = 281
        Me.LineShape4.Y1 = 341
        Me.LineShape4.Y2 = 339
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 6
        Me.LineShape3.X2 = 279
        Me.LineShape3.Y1 = 175
        Me.LineShape3.Y2 = 173
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 5
        Me.LineShape2.X2 = 278
        Me.LineShape2.Y1 = 259
        Me.LineShape2.Y2 = 257
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 4
        Me.LineShape1.X2 = 282
        Me.LineShape1.Y1 = 80
        Me.LineShape1.Y2 = 79
        '
        'Number_Of_B_Label
        '
        Me.Number_Of_B_Label.AutoSize = True
        Me.Number_Of_B_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Number_Of_B_Label.Location = New System.Drawing.Point(144, 304)
        Me.Number_Of_B_Label.Name = "Number_Of_B_Label"
        Me.Number_Of_B_Label.Size = New System.Drawing.Size(38, 16)
        Me.Number_Of_B_Label.TabIndex = 79
        Me.Number_Of_B_Label.Text = "Antal"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(144, 285)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 13)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Antal"
        '
        'ReplaceBWithTextBox
        '
        Me.ReplaceBWithTextBox.Location = New System.Drawing.Point(77, 301)
        Me.ReplaceBWithTextBox.Name = "ReplaceBWithTextBox"
        Me.ReplaceBWithTextBox.Size = New System.Drawing.Size(57, 20)
        Me.ReplaceBWithTextBox.TabIndex = 77
        Me.ReplaceBWithTextBox.Text = "B -"
        '
        'ReplaceBTextBox
        '
        Me.ReplaceBTextBox.Location = New System.Drawing.Point(11, 301)
        Me.ReplaceBTextBox.Name = "ReplaceBTextBox"
        Me.ReplaceBTextBox.Size = New System.Drawing.Size(57, 20)
        Me.ReplaceBTextBox.TabIndex = 76
        Me.ReplaceBTextBox.Text = "B -"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(74, 285)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "Med"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 285)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "Ersätt"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(41, 268)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 15)
        Me.Label9.TabIndex = 73
        Me.Label9.Text = "Ersätt B-Numrering."
        '
        'B_ApplyButton
        '
        Me.B_ApplyButton.Enabled = False
        Me.B_ApplyButton.Location = New System.Drawing.Point(192, 294)
        Me.B_ApplyButton.Name = "B_ApplyButton"
        Me.B_ApplyButton.Size = New System.Drawing.Size(60, 32)
        Me.B_ApplyButton.TabIndex = 72
        Me.B_ApplyButton.Text = "Verkställ"
        Me.B_ApplyButton.UseVisualStyleBackColor = True
        '
        'MoveAUpStartTextBox
        '
        Me.MoveAUpStartTextBox.Location = New System.Drawing.Point(13, 131)
        Me.MoveAUpStartTextBox.Name = "MoveAUpStartTextBox"
        Me.MoveAUpStartTextBox.Size = New System.Drawing.Size(57, 20)
        Me.MoveAUpStartTextBox.TabIndex = 84
        Me.MoveAUpStartTextBox.Text = "A -"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 82
        Me.Label12.Text = "Start "
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(34, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(222, 15)
        Me.Label13.TabIndex = 81
        Me.Label13.Text = "Flytta A-Numrering ett steg högre."
        '
        'ApplyMoveAUpButton
        '
        Me.ApplyMoveAUpButton.Enabled = False
        Me.ApplyMoveAUpButton.Location = New System.Drawing.Point(194, 124)
        Me.ApplyMoveAUpButton.Name = "ApplyMoveAUpButton"
        Me.ApplyMoveAUpButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyMoveAUpButton.TabIndex = 80
        Me.ApplyMoveAUpButton.Text = "Verkställ"
        Me.ApplyMoveAUpButton.UseVisualStyleBackColor = True
        '
        'MoveADownStartTextBox
        '
        Me.MoveADownStartTextBox.Location = New System.Drawing.Point(13, 218)
        Me.MoveADownStartTextBox.Name = "MoveADownStartTextBox"
        Me.MoveADownStartTextBox.Size = New System.Drawing.Size(57, 20)
        Me.MoveADownStartTextBox.TabIndex = 88
        Me.MoveADownStartTextBox.Text = "A -"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 87
        Me.Label5.Text = "Start "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(34, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(218, 15)
        Me.Label10.TabIndex = 86
        Me.Label10.Text = "Flytta A-Numrering ett steg lägre."
        '
        'ApplyMoveADownButton
        '
        Me.ApplyMoveADownButton.Enabled = False
        Me.ApplyMoveADownButton.Location = New System.Drawing.Point(194, 211)
        Me.ApplyMoveADownButton.Name = "ApplyMoveADownButton"
        Me.ApplyMoveADownButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyMoveADownButton.TabIndex = 85
        Me.ApplyMoveADownButton.Text = "Verkställ"
        Me.ApplyMoveADownButton.UseVisualStyleBackColor = True
        '
        'MoveBUpStartTextBox
        '
        Me.MoveBUpStartTextBox.Location = New System.Drawing.Point(13, 389)
        Me.MoveBUpStartTextBox.Name = "MoveBUpStartTextBox"
        Me.MoveBUpStartTextBox.Size = New System.Drawing.Size(57, 20)
        Me.MoveBUpStartTextBox.TabIndex = 92
        Me.MoveBUpStartTextBox.Text = "B -"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 373)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 13)
        Me.Label11.TabIndex = 91
        Me.Label11.Text = "Start "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(34, 358)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(223, 15)
        Me.Label14.TabIndex = 90
        Me.Label14.Text = "Flytta B-Numrering ett steg högre."
        '
        'ApplyMoveBUpButton
        '
        Me.ApplyMoveBUpButton.Enabled = False
        Me.ApplyMoveBUpButton.Location = New System.Drawing.Point(194, 382)
        Me.ApplyMoveBUpButton.Name = "ApplyMoveBUpButton"
        Me.ApplyMoveBUpButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyMoveBUpButton.TabIndex = 89
        Me.ApplyMoveBUpButton.Text = "Verkställ"
        Me.ApplyMoveBUpButton.UseVisualStyleBackColor = True
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 6
        Me.LineShape5.X2 = 279
        Me.LineShape5.Y1 = 423
        Me.LineShape5.Y2 = 421
        '
        'MoveBDownStartTextBox
        '
        Me.MoveBDownStartTextBox.Location = New System.Drawing.Point(13, 472)
        Me.MoveBDownStartTextBox.Name = "MoveBDownStartTextBox"
        Me.MoveBDownStartTextBox.Size = New System.Drawing.Size(57, 20)
        Me.MoveBDownStartTextBox.TabIndex = 96
        Me.MoveBDownStartTextBox.Text = "B -"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 456)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 95
        Me.Label15.Text = "Start "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(34, 441)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(219, 15)
        Me.Label16.TabIndex = 94
        Me.Label16.Text = "Flytta B-Numrering ett steg lägre."
        '
        'ApplyMoveBDownButton
        '
        Me.ApplyMoveBDownButton.Enabled = False
        Me.ApplyMoveBDownButton.Location = New System.Drawing.Point(194, 465)
        Me.ApplyMoveBDownButton.Name = "ApplyMoveBDownButton"
        Me.ApplyMoveBDownButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyMoveBDownButton.TabIndex = 93
        Me.ApplyMoveBDownButton.Text = "Verkställ"
        Me.ApplyMoveBDownButton.UseVisualStyleBackColor = True
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 7
        Me.LineShape6.X2 = 280
        Me.LineShape6.Y1 = 512
        Me.LineShape6.Y2 = 510
        '
        'BlockToolsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 589)
        Me.ControlBox = False
        Me.Controls.Add(Me.MoveBDownStartTextBox)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.ApplyMoveBDownButton)
        Me.Controls.Add(Me.MoveBUpStartTextBox)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ApplyMoveBUpButton)
        Me.Controls.Add(Me.MoveADownStartTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ApplyMoveADownButton)
        Me.Controls.Add(Me.MoveAUpStartTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ApplyMoveAUpButton)
        Me.Controls.Add(Me.Number_Of_B_Label)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ReplaceBWithTextBox)
        Me.Controls.Add(Me.ReplaceBTextBox)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.B_ApplyButton)
        Me.Controls.Add(Me.Number_Of_A_Label)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ReplaceAWithTextBox)
        Me.Controls.Add(Me.ReplaceATextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.A_ApplyButton)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BlockToolsForm"
        Me.Text = "Vertyg För Blocklista"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents A_ApplyButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ReplaceATextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReplaceAWithTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Number_Of_A_Label As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Number_Of_B_Label As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ReplaceBWithTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ReplaceBTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents B_ApplyButton As System.Windows.Forms.Button
    Friend WithEvents MoveAUpStartTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ApplyMoveAUpButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MoveADownStartTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ApplyMoveADownButton As System.Windows.Forms.Button
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents MoveBUpStartTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ApplyMoveBUpButton As System.Windows.Forms.Button
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents MoveBDownStartTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ApplyMoveBDownButton As System.Windows.Forms.Button
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
End Class
