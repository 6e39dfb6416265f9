Namespace SimpleSerial
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropellerBGSerialForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PropellerBGSerialForm))
        Me.tbxSerialData = New System.Windows.Forms.TextBox()
        Me.cbxSerialPort = New System.Windows.Forms.ComboBox()
        Me.lblSelectPort = New System.Windows.Forms.Label()
        Me.lblSelectSpeed = New System.Windows.Forms.Label()
        Me.cbxSerialSpeed = New System.Windows.Forms.ComboBox()
        Me.lblDataBits = New System.Windows.Forms.Label()
        Me.tbxDataBits = New System.Windows.Forms.TextBox()
        Me.lblParityBits = New System.Windows.Forms.Label()
        Me.lblStopBits = New System.Windows.Forms.Label()
        Me.cbxParityBits = New System.Windows.Forms.ComboBox()
        Me.cbxStopBits = New System.Windows.Forms.ComboBox()
        Me.tbxPropPortFound = New System.Windows.Forms.TextBox()
        Me.tbxPropChipVersion = New System.Windows.Forms.TextBox()
        Me.lblPropellerPort1 = New System.Windows.Forms.Label()
        Me.lblPropellerPort2 = New System.Windows.Forms.Label()
        Me.lblPropellerChipVersion = New System.Windows.Forms.Label()
        Me.btnClearText = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnCopySerialDataTextBox = New System.Windows.Forms.Button()
        Me.btnResetProp = New System.Windows.Forms.Button()
        Me.btnDetectPort = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.tbxSendData = New System.Windows.Forms.TextBox()
        Me.SerialPort1 = New SerialPort(Me.components)
        Me.button3 = New System.Windows.Forms.Button()
        Me.button4 = New System.Windows.Forms.Button()
        Me.INMessageLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tbxSerialData
        '
        Me.tbxSerialData.Location = New System.Drawing.Point(13, 263)
        Me.tbxSerialData.Multiline = True
        Me.tbxSerialData.Name = "tbxSerialData"
        Me.tbxSerialData.ReadOnly = True
        Me.tbxSerialData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbxSerialData.Size = New System.Drawing.Size(541, 268)
        Me.tbxSerialData.TabIndex = 2
        '
        'cbxSerialPort
        '
        Me.cbxSerialPort.FormattingEnabled = True
        Me.cbxSerialPort.Location = New System.Drawing.Point(205, 53)
        Me.cbxSerialPort.Name = "cbxSerialPort"
        Me.cbxSerialPort.Size = New System.Drawing.Size(77, 21)
        Me.cbxSerialPort.TabIndex = 4
        '
        'lblSelectPort
        '
        Me.lblSelectPort.AutoSize = True
        Me.lblSelectPort.Location = New System.Drawing.Point(130, 56)
        Me.lblSelectPort.Name = "lblSelectPort"
        Me.lblSelectPort.Size = New System.Drawing.Size(67, 13)
        Me.lblSelectPort.TabIndex = 5
        Me.lblSelectPort.Text = "Select a port"
        '
        'lblSelectSpeed
        '
        Me.lblSelectSpeed.AutoSize = True
        Me.lblSelectSpeed.Location = New System.Drawing.Point(121, 85)
        Me.lblSelectSpeed.Name = "lblSelectSpeed"
        Me.lblSelectSpeed.Size = New System.Drawing.Size(78, 13)
        Me.lblSelectSpeed.TabIndex = 7
        Me.lblSelectSpeed.Text = "Select a speed"
        '
        'cbxSerialSpeed
        '
        Me.cbxSerialSpeed.FormattingEnabled = True
        Me.cbxSerialSpeed.Location = New System.Drawing.Point(205, 82)
        Me.cbxSerialSpeed.Name = "cbxSerialSpeed"
        Me.cbxSerialSpeed.Size = New System.Drawing.Size(77, 21)
        Me.cbxSerialSpeed.TabIndex = 6
        '
        'lblDataBits
        '
        Me.lblDataBits.AutoSize = True
        Me.lblDataBits.Location = New System.Drawing.Point(130, 117)
        Me.lblDataBits.Name = "lblDataBits"
        Me.lblDataBits.Size = New System.Drawing.Size(69, 13)
        Me.lblDataBits.TabIndex = 8
        Me.lblDataBits.Text = "Set Data Bits"
        '
        'tbxDataBits
        '
        Me.tbxDataBits.Location = New System.Drawing.Point(205, 114)
        Me.tbxDataBits.Name = "tbxDataBits"
        Me.tbxDataBits.Size = New System.Drawing.Size(43, 20)
        Me.tbxDataBits.TabIndex = 9
        Me.tbxDataBits.Text = "8"
        '
        'lblParityBits
        '
        Me.lblParityBits.AutoSize = True
        Me.lblParityBits.Location = New System.Drawing.Point(8, 85)
        Me.lblParityBits.Name = "lblParityBits"
        Me.lblParityBits.Size = New System.Drawing.Size(53, 13)
        Me.lblParityBits.TabIndex = 10
        Me.lblParityBits.Text = "Parity Bits"
        '
        'lblStopBits
        '
        Me.lblStopBits.AutoSize = True
        Me.lblStopBits.Location = New System.Drawing.Point(8, 117)
        Me.lblStopBits.Name = "lblStopBits"
        Me.lblStopBits.Size = New System.Drawing.Size(49, 13)
        Me.lblStopBits.TabIndex = 12
        Me.lblStopBits.Text = "Stop Bits"
        '
        'cbxParityBits
        '
        Me.cbxParityBits.FormattingEnabled = True
        Me.cbxParityBits.Location = New System.Drawing.Point(63, 77)
        Me.cbxParityBits.Name = "cbxParityBits"
        Me.cbxParityBits.Size = New System.Drawing.Size(52, 21)
        Me.cbxParityBits.TabIndex = 14
        '
        'cbxStopBits
        '
        Me.cbxStopBits.FormattingEnabled = True
        Me.cbxStopBits.Location = New System.Drawing.Point(63, 113)
        Me.cbxStopBits.Name = "cbxStopBits"
        Me.cbxStopBits.Size = New System.Drawing.Size(52, 21)
        Me.cbxStopBits.TabIndex = 16
        '
        'tbxPropPortFound
        '
        Me.tbxPropPortFound.Location = New System.Drawing.Point(461, 48)
        Me.tbxPropPortFound.Name = "tbxPropPortFound"
        Me.tbxPropPortFound.ReadOnly = True
        Me.tbxPropPortFound.Size = New System.Drawing.Size(100, 20)
        Me.tbxPropPortFound.TabIndex = 19
        '
        'tbxPropChipVersion
        '
        Me.tbxPropChipVersion.Location = New System.Drawing.Point(461, 82)
        Me.tbxPropChipVersion.Name = "tbxPropChipVersion"
        Me.tbxPropChipVersion.ReadOnly = True
        Me.tbxPropChipVersion.Size = New System.Drawing.Size(100, 20)
        Me.tbxPropChipVersion.TabIndex = 20
        '
        'lblPropellerPort1
        '
        Me.lblPropellerPort1.AutoSize = True
        Me.lblPropellerPort1.Location = New System.Drawing.Point(363, 42)
        Me.lblPropellerPort1.Name = "lblPropellerPort1"
        Me.lblPropellerPort1.Size = New System.Drawing.Size(92, 13)
        Me.lblPropellerPort1.TabIndex = 21
        Me.lblPropellerPort1.Text = "Propeller appears "
        '
        'lblPropellerPort2
        '
        Me.lblPropellerPort2.AutoSize = True
        Me.lblPropellerPort2.Location = New System.Drawing.Point(388, 56)
        Me.lblPropellerPort2.Name = "lblPropellerPort2"
        Me.lblPropellerPort2.Size = New System.Drawing.Size(67, 13)
        Me.lblPropellerPort2.TabIndex = 22
        Me.lblPropellerPort2.Text = "to be on port"
        '
        'lblPropellerChipVersion
        '
        Me.lblPropellerChipVersion.AutoSize = True
        Me.lblPropellerChipVersion.Location = New System.Drawing.Point(347, 85)
        Me.lblPropellerChipVersion.Name = "lblPropellerChipVersion"
        Me.lblPropellerChipVersion.Size = New System.Drawing.Size(108, 13)
        Me.lblPropellerChipVersion.TabIndex = 23
        Me.lblPropellerChipVersion.Text = "Propeller chip version"
        '
        'btnClearText
        '
        Me.btnClearText.Location = New System.Drawing.Point(11, 164)
        Me.btnClearText.Name = "btnClearText"
        Me.btnClearText.Size = New System.Drawing.Size(75, 23)
        Me.btnClearText.TabIndex = 15
        Me.btnClearText.Text = "Clear Text"
        Me.btnClearText.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(473, 210)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 27
        Me.btnSend.Text = "Send Data"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnCopySerialDataTextBox
        '
        Me.btnCopySerialDataTextBox.Location = New System.Drawing.Point(101, 164)
        Me.btnCopySerialDataTextBox.Name = "btnCopySerialDataTextBox"
        Me.btnCopySerialDataTextBox.Size = New System.Drawing.Size(75, 23)
        Me.btnCopySerialDataTextBox.TabIndex = 24
        Me.btnCopySerialDataTextBox.Text = "Copy Text"
        Me.btnCopySerialDataTextBox.UseVisualStyleBackColor = True
        '
        'btnResetProp
        '
        Me.btnResetProp.Location = New System.Drawing.Point(122, 12)
        Me.btnResetProp.Name = "btnResetProp"
        Me.btnResetProp.Size = New System.Drawing.Size(75, 23)
        Me.btnResetProp.TabIndex = 25
        Me.btnResetProp.Text = "Reset"
        Me.btnResetProp.UseVisualStyleBackColor = True
        '
        'btnDetectPort
        '
        Me.btnDetectPort.Location = New System.Drawing.Point(477, 12)
        Me.btnDetectPort.Name = "btnDetectPort"
        Me.btnDetectPort.Size = New System.Drawing.Size(75, 23)
        Me.btnDetectPort.TabIndex = 3
        Me.btnDetectPort.Text = "Detect Port"
        Me.btnDetectPort.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(13, 13)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(75, 23)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Enabled = False
        Me.btnStop.Location = New System.Drawing.Point(13, 42)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 1
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'tbxSendData
        '
        Me.tbxSendData.Location = New System.Drawing.Point(15, 210)
        Me.tbxSendData.Multiline = True
        Me.tbxSendData.Name = "tbxSendData"
        Me.tbxSendData.Size = New System.Drawing.Size(452, 20)
        Me.tbxSendData.TabIndex = 26
        '
        'SerialPort1
        '
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(477, 137)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(75, 23)
        Me.button3.TabIndex = 17
        Me.button3.Text = "Test Delim"
        Me.button3.UseVisualStyleBackColor = True
        Me.button3.Visible = False
        '
        'button4
        '
        Me.button4.Location = New System.Drawing.Point(477, 166)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(75, 23)
        Me.button4.TabIndex = 18
        Me.button4.Text = "Test Segm"
        Me.button4.UseVisualStyleBackColor = True
        Me.button4.Visible = False
        '
        'INMessageLabel
        '
        Me.INMessageLabel.AutoSize = True
        Me.INMessageLabel.Location = New System.Drawing.Point(215, 164)
        Me.INMessageLabel.Name = "INMessageLabel"
        Me.INMessageLabel.Size = New System.Drawing.Size(87, 13)
        Me.INMessageLabel.TabIndex = 28
        Me.INMessageLabel.Text = "INMessageLabel"
        '
        'PropellerBGSerialForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 543)
        Me.Controls.Add(Me.INMessageLabel)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.tbxSendData)
        Me.Controls.Add(Me.btnResetProp)
        Me.Controls.Add(Me.btnCopySerialDataTextBox)
        Me.Controls.Add(Me.lblPropellerChipVersion)
        Me.Controls.Add(Me.lblPropellerPort2)
        Me.Controls.Add(Me.lblPropellerPort1)
        Me.Controls.Add(Me.tbxPropChipVersion)
        Me.Controls.Add(Me.tbxPropPortFound)
        Me.Controls.Add(Me.button4)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.cbxStopBits)
        Me.Controls.Add(Me.btnClearText)
        Me.Controls.Add(Me.cbxParityBits)
        Me.Controls.Add(Me.lblStopBits)
        Me.Controls.Add(Me.lblParityBits)
        Me.Controls.Add(Me.tbxDataBits)
        Me.Controls.Add(Me.lblDataBits)
        Me.Controls.Add(Me.lblSelectSpeed)
        Me.Controls.Add(Me.cbxSerialSpeed)
        Me.Controls.Add(Me.lblSelectPort)
        Me.Controls.Add(Me.cbxSerialPort)
        Me.Controls.Add(Me.btnDetectPort)
        Me.Controls.Add(Me.tbxSerialData)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PropellerBGSerialForm"
        Me.Text = "Propeller Serial App"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private tbxSerialData As System.Windows.Forms.TextBox
    Private cbxSerialPort As System.Windows.Forms.ComboBox
    Private lblSelectPort As System.Windows.Forms.Label
    Private lblSelectSpeed As System.Windows.Forms.Label
    Private cbxSerialSpeed As System.Windows.Forms.ComboBox
    Private lblDataBits As System.Windows.Forms.Label
    Private tbxDataBits As System.Windows.Forms.TextBox
    Private lblParityBits As System.Windows.Forms.Label
    Private lblStopBits As System.Windows.Forms.Label
    Private cbxParityBits As System.Windows.Forms.ComboBox
    Private cbxStopBits As System.Windows.Forms.ComboBox
    Private tbxPropPortFound As System.Windows.Forms.TextBox
    Private tbxPropChipVersion As System.Windows.Forms.TextBox
    Private lblPropellerPort1 As System.Windows.Forms.Label
    Private lblPropellerPort2 As System.Windows.Forms.Label
    Private lblPropellerChipVersion As System.Windows.Forms.Label
    Private WithEvents btnClearText As System.Windows.Forms.Button
    Private WithEvents btnSend As System.Windows.Forms.Button
    Private WithEvents btnCopySerialDataTextBox As System.Windows.Forms.Button
    Private WithEvents btnResetProp As System.Windows.Forms.Button
    Private WithEvents btnDetectPort As System.Windows.Forms.Button
    Private WithEvents btnStart As System.Windows.Forms.Button
    Private WithEvents btnStop As System.Windows.Forms.Button
    Private WithEvents tbxSendData As System.Windows.Forms.TextBox
    Friend WithEvents SerialPort1 As SerialPort
    Private WithEvents button3 As System.Windows.Forms.Button
    Private WithEvents button4 As System.Windows.Forms.Button
    Private WithEvents INMessageLabel As System.Windows.Forms.Label
End Class
End Namespace
