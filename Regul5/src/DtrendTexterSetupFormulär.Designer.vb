<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DtrendTexterSetupFormulär
    Inherits System.Windows.Forms.Form

    'Formen överskrider Dispose för rensning av komponentlistan.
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

    'Krävs av Windows Form-designern
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Form-designern.
    'Den kan ändras med Windows Form-designern.
    'Ändra den inte med kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextColorLabel = New System.Windows.Forms.Label()
        Me.T_Label_14 = New System.Windows.Forms.Label()
        Me.TextDirLabel = New System.Windows.Forms.Label()
        Me.T_Label_16 = New System.Windows.Forms.Label()
        Me.T_label_15 = New System.Windows.Forms.Label()
        Me.TextFontLabel = New System.Windows.Forms.Label()
        Me.T_Label_11 = New System.Windows.Forms.Label()
        Me.T_Label_13 = New System.Windows.Forms.Label()
        Me.T_Label_12 = New System.Windows.Forms.Label()
        Me.Y_TextBox = New System.Windows.Forms.TextBox()
        Me.X_TextBox = New System.Windows.Forms.TextBox()
        Me.TrendTextBox = New System.Windows.Forms.TextBox()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.AvbrytButton = New System.Windows.Forms.Button()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextColorLabel
        '
        Me.TextColorLabel.Location = New System.Drawing.Point(137, 70)
        Me.TextColorLabel.Name = "TextColorLabel"
        Me.TextColorLabel.Size = New System.Drawing.Size(56, 20)
        Me.TextColorLabel.TabIndex = 106
        Me.TextColorLabel.Text = "TextColorLabel"
        '
        'T_Label_14
        '
        Me.T_Label_14.Location = New System.Drawing.Point(137, 55)
        Me.T_Label_14.Name = "T_Label_14"
        Me.T_Label_14.Size = New System.Drawing.Size(56, 13)
        Me.T_Label_14.TabIndex = 105
        Me.T_Label_14.Text = "Färg"
        '
        'TextDirLabel
        '
        Me.TextDirLabel.Location = New System.Drawing.Point(288, 58)
        Me.TextDirLabel.Name = "TextDirLabel"
        Me.TextDirLabel.Size = New System.Drawing.Size(96, 13)
        Me.TextDirLabel.TabIndex = 104
        Me.TextDirLabel.Text = "TextDirLabel"
        Me.TextDirLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Label_16
        '
        Me.T_Label_16.Location = New System.Drawing.Point(212, 58)
        Me.T_Label_16.Name = "T_Label_16"
        Me.T_Label_16.Size = New System.Drawing.Size(56, 13)
        Me.T_Label_16.TabIndex = 103
        Me.T_Label_16.Text = "Riktning"
        Me.T_Label_16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_label_15
        '
        Me.T_label_15.Location = New System.Drawing.Point(216, 24)
        Me.T_label_15.Name = "T_label_15"
        Me.T_label_15.Size = New System.Drawing.Size(52, 13)
        Me.T_label_15.TabIndex = 102
        Me.T_label_15.Text = "Font"
        Me.T_label_15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextFontLabel
        '
        Me.TextFontLabel.Location = New System.Drawing.Point(288, 13)
        Me.TextFontLabel.Name = "TextFontLabel"
        Me.TextFontLabel.Size = New System.Drawing.Size(286, 35)
        Me.TextFontLabel.TabIndex = 101
        Me.TextFontLabel.Text = "TextFontLabel"
        Me.TextFontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'T_Label_11
        '
        Me.T_Label_11.Location = New System.Drawing.Point(22, 13)
        Me.T_Label_11.Name = "T_Label_11"
        Me.T_Label_11.Size = New System.Drawing.Size(66, 13)
        Me.T_Label_11.TabIndex = 100
        Me.T_Label_11.Text = "Text"
        '
        'T_Label_13
        '
        Me.T_Label_13.Location = New System.Drawing.Point(80, 55)
        Me.T_Label_13.Name = "T_Label_13"
        Me.T_Label_13.Size = New System.Drawing.Size(37, 13)
        Me.T_Label_13.TabIndex = 99
        Me.T_Label_13.Text = "Y %"
        '
        'T_Label_12
        '
        Me.T_Label_12.Location = New System.Drawing.Point(14, 54)
        Me.T_Label_12.Name = "T_Label_12"
        Me.T_Label_12.Size = New System.Drawing.Size(36, 13)
        Me.T_Label_12.TabIndex = 98
        Me.T_Label_12.Text = "X %"
        '
        'Y_TextBox
        '
        Me.Y_TextBox.Location = New System.Drawing.Point(83, 70)
        Me.Y_TextBox.Name = "Y_TextBox"
        Me.Y_TextBox.Size = New System.Drawing.Size(46, 20)
        Me.Y_TextBox.TabIndex = 97
        Me.Y_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'X_TextBox
        '
        Me.X_TextBox.Location = New System.Drawing.Point(14, 70)
        Me.X_TextBox.Name = "X_TextBox"
        Me.X_TextBox.Size = New System.Drawing.Size(46, 20)
        Me.X_TextBox.TabIndex = 96
        Me.X_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrendTextBox
        '
        Me.TrendTextBox.Location = New System.Drawing.Point(12, 32)
        Me.TrendTextBox.Name = "TrendTextBox"
        Me.TrendTextBox.Size = New System.Drawing.Size(181, 20)
        Me.TrendTextBox.TabIndex = 95
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(366, 83)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyButton.TabIndex = 107
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(432, 83)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(60, 32)
        Me.AvbrytButton.TabIndex = 108
        Me.AvbrytButton.Text = "Stäng"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'DtrendTexterSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(595, 118)
        Me.ControlBox = False
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.TextColorLabel)
        Me.Controls.Add(Me.T_Label_14)
        Me.Controls.Add(Me.TextDirLabel)
        Me.Controls.Add(Me.T_Label_16)
        Me.Controls.Add(Me.T_label_15)
        Me.Controls.Add(Me.TextFontLabel)
        Me.Controls.Add(Me.T_Label_11)
        Me.Controls.Add(Me.T_Label_13)
        Me.Controls.Add(Me.T_Label_12)
        Me.Controls.Add(Me.Y_TextBox)
        Me.Controls.Add(Me.X_TextBox)
        Me.Controls.Add(Me.TrendTextBox)
        Me.Name = "DtrendTexterSetup"
        Me.Text = "DtrendTexterSetup"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextColorLabel As System.Windows.Forms.Label
    Friend WithEvents T_Label_14 As System.Windows.Forms.Label
    Friend WithEvents TextDirLabel As System.Windows.Forms.Label
    Friend WithEvents T_Label_16 As System.Windows.Forms.Label
    Friend WithEvents T_label_15 As System.Windows.Forms.Label
    Friend WithEvents TextFontLabel As System.Windows.Forms.Label
    Friend WithEvents T_Label_11 As System.Windows.Forms.Label
    Friend WithEvents T_Label_13 As System.Windows.Forms.Label
    Friend WithEvents T_Label_12 As System.Windows.Forms.Label
    Friend WithEvents Y_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents X_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents TrendTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button

End Class
