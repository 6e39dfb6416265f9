<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IO_Form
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SerialGroupBox = New System.Windows.Forms.GroupBox()
        Me.txtSerialText = New System.Windows.Forms.TextBox()
        Me.PausButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SeriallnTotalCountLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ValueInTotalCountLabel = New System.Windows.Forms.Label()
        Me.ADGroupBox = New System.Windows.Forms.GroupBox()
        Me.BinInGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ExecTimeLabel = New System.Windows.Forms.Label()
        Me.ConfigOKLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxSerialPort = New System.Windows.Forms.ComboBox()
        Me.SendSetupButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.TeckenCountTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SerialGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialGroupBox
        '
        Me.SerialGroupBox.Controls.Add(Me.txtSerialText)
        Me.SerialGroupBox.Controls.Add(Me.PausButton)
        Me.SerialGroupBox.Controls.Add(Me.ClearButton)
        Me.SerialGroupBox.Controls.Add(Me.Label1)
        Me.SerialGroupBox.Controls.Add(Me.SeriallnTotalCountLabel)
        Me.SerialGroupBox.Controls.Add(Me.Label2)
        Me.SerialGroupBox.Controls.Add(Me.ValueInTotalCountLabel)
        Me.SerialGroupBox.Location = New System.Drawing.Point(250, 12)
        Me.SerialGroupBox.Name = "SerialGroupBox"
        Me.SerialGroupBox.Size = New System.Drawing.Size(300, 420)
        Me.SerialGroupBox.TabIndex = 0
        Me.SerialGroupBox.TabStop = False
        Me.SerialGroupBox.Text = "Information från I/O-kortet"
        '
        'txtSerialText
        '
        Me.txtSerialText.Location = New System.Drawing.Point(6, 19)
        Me.txtSerialText.Multiline = True
        Me.txtSerialText.Name = "txtSerialText"
        Me.txtSerialText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSerialText.Size = New System.Drawing.Size(288, 300)
        Me.txtSerialText.TabIndex = 0
        '
        'PausButton
        '
        Me.PausButton.Location = New System.Drawing.Point(6, 326)
        Me.PausButton.Name = "PausButton"
        Me.PausButton.Size = New System.Drawing.Size(90, 23)
        Me.PausButton.TabIndex = 1
        Me.PausButton.Text = "Paus"
        Me.PausButton.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(204, 326)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(90, 23)
        Me.ClearButton.TabIndex = 2
        Me.ClearButton.Text = "Rensa"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 360)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Antal mottagna tecken"
        '
        'SeriallnTotalCountLabel
        '
        Me.SeriallnTotalCountLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SeriallnTotalCountLabel.Location = New System.Drawing.Point(194, 358)
        Me.SeriallnTotalCountLabel.Name = "SeriallnTotalCountLabel"
        Me.SeriallnTotalCountLabel.Size = New System.Drawing.Size(100, 17)
        Me.SeriallnTotalCountLabel.Text = "--"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 388)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Antal mottagna värden"
        '
        'ValueInTotalCountLabel
        '
        Me.ValueInTotalCountLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ValueInTotalCountLabel.Location = New System.Drawing.Point(194, 386)
        Me.ValueInTotalCountLabel.Name = "ValueInTotalCountLabel"
        Me.ValueInTotalCountLabel.Size = New System.Drawing.Size(100, 17)
        Me.ValueInTotalCountLabel.Text = "--"
        '
        'ADGroupBox
        '
        Me.ADGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.ADGroupBox.Name = "ADGroupBox"
        Me.ADGroupBox.Size = New System.Drawing.Size(110, 130)
        Me.ADGroupBox.TabIndex = 1
        Me.ADGroupBox.TabStop = False
        Me.ADGroupBox.Text = "A/D-kanaler"
        '
        'BinInGroupBox
        '
        Me.BinInGroupBox.Location = New System.Drawing.Point(128, 12)
        Me.BinInGroupBox.Name = "BinInGroupBox"
        Me.BinInGroupBox.Size = New System.Drawing.Size(110, 130)
        Me.BinInGroupBox.TabIndex = 2
        Me.BinInGroupBox.TabStop = False
        Me.BinInGroupBox.Text = "Binära ingångar"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Exekveringstid"
        '
        'ExecTimeLabel
        '
        Me.ExecTimeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExecTimeLabel.Location = New System.Drawing.Point(128, 154)
        Me.ExecTimeLabel.Name = "ExecTimeLabel"
        Me.ExecTimeLabel.Size = New System.Drawing.Size(110, 17)
        Me.ExecTimeLabel.Text = "--"
        '
        'ConfigOKLabel
        '
        Me.ConfigOKLabel.AutoSize = True
        Me.ConfigOKLabel.ForeColor = System.Drawing.Color.Green
        Me.ConfigOKLabel.Location = New System.Drawing.Point(12, 184)
        Me.ConfigOKLabel.Name = "ConfigOKLabel"
        Me.ConfigOKLabel.Text = "Konfigurering mottagen av kortet"
        Me.ConfigOKLabel.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Comport"
        '
        'cbxSerialPort
        '
        Me.cbxSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSerialPort.Location = New System.Drawing.Point(12, 234)
        Me.cbxSerialPort.Name = "cbxSerialPort"
        Me.cbxSerialPort.Size = New System.Drawing.Size(226, 21)
        Me.cbxSerialPort.TabIndex = 3
        '
        'SendSetupButton
        '
        Me.SendSetupButton.Location = New System.Drawing.Point(12, 264)
        Me.SendSetupButton.Name = "SendSetupButton"
        Me.SendSetupButton.Size = New System.Drawing.Size(226, 23)
        Me.SendSetupButton.TabIndex = 4
        Me.SendSetupButton.Text = "Skicka konfigurering"
        Me.SendSetupButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(12, 409)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(90, 23)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'TeckenCountTimer
        '
        Me.TeckenCountTimer.Interval = 1000
        '
        'IO_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(562, 444)
        Me.Controls.Add(Me.SerialGroupBox)
        Me.Controls.Add(Me.ADGroupBox)
        Me.Controls.Add(Me.BinInGroupBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ExecTimeLabel)
        Me.Controls.Add(Me.ConfigOKLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbxSerialPort)
        Me.Controls.Add(Me.SendSetupButton)
        Me.Controls.Add(Me.CloseButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IO_Form"
        Me.Text = "I/O-setup"
        Me.SerialGroupBox.ResumeLayout(False)
        Me.SerialGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SerialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents txtSerialText As System.Windows.Forms.TextBox
    Friend WithEvents PausButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SeriallnTotalCountLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ValueInTotalCountLabel As System.Windows.Forms.Label
    Friend WithEvents ADGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents BinInGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ExecTimeLabel As System.Windows.Forms.Label
    Friend WithEvents ConfigOKLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents SendSetupButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents TeckenCountTimer As System.Windows.Forms.Timer
End Class
