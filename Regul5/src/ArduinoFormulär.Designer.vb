<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArduinoFormulär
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
        Me.BtnEchoSend = New System.Windows.Forms.Button
        Me.txtAfltSendData = New System.Windows.Forms.TextBox
        Me.BtnAfltSend = New System.Windows.Forms.Button
        Me.txtSetAOutValueSendData = New System.Windows.Forms.TextBox
        Me.BtnSetAOutValueSend = New System.Windows.Forms.Button
        Me.txtSetAOutPinSendData = New System.Windows.Forms.TextBox
        Me.BtnSetAOutPinSend = New System.Windows.Forms.Button
        Me.txtSetPinOutSendData = New System.Windows.Forms.TextBox
        Me.BtnSetPinOutSend = New System.Windows.Forms.Button
        Me.txtPinsOutSendData = New System.Windows.Forms.TextBox
        Me.BtnPinsOutSend = New System.Windows.Forms.Button
        Me.txtPinsInSendData = New System.Windows.Forms.TextBox
        Me.BtnPinsInSend = New System.Windows.Forms.Button
        Me.txtOffsetSendData = New System.Windows.Forms.TextBox
        Me.BtnOffsetSend = New System.Windows.Forms.Button
        Me.txtSlopeSendData = New System.Windows.Forms.TextBox
        Me.BtnSlopeSend = New System.Windows.Forms.Button
        Me.txtDecimalsSendData = New System.Windows.Forms.TextBox
        Me.BtnDecimalsSend = New System.Windows.Forms.Button
        Me.txtADUsedSendData = New System.Windows.Forms.TextBox
        Me.BtnADUsedSend = New System.Windows.Forms.Button
        Me.txtNAvgSendData = New System.Windows.Forms.TextBox
        Me.BtnNAvgSend = New System.Windows.Forms.Button
        Me.txtSendData = New System.Windows.Forms.TextBox
        Me.txtSerialText = New System.Windows.Forms.TextBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnRefreshPorts = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.txtPort = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'BtnEchoSend
        '
        Me.BtnEchoSend.Location = New System.Drawing.Point(279, 352)
        Me.BtnEchoSend.Name = "BtnEchoSend"
        Me.BtnEchoSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnEchoSend.TabIndex = 71
        Me.BtnEchoSend.Text = "Echo"
        Me.BtnEchoSend.UseVisualStyleBackColor = True
        '
        'txtAfltSendData
        '
        Me.txtAfltSendData.Location = New System.Drawing.Point(21, 92)
        Me.txtAfltSendData.Name = "txtAfltSendData"
        Me.txtAfltSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtAfltSendData.TabIndex = 70
        Me.txtAfltSendData.Text = "3"
        '
        'BtnAfltSend
        '
        Me.BtnAfltSend.Location = New System.Drawing.Point(279, 91)
        Me.BtnAfltSend.Name = "BtnAfltSend"
        Me.BtnAfltSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnAfltSend.TabIndex = 69
        Me.BtnAfltSend.Text = "Aflt"
        Me.BtnAfltSend.UseVisualStyleBackColor = True
        '
        'txtSetAOutValueSendData
        '
        Me.txtSetAOutValueSendData.Location = New System.Drawing.Point(21, 326)
        Me.txtSetAOutValueSendData.Name = "txtSetAOutValueSendData"
        Me.txtSetAOutValueSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtSetAOutValueSendData.TabIndex = 68
        Me.txtSetAOutValueSendData.Text = "2128"
        '
        'BtnSetAOutValueSend
        '
        Me.BtnSetAOutValueSend.Location = New System.Drawing.Point(279, 325)
        Me.BtnSetAOutValueSend.Name = "BtnSetAOutValueSend"
        Me.BtnSetAOutValueSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnSetAOutValueSend.TabIndex = 67
        Me.BtnSetAOutValueSend.Text = "AutPin"
        Me.BtnSetAOutValueSend.UseVisualStyleBackColor = True
        '
        'txtSetAOutPinSendData
        '
        Me.txtSetAOutPinSendData.Location = New System.Drawing.Point(21, 300)
        Me.txtSetAOutPinSendData.Name = "txtSetAOutPinSendData"
        Me.txtSetAOutPinSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtSetAOutPinSendData.TabIndex = 66
        Me.txtSetAOutPinSendData.Text = "11"
        '
        'BtnSetAOutPinSend
        '
        Me.BtnSetAOutPinSend.Location = New System.Drawing.Point(279, 299)
        Me.BtnSetAOutPinSend.Name = "BtnSetAOutPinSend"
        Me.BtnSetAOutPinSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnSetAOutPinSend.TabIndex = 65
        Me.BtnSetAOutPinSend.Text = "AutPin"
        Me.BtnSetAOutPinSend.UseVisualStyleBackColor = True
        '
        'txtSetPinOutSendData
        '
        Me.txtSetPinOutSendData.Location = New System.Drawing.Point(21, 274)
        Me.txtSetPinOutSendData.Name = "txtSetPinOutSendData"
        Me.txtSetPinOutSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtSetPinOutSendData.TabIndex = 64
        Me.txtSetPinOutSendData.Text = "11"
        '
        'BtnSetPinOutSend
        '
        Me.BtnSetPinOutSend.Location = New System.Drawing.Point(279, 273)
        Me.BtnSetPinOutSend.Name = "BtnSetPinOutSend"
        Me.BtnSetPinOutSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnSetPinOutSend.TabIndex = 63
        Me.BtnSetPinOutSend.Text = "Set Pin"
        Me.BtnSetPinOutSend.UseVisualStyleBackColor = True
        '
        'txtPinsOutSendData
        '
        Me.txtPinsOutSendData.Location = New System.Drawing.Point(21, 248)
        Me.txtPinsOutSendData.Name = "txtPinsOutSendData"
        Me.txtPinsOutSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtPinsOutSendData.TabIndex = 62
        Me.txtPinsOutSendData.Text = "1"
        '
        'BtnPinsOutSend
        '
        Me.BtnPinsOutSend.Location = New System.Drawing.Point(279, 247)
        Me.BtnPinsOutSend.Name = "BtnPinsOutSend"
        Me.BtnPinsOutSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnPinsOutSend.TabIndex = 61
        Me.BtnPinsOutSend.Text = "Pin ut"
        Me.BtnPinsOutSend.UseVisualStyleBackColor = True
        '
        'txtPinsInSendData
        '
        Me.txtPinsInSendData.Location = New System.Drawing.Point(21, 222)
        Me.txtPinsInSendData.Name = "txtPinsInSendData"
        Me.txtPinsInSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtPinsInSendData.TabIndex = 60
        Me.txtPinsInSendData.Text = "5"
        '
        'BtnPinsInSend
        '
        Me.BtnPinsInSend.Location = New System.Drawing.Point(279, 221)
        Me.BtnPinsInSend.Name = "BtnPinsInSend"
        Me.BtnPinsInSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnPinsInSend.TabIndex = 59
        Me.BtnPinsInSend.Text = "Pin In"
        Me.BtnPinsInSend.UseVisualStyleBackColor = True
        '
        'txtOffsetSendData
        '
        Me.txtOffsetSendData.Location = New System.Drawing.Point(21, 196)
        Me.txtOffsetSendData.Name = "txtOffsetSendData"
        Me.txtOffsetSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtOffsetSendData.TabIndex = 58
        Me.txtOffsetSendData.Text = "2-24.8"
        '
        'BtnOffsetSend
        '
        Me.BtnOffsetSend.Location = New System.Drawing.Point(279, 195)
        Me.BtnOffsetSend.Name = "BtnOffsetSend"
        Me.BtnOffsetSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnOffsetSend.TabIndex = 57
        Me.BtnOffsetSend.Text = "Offset"
        Me.BtnOffsetSend.UseVisualStyleBackColor = True
        '
        'txtSlopeSendData
        '
        Me.txtSlopeSendData.Location = New System.Drawing.Point(21, 170)
        Me.txtSlopeSendData.Name = "txtSlopeSendData"
        Me.txtSlopeSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtSlopeSendData.TabIndex = 56
        Me.txtSlopeSendData.Text = "21.26"
        '
        'BtnSlopeSend
        '
        Me.BtnSlopeSend.Location = New System.Drawing.Point(279, 169)
        Me.BtnSlopeSend.Name = "BtnSlopeSend"
        Me.BtnSlopeSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnSlopeSend.TabIndex = 55
        Me.BtnSlopeSend.Text = "Slope"
        Me.BtnSlopeSend.UseVisualStyleBackColor = True
        '
        'txtDecimalsSendData
        '
        Me.txtDecimalsSendData.Location = New System.Drawing.Point(21, 144)
        Me.txtDecimalsSendData.Name = "txtDecimalsSendData"
        Me.txtDecimalsSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtDecimalsSendData.TabIndex = 54
        Me.txtDecimalsSendData.Text = "2"
        '
        'BtnDecimalsSend
        '
        Me.BtnDecimalsSend.Location = New System.Drawing.Point(279, 143)
        Me.BtnDecimalsSend.Name = "BtnDecimalsSend"
        Me.BtnDecimalsSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnDecimalsSend.TabIndex = 53
        Me.BtnDecimalsSend.Text = "Dec"
        Me.BtnDecimalsSend.UseVisualStyleBackColor = True
        '
        'txtADUsedSendData
        '
        Me.txtADUsedSendData.Location = New System.Drawing.Point(21, 118)
        Me.txtADUsedSendData.Name = "txtADUsedSendData"
        Me.txtADUsedSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtADUsedSendData.TabIndex = 52
        Me.txtADUsedSendData.Text = "21"
        '
        'BtnADUsedSend
        '
        Me.BtnADUsedSend.Location = New System.Drawing.Point(279, 117)
        Me.BtnADUsedSend.Name = "BtnADUsedSend"
        Me.BtnADUsedSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnADUsedSend.TabIndex = 51
        Me.BtnADUsedSend.Text = "ADOnOff"
        Me.BtnADUsedSend.UseVisualStyleBackColor = True
        '
        'txtNAvgSendData
        '
        Me.txtNAvgSendData.Location = New System.Drawing.Point(21, 66)
        Me.txtNAvgSendData.Name = "txtNAvgSendData"
        Me.txtNAvgSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtNAvgSendData.TabIndex = 50
        Me.txtNAvgSendData.Text = "5"
        '
        'BtnNAvgSend
        '
        Me.BtnNAvgSend.Location = New System.Drawing.Point(279, 65)
        Me.BtnNAvgSend.Name = "BtnNAvgSend"
        Me.BtnNAvgSend.Size = New System.Drawing.Size(58, 21)
        Me.BtnNAvgSend.TabIndex = 49
        Me.BtnNAvgSend.Text = "Avg"
        Me.BtnNAvgSend.UseVisualStyleBackColor = True
        '
        'txtSendData
        '
        Me.txtSendData.Location = New System.Drawing.Point(21, 40)
        Me.txtSendData.Name = "txtSendData"
        Me.txtSendData.Size = New System.Drawing.Size(252, 20)
        Me.txtSendData.TabIndex = 48
        Me.txtSendData.Text = "5000000"
        '
        'txtSerialText
        '
        Me.txtSerialText.Location = New System.Drawing.Point(21, 387)
        Me.txtSerialText.Multiline = True
        Me.txtSerialText.Name = "txtSerialText"
        Me.txtSerialText.Size = New System.Drawing.Size(315, 320)
        Me.txtSerialText.TabIndex = 47
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(37, 713)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(48, 21)
        Me.btnClear.TabIndex = 46
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Comport"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(269, 713)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(48, 21)
        Me.btnExit.TabIndex = 44
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnRefreshPorts
        '
        Me.btnRefreshPorts.Location = New System.Drawing.Point(200, 14)
        Me.btnRefreshPorts.Name = "btnRefreshPorts"
        Me.btnRefreshPorts.Size = New System.Drawing.Size(63, 21)
        Me.btnRefreshPorts.TabIndex = 43
        Me.btnRefreshPorts.Text = "Uppdatera"
        Me.btnRefreshPorts.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(279, 39)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(58, 21)
        Me.btnSend.TabIndex = 42
        Me.btnSend.Text = "Send"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'txtPort
        '
        Me.txtPort.FormattingEnabled = True
        Me.txtPort.Location = New System.Drawing.Point(71, 14)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(123, 21)
        Me.txtPort.TabIndex = 41
        '
        'ArduinoFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 747)
        Me.Controls.Add(Me.BtnEchoSend)
        Me.Controls.Add(Me.txtAfltSendData)
        Me.Controls.Add(Me.BtnAfltSend)
        Me.Controls.Add(Me.txtSetAOutValueSendData)
        Me.Controls.Add(Me.BtnSetAOutValueSend)
        Me.Controls.Add(Me.txtSetAOutPinSendData)
        Me.Controls.Add(Me.BtnSetAOutPinSend)
        Me.Controls.Add(Me.txtSetPinOutSendData)
        Me.Controls.Add(Me.BtnSetPinOutSend)
        Me.Controls.Add(Me.txtPinsOutSendData)
        Me.Controls.Add(Me.BtnPinsOutSend)
        Me.Controls.Add(Me.txtPinsInSendData)
        Me.Controls.Add(Me.BtnPinsInSend)
        Me.Controls.Add(Me.txtOffsetSendData)
        Me.Controls.Add(Me.BtnOffsetSend)
        Me.Controls.Add(Me.txtSlopeSendData)
        Me.Controls.Add(Me.BtnSlopeSend)
        Me.Controls.Add(Me.txtDecimalsSendData)
        Me.Controls.Add(Me.BtnDecimalsSend)
        Me.Controls.Add(Me.txtADUsedSendData)
        Me.Controls.Add(Me.BtnADUsedSend)
        Me.Controls.Add(Me.txtNAvgSendData)
        Me.Controls.Add(Me.BtnNAvgSend)
        Me.Controls.Add(Me.txtSendData)
        Me.Controls.Add(Me.txtSerialText)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnRefreshPorts)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.txtPort)
        Me.Name = "ArduinoFormulär"
        Me.Text = "ArduinoFormulär"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnEchoSend As System.Windows.Forms.Button
    Friend WithEvents txtAfltSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnAfltSend As System.Windows.Forms.Button
    Friend WithEvents txtSetAOutValueSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetAOutValueSend As System.Windows.Forms.Button
    Friend WithEvents txtSetAOutPinSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetAOutPinSend As System.Windows.Forms.Button
    Friend WithEvents txtSetPinOutSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetPinOutSend As System.Windows.Forms.Button
    Friend WithEvents txtPinsOutSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnPinsOutSend As System.Windows.Forms.Button
    Friend WithEvents txtPinsInSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnPinsInSend As System.Windows.Forms.Button
    Friend WithEvents txtOffsetSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnOffsetSend As System.Windows.Forms.Button
    Friend WithEvents txtSlopeSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnSlopeSend As System.Windows.Forms.Button
    Friend WithEvents txtDecimalsSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnDecimalsSend As System.Windows.Forms.Button
    Friend WithEvents txtADUsedSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnADUsedSend As System.Windows.Forms.Button
    Friend WithEvents txtNAvgSendData As System.Windows.Forms.TextBox
    Friend WithEvents BtnNAvgSend As System.Windows.Forms.Button
    Friend WithEvents txtSendData As System.Windows.Forms.TextBox
    Friend WithEvents txtSerialText As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnRefreshPorts As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtPort As System.Windows.Forms.ComboBox
End Class
