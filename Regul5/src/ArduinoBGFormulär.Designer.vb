<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArduinoBGFormulär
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
        Me.ArduinoInfoGroupBox = New System.Windows.Forms.GroupBox()
        Me.txtSerialText = New System.Windows.Forms.TextBox()
        Me.FilterGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.BinInGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DAGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ArduinoInfoGroupBox.SuspendLayout()
        Me.FilterGroupBox.SuspendLayout()
        Me.BinInGroupBox.SuspendLayout()
        Me.DAGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'ArduinoInfoGroupBox
        '
        Me.ArduinoInfoGroupBox.Controls.Add(Me.txtSerialText)
        Me.ArduinoInfoGroupBox.Location = New System.Drawing.Point(234, 35)
        Me.ArduinoInfoGroupBox.Name = "ArduinoInfoGroupBox"
        Me.ArduinoInfoGroupBox.Size = New System.Drawing.Size(284, 645)
        Me.ArduinoInfoGroupBox.TabIndex = 51
        Me.ArduinoInfoGroupBox.TabStop = False
        Me.ArduinoInfoGroupBox.Text = "Information hämtad från Arduino. "
        '
        'txtSerialText
        '
        Me.txtSerialText.Location = New System.Drawing.Point(6, 19)
        Me.txtSerialText.Multiline = True
        Me.txtSerialText.Name = "txtSerialText"
        Me.txtSerialText.Size = New System.Drawing.Size(272, 620)
        Me.txtSerialText.TabIndex = 48
        '
        'FilterGroupBox
        '
        Me.FilterGroupBox.Controls.Add(Me.Label1)
        Me.FilterGroupBox.Controls.Add(Me.Label3)
        Me.FilterGroupBox.Location = New System.Drawing.Point(6, 54)
        Me.FilterGroupBox.Name = "FilterGroupBox"
        Me.FilterGroupBox.Size = New System.Drawing.Size(222, 121)
        Me.FilterGroupBox.TabIndex = 82
        Me.FilterGroupBox.TabStop = False
        Me.FilterGroupBox.Text = "A/D-omvandling"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(101, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Värde [%]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "A/D Kanal"
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(46, 21)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(102, 24)
        Me.CloseButton.TabIndex = 83
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'BinInGroupBox
        '
        Me.BinInGroupBox.Controls.Add(Me.Label2)
        Me.BinInGroupBox.Controls.Add(Me.Label4)
        Me.BinInGroupBox.Location = New System.Drawing.Point(6, 192)
        Me.BinInGroupBox.Name = "BinInGroupBox"
        Me.BinInGroupBox.Size = New System.Drawing.Size(222, 121)
        Me.BinInGroupBox.TabIndex = 83
        Me.BinInGroupBox.TabStop = False
        Me.BinInGroupBox.Text = "Binära insignaler"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(107, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Status"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Kanal"
        '
        'DAGroupBox
        '
        Me.DAGroupBox.Controls.Add(Me.Label5)
        Me.DAGroupBox.Controls.Add(Me.Label6)
        Me.DAGroupBox.Location = New System.Drawing.Point(6, 334)
        Me.DAGroupBox.Name = "DAGroupBox"
        Me.DAGroupBox.Size = New System.Drawing.Size(222, 103)
        Me.DAGroupBox.TabIndex = 83
        Me.DAGroupBox.TabStop = False
        Me.DAGroupBox.Text = "D/A-omvandling"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(101, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Värde [0 - 255]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "DA- Kanal"
        '
        'ArduinoBGFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 714)
        Me.ControlBox = False
        Me.Controls.Add(Me.DAGroupBox)
        Me.Controls.Add(Me.BinInGroupBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.FilterGroupBox)
        Me.Controls.Add(Me.ArduinoInfoGroupBox)
        Me.Name = "ArduinoBGFormulär"
        Me.Text = "Arduino Signaler"
        Me.ArduinoInfoGroupBox.ResumeLayout(False)
        Me.ArduinoInfoGroupBox.PerformLayout()
        Me.FilterGroupBox.ResumeLayout(False)
        Me.FilterGroupBox.PerformLayout()
        Me.BinInGroupBox.ResumeLayout(False)
        Me.BinInGroupBox.PerformLayout()
        Me.DAGroupBox.ResumeLayout(False)
        Me.DAGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ArduinoInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents txtSerialText As System.Windows.Forms.TextBox
    Friend WithEvents FilterGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents BinInGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DAGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
