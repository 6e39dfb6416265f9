<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TRSVLFRM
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
        Me.ATPLabel = New System.Windows.Forms.Label()
        Me.AKPLabel = New System.Windows.Forms.Label()
        Me.BildLabel = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RegSigSpecGroupBox = New System.Windows.Forms.GroupBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CurveColorLabel = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TjockTextBox = New System.Windows.Forms.TextBox()
        Me.DashStyleLabel = New System.Windows.Forms.Label()
        Me.AntDec_text = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextInfoLabel = New System.Windows.Forms.Label()
        Me.Kolumn1_TextValBox = New System.Windows.Forms.TextBox()
        Me.Kolumn2_TextValBox = New System.Windows.Forms.TextBox()
        Me.Kolumn2_Label = New System.Windows.Forms.Label()
        Me.Kolumn3_TextValBox = New System.Windows.Forms.TextBox()
        Me.Kolumn3_Label = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DownButton = New System.Windows.Forms.Button()
        Me.UpButton = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Trendruta Nummer "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(85, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 27)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Kurva Nummer "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(158, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 27)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Bild Nummer "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ATPLabel
        '
        Me.ATPLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ATPLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ATPLabel.Location = New System.Drawing.Point(12, 53)
        Me.ATPLabel.Name = "ATPLabel"
        Me.ATPLabel.Size = New System.Drawing.Size(67, 27)
        Me.ATPLabel.TabIndex = 3
        Me.ATPLabel.Text = "ATPLabel"
        Me.ATPLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AKPLabel
        '
        Me.AKPLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AKPLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AKPLabel.Location = New System.Drawing.Point(85, 53)
        Me.AKPLabel.Name = "AKPLabel"
        Me.AKPLabel.Size = New System.Drawing.Size(67, 27)
        Me.AKPLabel.TabIndex = 4
        Me.AKPLabel.Text = "AKPLabel"
        Me.AKPLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BildLabel
        '
        Me.BildLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BildLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BildLabel.Location = New System.Drawing.Point(158, 53)
        Me.BildLabel.Name = "BildLabel"
        Me.BildLabel.Size = New System.Drawing.Size(67, 27)
        Me.BildLabel.TabIndex = 5
        Me.BildLabel.Text = "Bild_Label"
        Me.BildLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(254, 269)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Värde"
        '
        'RegSigSpecGroupBox
        '
        Me.RegSigSpecGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegSigSpecGroupBox.Location = New System.Drawing.Point(286, 120)
        Me.RegSigSpecGroupBox.Name = "RegSigSpecGroupBox"
        Me.RegSigSpecGroupBox.Size = New System.Drawing.Size(129, 105)
        Me.RegSigSpecGroupBox.TabIndex = 7
        Me.RegSigSpecGroupBox.TabStop = False
        Me.RegSigSpecGroupBox.Text = "Signal"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(75, 419)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(57, 27)
        Me.CloseButton.TabIndex = 8
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(12, 419)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(57, 27)
        Me.OKButton.TabIndex = 9
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CurveColorLabel
        '
        Me.CurveColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CurveColorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurveColorLabel.Location = New System.Drawing.Point(162, 424)
        Me.CurveColorLabel.Name = "CurveColorLabel"
        Me.CurveColorLabel.Size = New System.Drawing.Size(31, 21)
        Me.CurveColorLabel.TabIndex = 10
        Me.CurveColorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(155, 401)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Färg"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(210, 401)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Tjocklek"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(283, 401)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Typ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TjockTextBox
        '
        Me.TjockTextBox.Location = New System.Drawing.Point(217, 426)
        Me.TjockTextBox.Name = "TjockTextBox"
        Me.TjockTextBox.Size = New System.Drawing.Size(48, 20)
        Me.TjockTextBox.TabIndex = 14
        Me.TjockTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DashStyleLabel
        '
        Me.DashStyleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DashStyleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DashStyleLabel.Image = My.Resources.Resources.DashDotDot
        Me.DashStyleLabel.Location = New System.Drawing.Point(282, 426)
        Me.DashStyleLabel.Name = "DashStyleLabel"
        Me.DashStyleLabel.Size = New System.Drawing.Size(77, 21)
        Me.DashStyleLabel.TabIndex = 15
        Me.DashStyleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AntDec_text
        '
        Me.AntDec_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AntDec_text.Location = New System.Drawing.Point(379, 424)
        Me.AntDec_text.Name = "AntDec_text"
        Me.AntDec_text.Size = New System.Drawing.Size(51, 24)
        Me.AntDec_text.TabIndex = 36
        Me.AntDec_text.Text = "AntDec_text"
        Me.AntDec_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(376, 401)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "Decimaler"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextInfoLabel
        '
        Me.TextInfoLabel.AutoSize = True
        Me.TextInfoLabel.Location = New System.Drawing.Point(278, 261)
        Me.TextInfoLabel.Name = "TextInfoLabel"
        Me.TextInfoLabel.Size = New System.Drawing.Size(89, 13)
        Me.TextInfoLabel.TabIndex = 37
        Me.TextInfoLabel.Text = "Text för kolumn 1"
        '
        'Kolumn1_TextValBox
        '
        Me.Kolumn1_TextValBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kolumn1_TextValBox.Location = New System.Drawing.Point(286, 277)
        Me.Kolumn1_TextValBox.Name = "Kolumn1_TextValBox"
        Me.Kolumn1_TextValBox.Size = New System.Drawing.Size(150, 24)
        Me.Kolumn1_TextValBox.TabIndex = 38
        Me.Kolumn1_TextValBox.Text = "Kolumn1_TextValBox"
        Me.Kolumn1_TextValBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Kolumn2_TextValBox
        '
        Me.Kolumn2_TextValBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kolumn2_TextValBox.Location = New System.Drawing.Point(282, 320)
        Me.Kolumn2_TextValBox.Name = "Kolumn2_TextValBox"
        Me.Kolumn2_TextValBox.Size = New System.Drawing.Size(150, 24)
        Me.Kolumn2_TextValBox.TabIndex = 40
        Me.Kolumn2_TextValBox.Text = "Kolumn2_TextValBox"
        Me.Kolumn2_TextValBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Kolumn2_Label
        '
        Me.Kolumn2_Label.AutoSize = True
        Me.Kolumn2_Label.Location = New System.Drawing.Point(279, 304)
        Me.Kolumn2_Label.Name = "Kolumn2_Label"
        Me.Kolumn2_Label.Size = New System.Drawing.Size(89, 13)
        Me.Kolumn2_Label.TabIndex = 39
        Me.Kolumn2_Label.Text = "Text för kolumn 2"
        '
        'Kolumn3_TextValBox
        '
        Me.Kolumn3_TextValBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kolumn3_TextValBox.Location = New System.Drawing.Point(286, 365)
        Me.Kolumn3_TextValBox.Name = "Kolumn3_TextValBox"
        Me.Kolumn3_TextValBox.Size = New System.Drawing.Size(150, 24)
        Me.Kolumn3_TextValBox.TabIndex = 42
        Me.Kolumn3_TextValBox.Text = "Kolumn3_TextValBox"
        Me.Kolumn3_TextValBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Kolumn3_Label
        '
        Me.Kolumn3_Label.AutoSize = True
        Me.Kolumn3_Label.Location = New System.Drawing.Point(283, 349)
        Me.Kolumn3_Label.Name = "Kolumn3_Label"
        Me.Kolumn3_Label.Size = New System.Drawing.Size(89, 13)
        Me.Kolumn3_Label.TabIndex = 41
        Me.Kolumn3_Label.Text = "Text för kolumn 3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DownButton)
        Me.GroupBox2.Controls.Add(Me.UpButton)
        Me.GroupBox2.Location = New System.Drawing.Point(281, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(134, 101)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Flytta kurva Upp/Ner"
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Wingdings", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(38, 55)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(62, 30)
        Me.DownButton.TabIndex = 1
        Me.DownButton.Text = ChrW(&HF0E2)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Wingdings", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(38, 19)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(62, 30)
        Me.UpButton.TabIndex = 0
        Me.UpButton.Text = "á"
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'TRSVLFRM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 472)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Kolumn3_TextValBox)
        Me.Controls.Add(Me.Kolumn3_Label)
        Me.Controls.Add(Me.Kolumn2_TextValBox)
        Me.Controls.Add(Me.Kolumn2_Label)
        Me.Controls.Add(Me.Kolumn1_TextValBox)
        Me.Controls.Add(Me.TextInfoLabel)
        Me.Controls.Add(Me.AntDec_text)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.DashStyleLabel)
        Me.Controls.Add(Me.TjockTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CurveColorLabel)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.RegSigSpecGroupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BildLabel)
        Me.Controls.Add(Me.AKPLabel)
        Me.Controls.Add(Me.ATPLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "TRSVLFRM"
        Me.Text = "TRSVLFRM"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ATPLabel As System.Windows.Forms.Label
    Friend WithEvents AKPLabel As System.Windows.Forms.Label
    Friend WithEvents BildLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RegSigSpecGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CurveColorLabel As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TjockTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DashStyleLabel As System.Windows.Forms.Label
    Friend WithEvents AntDec_text As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextInfoLabel As System.Windows.Forms.Label
    Friend WithEvents Kolumn1_TextValBox As System.Windows.Forms.TextBox
    Friend WithEvents Kolumn2_TextValBox As System.Windows.Forms.TextBox
    Friend WithEvents Kolumn2_Label As System.Windows.Forms.Label
    Friend WithEvents Kolumn3_TextValBox As System.Windows.Forms.TextBox
    Friend WithEvents Kolumn3_Label As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents UpButton As System.Windows.Forms.Button
End Class
