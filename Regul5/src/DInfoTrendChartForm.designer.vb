<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DInfoTrendChartFormulär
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
        Me.LabelsUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DduFinalLabel = New System.Windows.Forms.Label()
        Me.DFltTidLabel = New System.Windows.Forms.Label()
        Me.DDUnfilteredLabel = New System.Windows.Forms.Label()
        Me.DduAfterGainLabel = New System.Windows.Forms.Label()
        Me.DTidLabel = New System.Windows.Forms.Label()
        Me.GainLabel = New System.Windows.Forms.Label()
        Me.LutLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NyGroupBox1 = New Regul5.NyGroupBox()
        Me.LutningTextLabel = New System.Windows.Forms.Label()
        Me.LutningLabel = New System.Windows.Forms.Label()
        Me.MeasValueLabel = New System.Windows.Forms.Label()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.WaveLengthTextBox = New System.Windows.Forms.TextBox()
        Me.AmplitudeTextBox = New System.Windows.Forms.TextBox()
        Me.AmplitudeLabel = New System.Windows.Forms.Label()
        Me.WaveLengthLabel = New System.Windows.Forms.Label()
        Me.SetupButton = New System.Windows.Forms.Button()
        Me.DInfoTrendUserChartControl1 = New Regul5.DInfoTrendUserChartControl()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelsUpdateTimer
        '
        Me.LabelsUpdateTimer.Enabled = True
        Me.LabelsUpdateTimer.Interval = 200
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackgroundImage = My.Resources.Resources.D_funktion_BW
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DduFinalLabel)
        Me.Panel1.Controls.Add(Me.DFltTidLabel)
        Me.Panel1.Controls.Add(Me.DDUnfilteredLabel)
        Me.Panel1.Controls.Add(Me.DduAfterGainLabel)
        Me.Panel1.Controls.Add(Me.DTidLabel)
        Me.Panel1.Controls.Add(Me.GainLabel)
        Me.Panel1.Controls.Add(Me.LutLabel)
        Me.Panel1.Location = New System.Drawing.Point(17, 451)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(411, 83)
        Me.Panel1.TabIndex = 17
        '
        'DduFinalLabel
        '
        Me.DduFinalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DduFinalLabel.Location = New System.Drawing.Point(354, 29)
        Me.DduFinalLabel.Name = "DduFinalLabel"
        Me.DduFinalLabel.Size = New System.Drawing.Size(69, 18)
        Me.DduFinalLabel.TabIndex = 24
        Me.DduFinalLabel.Text = "DduFinalLabel"
        Me.DduFinalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DFltTidLabel
        '
        Me.DFltTidLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DFltTidLabel.Location = New System.Drawing.Point(264, 64)
        Me.DFltTidLabel.Name = "DFltTidLabel"
        Me.DFltTidLabel.Size = New System.Drawing.Size(142, 18)
        Me.DFltTidLabel.TabIndex = 23
        Me.DFltTidLabel.Text = "DFltTidLabel"
        Me.DFltTidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DDUnfilteredLabel
        '
        Me.DDUnfilteredLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DDUnfilteredLabel.Location = New System.Drawing.Point(228, 29)
        Me.DDUnfilteredLabel.Name = "DDUnfilteredLabel"
        Me.DDUnfilteredLabel.Size = New System.Drawing.Size(57, 18)
        Me.DDUnfilteredLabel.TabIndex = 22
        Me.DDUnfilteredLabel.Text = "DDUnfilteredLabel"
        Me.DDUnfilteredLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DduAfterGainLabel
        '
        Me.DduAfterGainLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DduAfterGainLabel.Location = New System.Drawing.Point(112, 29)
        Me.DduAfterGainLabel.Name = "DduAfterGainLabel"
        Me.DduAfterGainLabel.Size = New System.Drawing.Size(57, 18)
        Me.DduAfterGainLabel.TabIndex = 21
        Me.DduAfterGainLabel.Text = "DduAfterGainLabel"
        Me.DduAfterGainLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DTidLabel
        '
        Me.DTidLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTidLabel.Location = New System.Drawing.Point(174, 67)
        Me.DTidLabel.Name = "DTidLabel"
        Me.DTidLabel.Size = New System.Drawing.Size(96, 18)
        Me.DTidLabel.TabIndex = 20
        Me.DTidLabel.Text = "DTidLabel"
        Me.DTidLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GainLabel
        '
        Me.GainLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GainLabel.Location = New System.Drawing.Point(56, 63)
        Me.GainLabel.Name = "GainLabel"
        Me.GainLabel.Size = New System.Drawing.Size(74, 18)
        Me.GainLabel.TabIndex = 19
        Me.GainLabel.Text = "GainLabel"
        Me.GainLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LutLabel
        '
        Me.LutLabel.AutoSize = True
        Me.LutLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LutLabel.Location = New System.Drawing.Point(17, 29)
        Me.LutLabel.Name = "LutLabel"
        Me.LutLabel.Size = New System.Drawing.Size(63, 18)
        Me.LutLabel.TabIndex = 18
        Me.LutLabel.Text = "0.00"
        Me.LutLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(847, 512)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(82, 25)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'NyGroupBox1
        '
        Me.NyGroupBox1.BorderColor = System.Drawing.Color.Black
        Me.NyGroupBox1.Location = New System.Drawing.Point(727, 438)
        Me.NyGroupBox1.Name = "NyGroupBox1"
        Me.NyGroupBox1.Size = New System.Drawing.Size(106, 61)
        Me.NyGroupBox1.TabIndex = 20
        Me.NyGroupBox1.TabStop = False
        Me.NyGroupBox1.Text = "Val av insignal "
        Me.ToolTip1.SetToolTip(Me.NyGroupBox1, "Val av insignal till D-funktionen. Regulatorns ärvärde eller  en sinussignal.")
        '
        'LutningTextLabel
        '
        Me.LutningTextLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LutningTextLabel.Location = New System.Drawing.Point(447, 481)
        Me.LutningTextLabel.Name = "LutningTextLabel"
        Me.LutningTextLabel.Size = New System.Drawing.Size(128, 25)
        Me.LutningTextLabel.TabIndex = 7
        Me.LutningTextLabel.Text = "LutningTextLabel"
        Me.LutningTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LutningLabel
        '
        Me.LutningLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LutningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LutningLabel.Location = New System.Drawing.Point(443, 511)
        Me.LutningLabel.Name = "LutningLabel"
        Me.LutningLabel.Size = New System.Drawing.Size(69, 18)
        Me.LutningLabel.TabIndex = 6
        Me.LutningLabel.Text = "LutningLabel"
        Me.LutningLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MeasValueLabel
        '
        Me.MeasValueLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MeasValueLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeasValueLabel.Location = New System.Drawing.Point(443, 451)
        Me.MeasValueLabel.Name = "MeasValueLabel"
        Me.MeasValueLabel.Size = New System.Drawing.Size(69, 18)
        Me.MeasValueLabel.TabIndex = 18
        Me.MeasValueLabel.Text = "MeasValueLabel"
        Me.MeasValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UpdateButton
        '
        Me.UpdateButton.Location = New System.Drawing.Point(727, 512)
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(106, 25)
        Me.UpdateButton.TabIndex = 19
        Me.UpdateButton.Text = "UpdateButton"
        Me.UpdateButton.UseVisualStyleBackColor = True
        '
        'WaveLengthTextBox
        '
        Me.WaveLengthTextBox.Location = New System.Drawing.Point(842, 441)
        Me.WaveLengthTextBox.Name = "WaveLengthTextBox"
        Me.WaveLengthTextBox.Size = New System.Drawing.Size(67, 20)
        Me.WaveLengthTextBox.TabIndex = 3
        Me.WaveLengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AmplitudeTextBox
        '
        Me.AmplitudeTextBox.Location = New System.Drawing.Point(842, 480)
        Me.AmplitudeTextBox.Name = "AmplitudeTextBox"
        Me.AmplitudeTextBox.Size = New System.Drawing.Size(67, 20)
        Me.AmplitudeTextBox.TabIndex = 2
        Me.AmplitudeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AmplitudeLabel
        '
        Me.AmplitudeLabel.Location = New System.Drawing.Point(844, 464)
        Me.AmplitudeLabel.Name = "AmplitudeLabel"
        Me.AmplitudeLabel.Size = New System.Drawing.Size(65, 13)
        Me.AmplitudeLabel.TabIndex = 1
        Me.AmplitudeLabel.Text = "Amplitud [%]"
        '
        'WaveLengthLabel
        '
        Me.WaveLengthLabel.Location = New System.Drawing.Point(839, 425)
        Me.WaveLengthLabel.Name = "WaveLengthLabel"
        Me.WaveLengthLabel.Size = New System.Drawing.Size(70, 13)
        Me.WaveLengthLabel.TabIndex = 0
        Me.WaveLengthLabel.Text = "Våglängd [S]"
        '
        'SetupButton
        '
        Me.SetupButton.Location = New System.Drawing.Point(727, 407)
        Me.SetupButton.Name = "SetupButton"
        Me.SetupButton.Size = New System.Drawing.Size(106, 25)
        Me.SetupButton.TabIndex = 21
        Me.SetupButton.Text = "Setup"
        Me.SetupButton.UseVisualStyleBackColor = True
        '
        'DInfoTrendUserChartControl1
        '
        Me.DInfoTrendUserChartControl1.Location = New System.Drawing.Point(17, 12)
        Me.DInfoTrendUserChartControl1.Name = "DInfoTrendUserChartControl1"
        Me.DInfoTrendUserChartControl1.Size = New System.Drawing.Size(658, 209)
        Me.DInfoTrendUserChartControl1.TabIndex = 5
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'DInfoTrendChartFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(941, 546)
        Me.ControlBox = False
        Me.Controls.Add(Me.SetupButton)
        Me.Controls.Add(Me.WaveLengthTextBox)
        Me.Controls.Add(Me.NyGroupBox1)
        Me.Controls.Add(Me.AmplitudeTextBox)
        Me.Controls.Add(Me.UpdateButton)
        Me.Controls.Add(Me.AmplitudeLabel)
        Me.Controls.Add(Me.WaveLengthLabel)
        Me.Controls.Add(Me.MeasValueLabel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LutningTextLabel)
        Me.Controls.Add(Me.LutningLabel)
        Me.Controls.Add(Me.DInfoTrendUserChartControl1)
        Me.Controls.Add(Me.CloseButton)
        Me.MaximizeBox = False
        Me.Name = "DInfoTrendChartFormulär"
        Me.Text = "DInfoTrendChartForm"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DInfoTrendUserChartControl1 As Regul5.DInfoTrendUserChartControl
    Friend WithEvents LabelsUpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LutLabel As System.Windows.Forms.Label
    Friend WithEvents GainLabel As System.Windows.Forms.Label
    Friend WithEvents DTidLabel As System.Windows.Forms.Label
    Friend WithEvents DduAfterGainLabel As System.Windows.Forms.Label
    Friend WithEvents DDUnfilteredLabel As System.Windows.Forms.Label
    Friend WithEvents DFltTidLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DduFinalLabel As System.Windows.Forms.Label
    Friend WithEvents LutningTextLabel As System.Windows.Forms.Label
    Friend WithEvents LutningLabel As System.Windows.Forms.Label
    Friend WithEvents MeasValueLabel As System.Windows.Forms.Label
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents NyGroupBox1 As Regul5.NyGroupBox
    Friend WithEvents WaveLengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmplitudeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AmplitudeLabel As System.Windows.Forms.Label
    Friend WithEvents WaveLengthLabel As System.Windows.Forms.Label
    Friend WithEvents SetupButton As System.Windows.Forms.Button
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
End Class
