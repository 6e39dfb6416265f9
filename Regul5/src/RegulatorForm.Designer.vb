<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegulatorFormulär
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
        Me.Bör_skal_label = New System.Windows.Forms.Label()
        Me.Är_skal_label = New System.Windows.Forms.Label()
        Me.Ext_skal_label = New System.Windows.Forms.Label()
        Me.Ut_skal_label = New System.Windows.Forms.Label()
        Me.MO_Label = New System.Windows.Forms.Label()
        Me.MET_Label = New System.Windows.Forms.Label()
        Me.BOR_Label = New System.Windows.Forms.Label()
        Me.ARV_Label = New System.Windows.Forms.Label()
        Me.UT_Label = New System.Windows.Forms.Label()
        Me.Bör_knapp = New System.Windows.Forms.Button()
        Me.UT_Knapp = New System.Windows.Forms.Button()
        Me.MA_Knapp = New System.Windows.Forms.Button()
        Me.LE_Knapp = New System.Windows.Forms.Button()
        Me.BorPictureBox = New System.Windows.Forms.PictureBox()
        Me.ArvPictureBox = New System.Windows.Forms.PictureBox()
        Me.UtPictureBox = New System.Windows.Forms.PictureBox()
        Me.ExtPictureBox = New System.Windows.Forms.PictureBox()
        Me.ÄR_Label = New System.Windows.Forms.Label()
        Me.LLarmPictureBox = New System.Windows.Forms.PictureBox()
        Me.HLarmPictureBox = New System.Windows.Forms.PictureBox()
        Me.RegTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RegBildUpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PixelTimer = New System.Windows.Forms.Timer(Me.components)
        Me.UT_Limit_Label = New System.Windows.Forms.Label()
        CType(Me.BorPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArvPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UtPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExtPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LLarmPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HLarmPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Bör_skal_label
        '
        Me.Bör_skal_label.AutoSize = True
        Me.Bör_skal_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bör_skal_label.Location = New System.Drawing.Point(8, 9)
        Me.Bör_skal_label.Name = "Bör_skal_label"
        Me.Bör_skal_label.Size = New System.Drawing.Size(113, 20)
        Me.Bör_skal_label.TabIndex = 0
        Me.Bör_skal_label.Text = "Bör_skal_label"
        '
        'Är_skal_label
        '
        Me.Är_skal_label.AutoSize = True
        Me.Är_skal_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Är_skal_label.Location = New System.Drawing.Point(55, 9)
        Me.Är_skal_label.Name = "Är_skal_label"
        Me.Är_skal_label.Size = New System.Drawing.Size(104, 20)
        Me.Är_skal_label.TabIndex = 1
        Me.Är_skal_label.Text = "Är_skal_label"
        '
        'Ext_skal_label
        '
        Me.Ext_skal_label.AutoSize = True
        Me.Ext_skal_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ext_skal_label.Location = New System.Drawing.Point(100, 9)
        Me.Ext_skal_label.Name = "Ext_skal_label"
        Me.Ext_skal_label.Size = New System.Drawing.Size(111, 20)
        Me.Ext_skal_label.TabIndex = 2
        Me.Ext_skal_label.Text = "Ext_skal_label"
        '
        'Ut_skal_label
        '
        Me.Ut_skal_label.AutoSize = True
        Me.Ut_skal_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ut_skal_label.Location = New System.Drawing.Point(145, 9)
        Me.Ut_skal_label.Name = "Ut_skal_label"
        Me.Ut_skal_label.Size = New System.Drawing.Size(105, 20)
        Me.Ut_skal_label.TabIndex = 3
        Me.Ut_skal_label.Text = "Ut_skal_label"
        '
        'MO_Label
        '
        Me.MO_Label.AutoSize = True
        Me.MO_Label.BackColor = System.Drawing.SystemColors.Control
        Me.MO_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MO_Label.Location = New System.Drawing.Point(211, 9)
        Me.MO_Label.Name = "MO_Label"
        Me.MO_Label.Size = New System.Drawing.Size(82, 20)
        Me.MO_Label.TabIndex = 4
        Me.MO_Label.Text = "MO_Label"
        Me.MO_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MET_Label
        '
        Me.MET_Label.AutoSize = True
        Me.MET_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MET_Label.Location = New System.Drawing.Point(211, 38)
        Me.MET_Label.Name = "MET_Label"
        Me.MET_Label.Size = New System.Drawing.Size(90, 20)
        Me.MET_Label.TabIndex = 5
        Me.MET_Label.Text = "MET_Label"
        Me.MET_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BOR_Label
        '
        Me.BOR_Label.AutoSize = True
        Me.BOR_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BOR_Label.Location = New System.Drawing.Point(239, 75)
        Me.BOR_Label.Name = "BOR_Label"
        Me.BOR_Label.Size = New System.Drawing.Size(92, 20)
        Me.BOR_Label.TabIndex = 6
        Me.BOR_Label.Text = "BOR_Label"
        Me.BOR_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ARV_Label
        '
        Me.ARV_Label.AutoSize = True
        Me.ARV_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ARV_Label.Location = New System.Drawing.Point(239, 125)
        Me.ARV_Label.Name = "ARV_Label"
        Me.ARV_Label.Size = New System.Drawing.Size(91, 20)
        Me.ARV_Label.TabIndex = 7
        Me.ARV_Label.Text = "ARV_Label"
        Me.ARV_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UT_Label
        '
        Me.UT_Label.AutoSize = True
        Me.UT_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UT_Label.Location = New System.Drawing.Point(239, 179)
        Me.UT_Label.Name = "UT_Label"
        Me.UT_Label.Size = New System.Drawing.Size(78, 20)
        Me.UT_Label.TabIndex = 8
        Me.UT_Label.Text = "UT_Label"
        Me.UT_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bör_knapp
        '
        Me.Bör_knapp.AutoSize = True
        Me.Bör_knapp.Location = New System.Drawing.Point(168, 68)
        Me.Bör_knapp.Name = "Bör_knapp"
        Me.Bör_knapp.Size = New System.Drawing.Size(65, 37)
        Me.Bör_knapp.TabIndex = 9
        Me.Bör_knapp.Text = "Bör"
        Me.Bör_knapp.UseVisualStyleBackColor = True
        '
        'UT_Knapp
        '
        Me.UT_Knapp.AutoSize = True
        Me.UT_Knapp.Location = New System.Drawing.Point(168, 172)
        Me.UT_Knapp.Name = "UT_Knapp"
        Me.UT_Knapp.Size = New System.Drawing.Size(65, 37)
        Me.UT_Knapp.TabIndex = 10
        Me.UT_Knapp.Text = "UT"
        Me.UT_Knapp.UseVisualStyleBackColor = True
        '
        'MA_Knapp
        '
        Me.MA_Knapp.AutoSize = True
        Me.MA_Knapp.Location = New System.Drawing.Point(256, 381)
        Me.MA_Knapp.Name = "MA_Knapp"
        Me.MA_Knapp.Size = New System.Drawing.Size(65, 37)
        Me.MA_Knapp.TabIndex = 11
        Me.MA_Knapp.Text = "MA"
        Me.MA_Knapp.UseVisualStyleBackColor = True
        '
        'LE_Knapp
        '
        Me.LE_Knapp.AutoSize = True
        Me.LE_Knapp.Location = New System.Drawing.Point(185, 381)
        Me.LE_Knapp.Name = "LE_Knapp"
        Me.LE_Knapp.Size = New System.Drawing.Size(59, 37)
        Me.LE_Knapp.TabIndex = 12
        Me.LE_Knapp.Text = "LE"
        Me.LE_Knapp.UseVisualStyleBackColor = True
        '
        'BorPictureBox
        '
        Me.BorPictureBox.Location = New System.Drawing.Point(12, 338)
        Me.BorPictureBox.Name = "BorPictureBox"
        Me.BorPictureBox.Size = New System.Drawing.Size(57, 36)
        Me.BorPictureBox.TabIndex = 16
        Me.BorPictureBox.TabStop = False
        '
        'ArvPictureBox
        '
        Me.ArvPictureBox.Location = New System.Drawing.Point(75, 338)
        Me.ArvPictureBox.Name = "ArvPictureBox"
        Me.ArvPictureBox.Size = New System.Drawing.Size(57, 36)
        Me.ArvPictureBox.TabIndex = 17
        Me.ArvPictureBox.TabStop = False
        '
        'UtPictureBox
        '
        Me.UtPictureBox.Location = New System.Drawing.Point(139, 339)
        Me.UtPictureBox.Name = "UtPictureBox"
        Me.UtPictureBox.Size = New System.Drawing.Size(57, 36)
        Me.UtPictureBox.TabIndex = 18
        Me.UtPictureBox.TabStop = False
        '
        'ExtPictureBox
        '
        Me.ExtPictureBox.Location = New System.Drawing.Point(12, 397)
        Me.ExtPictureBox.Name = "ExtPictureBox"
        Me.ExtPictureBox.Size = New System.Drawing.Size(57, 36)
        Me.ExtPictureBox.TabIndex = 19
        Me.ExtPictureBox.TabStop = False
        '
        'ÄR_Label
        '
        Me.ÄR_Label.AutoSize = True
        Me.ÄR_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÄR_Label.Location = New System.Drawing.Point(164, 125)
        Me.ÄR_Label.Name = "ÄR_Label"
        Me.ÄR_Label.Size = New System.Drawing.Size(80, 20)
        Me.ÄR_Label.TabIndex = 20
        Me.ÄR_Label.Text = "ÄR_Label"
        Me.ÄR_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LLarmPictureBox
        '
        Me.LLarmPictureBox.Location = New System.Drawing.Point(75, 397)
        Me.LLarmPictureBox.Name = "LLarmPictureBox"
        Me.LLarmPictureBox.Size = New System.Drawing.Size(57, 36)
        Me.LLarmPictureBox.TabIndex = 21
        Me.LLarmPictureBox.TabStop = False
        '
        'HLarmPictureBox
        '
        Me.HLarmPictureBox.Location = New System.Drawing.Point(139, 397)
        Me.HLarmPictureBox.Name = "HLarmPictureBox"
        Me.HLarmPictureBox.Size = New System.Drawing.Size(57, 36)
        Me.HLarmPictureBox.TabIndex = 22
        Me.HLarmPictureBox.TabStop = False
        '
        'PixelTimer
        '
        Me.PixelTimer.Interval = 3000
        '
        'UT_Limit_Label
        '
        Me.UT_Limit_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UT_Limit_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UT_Limit_Label.Location = New System.Drawing.Point(244, 211)
        Me.UT_Limit_Label.Name = "UT_Limit_Label"
        Me.UT_Limit_Label.Size = New System.Drawing.Size(78, 20)
        Me.UT_Limit_Label.TabIndex = 23
        Me.UT_Limit_Label.Text = "UT_Limit_Label"
        Me.UT_Limit_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegulatorFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(333, 439)
        Me.ControlBox = False
        Me.Controls.Add(Me.UT_Limit_Label)
        Me.Controls.Add(Me.HLarmPictureBox)
        Me.Controls.Add(Me.LLarmPictureBox)
        Me.Controls.Add(Me.ÄR_Label)
        Me.Controls.Add(Me.ExtPictureBox)
        Me.Controls.Add(Me.UtPictureBox)
        Me.Controls.Add(Me.ArvPictureBox)
        Me.Controls.Add(Me.BorPictureBox)
        Me.Controls.Add(Me.LE_Knapp)
        Me.Controls.Add(Me.MA_Knapp)
        Me.Controls.Add(Me.UT_Knapp)
        Me.Controls.Add(Me.Bör_knapp)
        Me.Controls.Add(Me.UT_Label)
        Me.Controls.Add(Me.ARV_Label)
        Me.Controls.Add(Me.BOR_Label)
        Me.Controls.Add(Me.MET_Label)
        Me.Controls.Add(Me.MO_Label)
        Me.Controls.Add(Me.Ut_skal_label)
        Me.Controls.Add(Me.Ext_skal_label)
        Me.Controls.Add(Me.Är_skal_label)
        Me.Controls.Add(Me.Bör_skal_label)
        Me.MaximizeBox = False
        Me.Name = "RegulatorFormulär"
        Me.Text = "RegulatorForm"
        CType(Me.BorPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArvPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UtPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExtPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LLarmPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HLarmPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Bör_skal_label As System.Windows.Forms.Label
    Friend WithEvents Är_skal_label As System.Windows.Forms.Label
    Friend WithEvents Ext_skal_label As System.Windows.Forms.Label
    Friend WithEvents Ut_skal_label As System.Windows.Forms.Label
    Friend WithEvents MO_Label As System.Windows.Forms.Label
    Friend WithEvents MET_Label As System.Windows.Forms.Label
    Friend WithEvents BOR_Label As System.Windows.Forms.Label
    Friend WithEvents ARV_Label As System.Windows.Forms.Label
    Friend WithEvents UT_Label As System.Windows.Forms.Label
    Friend WithEvents Bör_knapp As System.Windows.Forms.Button
    Friend WithEvents UT_Knapp As System.Windows.Forms.Button
    Friend WithEvents MA_Knapp As System.Windows.Forms.Button
    Friend WithEvents LE_Knapp As System.Windows.Forms.Button
    Friend WithEvents BorPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ArvPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UtPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ExtPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ÄR_Label As System.Windows.Forms.Label
    Friend WithEvents LLarmPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents HLarmPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents RegTimer As System.Windows.Forms.Timer
    Friend WithEvents RegBildUpdateTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PixelTimer As System.Windows.Forms.Timer
    Friend WithEvents UT_Limit_Label As System.Windows.Forms.Label
End Class
