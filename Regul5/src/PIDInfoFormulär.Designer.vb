<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIDInfoFormulär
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MinusLabel = New System.Windows.Forms.Label()
        Me.PlusLabel = New System.Windows.Forms.Label()
        Me.UtTextLabel = New System.Windows.Forms.Label()
        Me.ArvTextLabel = New System.Windows.Forms.Label()
        Me.BorTextLabel = New System.Windows.Forms.Label()
        Me.UtLabel = New System.Windows.Forms.Label()
        Me.BiasLabel = New System.Windows.Forms.Label()
        Me.D_Label = New System.Windows.Forms.Label()
        Me.I_Label = New System.Windows.Forms.Label()
        Me.P_Label = New System.Windows.Forms.Label()
        Me.ArvLabel = New System.Windows.Forms.Label()
        Me.BorLabel = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.RegInfoTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DRLabel = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackgroundImage = My.Resources.Resources.PI_bild
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Panel1.Controls.Add(Me.DRLabel)
        Me.Panel1.Controls.Add(Me.MinusLabel)
        Me.Panel1.Controls.Add(Me.PlusLabel)
        Me.Panel1.Controls.Add(Me.UtTextLabel)
        Me.Panel1.Controls.Add(Me.ArvTextLabel)
        Me.Panel1.Controls.Add(Me.BorTextLabel)
        Me.Panel1.Controls.Add(Me.UtLabel)
        Me.Panel1.Controls.Add(Me.BiasLabel)
        Me.Panel1.Controls.Add(Me.D_Label)
        Me.Panel1.Controls.Add(Me.I_Label)
        Me.Panel1.Controls.Add(Me.P_Label)
        Me.Panel1.Controls.Add(Me.ArvLabel)
        Me.Panel1.Controls.Add(Me.BorLabel)
        Me.Panel1.Location = New System.Drawing.Point(-1, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 151)
        Me.Panel1.TabIndex = 0
        '
        'MinusLabel
        '
        Me.MinusLabel.AutoSize = True
        Me.MinusLabel.Location = New System.Drawing.Point(63, 7)
        Me.MinusLabel.Name = "MinusLabel"
        Me.MinusLabel.Size = New System.Drawing.Size(10, 13)
        Me.MinusLabel.TabIndex = 13
        Me.MinusLabel.Text = "-"
        Me.MinusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlusLabel
        '
        Me.PlusLabel.AutoSize = True
        Me.PlusLabel.Location = New System.Drawing.Point(23, 7)
        Me.PlusLabel.Name = "PlusLabel"
        Me.PlusLabel.Size = New System.Drawing.Size(13, 13)
        Me.PlusLabel.TabIndex = 12
        Me.PlusLabel.Text = "+"
        Me.PlusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UtTextLabel
        '
        Me.UtTextLabel.AutoSize = True
        Me.UtTextLabel.Location = New System.Drawing.Point(274, 7)
        Me.UtTextLabel.Name = "UtTextLabel"
        Me.UtTextLabel.Size = New System.Drawing.Size(25, 13)
        Me.UtTextLabel.TabIndex = 11
        Me.UtTextLabel.Text = "Styr"
        Me.UtTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ArvTextLabel
        '
        Me.ArvTextLabel.AutoSize = True
        Me.ArvTextLabel.Location = New System.Drawing.Point(83, 138)
        Me.ArvTextLabel.Name = "ArvTextLabel"
        Me.ArvTextLabel.Size = New System.Drawing.Size(44, 13)
        Me.ArvTextLabel.TabIndex = 10
        Me.ArvTextLabel.Text = "Ärvärde"
        Me.ArvTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BorTextLabel
        '
        Me.BorTextLabel.AutoSize = True
        Me.BorTextLabel.Location = New System.Drawing.Point(23, 97)
        Me.BorTextLabel.Name = "BorTextLabel"
        Me.BorTextLabel.Size = New System.Drawing.Size(50, 13)
        Me.BorTextLabel.TabIndex = 9
        Me.BorTextLabel.Text = "Börvärde"
        Me.BorTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UtLabel
        '
        Me.UtLabel.AutoSize = True
        Me.UtLabel.Location = New System.Drawing.Point(285, 57)
        Me.UtLabel.Name = "UtLabel"
        Me.UtLabel.Size = New System.Drawing.Size(44, 13)
        Me.UtLabel.TabIndex = 8
        Me.UtLabel.Text = "UtLabel"
        Me.UtLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BiasLabel
        '
        Me.BiasLabel.AutoSize = True
        Me.BiasLabel.Location = New System.Drawing.Point(274, 87)
        Me.BiasLabel.Name = "BiasLabel"
        Me.BiasLabel.Size = New System.Drawing.Size(53, 13)
        Me.BiasLabel.TabIndex = 7
        Me.BiasLabel.Text = "BiasLabel"
        Me.BiasLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BiasLabel.Visible = False
        '
        'D_Label
        '
        Me.D_Label.AutoSize = True
        Me.D_Label.Location = New System.Drawing.Point(242, 119)
        Me.D_Label.Name = "D_Label"
        Me.D_Label.Size = New System.Drawing.Size(47, 13)
        Me.D_Label.TabIndex = 6
        Me.D_Label.Text = "D_Label"
        Me.D_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.D_Label.Visible = False
        '
        'I_Label
        '
        Me.I_Label.AutoSize = True
        Me.I_Label.Location = New System.Drawing.Point(185, 119)
        Me.I_Label.Name = "I_Label"
        Me.I_Label.Size = New System.Drawing.Size(42, 13)
        Me.I_Label.TabIndex = 5
        Me.I_Label.Text = "I_Label"
        Me.I_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.I_Label.Visible = False
        '
        'P_Label
        '
        Me.P_Label.AutoSize = True
        Me.P_Label.Location = New System.Drawing.Point(133, 119)
        Me.P_Label.Name = "P_Label"
        Me.P_Label.Size = New System.Drawing.Size(46, 13)
        Me.P_Label.TabIndex = 4
        Me.P_Label.Text = "P_Label"
        Me.P_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ArvLabel
        '
        Me.ArvLabel.AutoSize = True
        Me.ArvLabel.Location = New System.Drawing.Point(78, 119)
        Me.ArvLabel.Name = "ArvLabel"
        Me.ArvLabel.Size = New System.Drawing.Size(49, 13)
        Me.ArvLabel.TabIndex = 3
        Me.ArvLabel.Text = "ArvLabel"
        Me.ArvLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BorLabel
        '
        Me.BorLabel.AutoSize = True
        Me.BorLabel.Location = New System.Drawing.Point(23, 119)
        Me.BorLabel.Name = "BorLabel"
        Me.BorLabel.Size = New System.Drawing.Size(49, 13)
        Me.BorLabel.TabIndex = 2
        Me.BorLabel.Text = "BorLabel"
        Me.BorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(254, 169)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(69, 20)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'RegInfoTimer
        '
        '
        'DRLabel
        '
        Me.DRLabel.AutoSize = True
        Me.DRLabel.Location = New System.Drawing.Point(100, 7)
        Me.DRLabel.Name = "DRLabel"
        Me.DRLabel.Size = New System.Drawing.Size(49, 13)
        Me.DRLabel.TabIndex = 14
        Me.DRLabel.Text = "DRLabel"
        Me.DRLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PIDInfoFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(335, 201)
        Me.ControlBox = False
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PIDInfoFormulär"
        Me.Text = "PIDInfoForm"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents D_Label As System.Windows.Forms.Label
    Friend WithEvents I_Label As System.Windows.Forms.Label
    Friend WithEvents P_Label As System.Windows.Forms.Label
    Friend WithEvents ArvLabel As System.Windows.Forms.Label
    Friend WithEvents BorLabel As System.Windows.Forms.Label
    Friend WithEvents BiasLabel As System.Windows.Forms.Label
    Friend WithEvents UtLabel As System.Windows.Forms.Label
    Friend WithEvents RegInfoTimer As System.Windows.Forms.Timer
    Friend WithEvents BorTextLabel As System.Windows.Forms.Label
    Friend WithEvents ArvTextLabel As System.Windows.Forms.Label
    Friend WithEvents UtTextLabel As System.Windows.Forms.Label
    Friend WithEvents MinusLabel As System.Windows.Forms.Label
    Friend WithEvents PlusLabel As System.Windows.Forms.Label
    Friend WithEvents DRLabel As System.Windows.Forms.Label
End Class
