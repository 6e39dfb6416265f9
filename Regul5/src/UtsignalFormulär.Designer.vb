<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UtFormulär
    Inherits System.Windows.Forms.Form

    'Formuläröverskrivningar rensar komponentlistan.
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

    'Obs! Följande procedur krävs av Windows Form-designern
    'Det kan ändras med hjälp av Windows Form-designern.  
    'Använd inte kodredigeraren för att ändra den.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.VerkställKnapp = New System.Windows.Forms.Button()
        Me.CloseKnapp = New System.Windows.Forms.Button()
        Me.OKKnapp = New System.Windows.Forms.Button()
        Me.UtTextBox = New System.Windows.Forms.TextBox()
        Me.UtScroll = New System.Windows.Forms.VScrollBar()
        Me.UorScroll = New System.Windows.Forms.VScrollBar()
        Me.GränsLabel1 = New System.Windows.Forms.Label()
        Me.GränsLabel2 = New System.Windows.Forms.Label()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.UtMinLabel = New System.Windows.Forms.Label()
        Me.UtMaxLabel = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ApplyImmediateCheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VerkställKnapp
        '
        Me.VerkställKnapp.AutoSize = True
        Me.VerkställKnapp.Location = New System.Drawing.Point(121, 59)
        Me.VerkställKnapp.Name = "VerkställKnapp"
        Me.VerkställKnapp.Size = New System.Drawing.Size(80, 45)
        Me.VerkställKnapp.TabIndex = 0
        Me.VerkställKnapp.Text = "Verkställ"
        Me.VerkställKnapp.UseVisualStyleBackColor = True
        '
        'CloseKnapp
        '
        Me.CloseKnapp.AutoSize = True
        Me.CloseKnapp.Location = New System.Drawing.Point(123, 110)
        Me.CloseKnapp.Name = "CloseKnapp"
        Me.CloseKnapp.Size = New System.Drawing.Size(80, 45)
        Me.CloseKnapp.TabIndex = 1
        Me.CloseKnapp.Text = "Avbryt"
        Me.CloseKnapp.UseVisualStyleBackColor = True
        '
        'OKKnapp
        '
        Me.OKKnapp.AutoSize = True
        Me.OKKnapp.Location = New System.Drawing.Point(123, 177)
        Me.OKKnapp.Name = "OKKnapp"
        Me.OKKnapp.Size = New System.Drawing.Size(80, 45)
        Me.OKKnapp.TabIndex = 2
        Me.OKKnapp.Text = "OK"
        Me.OKKnapp.UseVisualStyleBackColor = True
        '
        'UtTextBox
        '
        Me.UtTextBox.Location = New System.Drawing.Point(121, 249)
        Me.UtTextBox.Name = "UtTextBox"
        Me.UtTextBox.Size = New System.Drawing.Size(97, 20)
        Me.UtTextBox.TabIndex = 3
        Me.UtTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UtScroll
        '
        Me.UtScroll.LargeChange = 1
        Me.UtScroll.Location = New System.Drawing.Point(27, 28)
        Me.UtScroll.Name = "UtScroll"
        Me.UtScroll.Padding = New System.Windows.Forms.Padding(1)
        Me.UtScroll.Size = New System.Drawing.Size(45, 308)
        Me.UtScroll.TabIndex = 4
        '
        'UorScroll
        '
        Me.UorScroll.Location = New System.Drawing.Point(27, 28)
        Me.UorScroll.Name = "UorScroll"
        Me.UorScroll.Size = New System.Drawing.Size(45, 308)
        Me.UorScroll.TabIndex = 4
        '
        'GränsLabel1
        '
        Me.GränsLabel1.Location = New System.Drawing.Point(97, 299)
        Me.GränsLabel1.Name = "GränsLabel1"
        Me.GränsLabel1.Size = New System.Drawing.Size(149, 20)
        Me.GränsLabel1.TabIndex = 7
        Me.GränsLabel1.Text = "  Gränser för utsignal"
        Me.GränsLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GränsLabel2
        '
        Me.GränsLabel2.Location = New System.Drawing.Point(97, 319)
        Me.GränsLabel2.Name = "GränsLabel2"
        Me.GränsLabel2.Size = New System.Drawing.Size(155, 20)
        Me.GränsLabel2.TabIndex = 8
        Me.GränsLabel2.Text = "när regulatorn står i auto"
        Me.GränsLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'UtMinLabel
        '
        Me.UtMinLabel.Location = New System.Drawing.Point(107, 352)
        Me.UtMinLabel.Name = "UtMinLabel"
        Me.UtMinLabel.Size = New System.Drawing.Size(49, 18)
        Me.UtMinLabel.TabIndex = 9
        Me.UtMinLabel.Text = "UtMinLabel"
        Me.UtMinLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UtMaxLabel
        '
        Me.UtMaxLabel.Location = New System.Drawing.Point(178, 352)
        Me.UtMaxLabel.Name = "UtMaxLabel"
        Me.UtMaxLabel.Size = New System.Drawing.Size(49, 18)
        Me.UtMaxLabel.TabIndex = 10
        Me.UtMaxLabel.Text = "UtMaxLabel"
        Me.UtMaxLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ApplyImmediateCheckBox
        '
        Me.ApplyImmediateCheckBox.AutoSize = True
        Me.ApplyImmediateCheckBox.Location = New System.Drawing.Point(215, 74)
        Me.ApplyImmediateCheckBox.Name = "ApplyImmediateCheckBox"
        Me.ApplyImmediateCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.ApplyImmediateCheckBox.TabIndex = 11
        Me.ApplyImmediateCheckBox.UseVisualStyleBackColor = True
        '
        'UtFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(262, 395)
        Me.ControlBox = False
        Me.Controls.Add(Me.ApplyImmediateCheckBox)
        Me.Controls.Add(Me.UtMaxLabel)
        Me.Controls.Add(Me.UtMinLabel)
        Me.Controls.Add(Me.GränsLabel2)
        Me.Controls.Add(Me.GränsLabel1)
        Me.Controls.Add(Me.UtScroll)
        Me.Controls.Add(Me.UtTextBox)
        Me.Controls.Add(Me.OKKnapp)
        Me.Controls.Add(Me.CloseKnapp)
        Me.Controls.Add(Me.VerkställKnapp)
        Me.Name = "UtFormulär"
        Me.Text = "UtForm"
        Me.TopMost = True
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VerkställKnapp As System.Windows.Forms.Button
    Friend WithEvents CloseKnapp As System.Windows.Forms.Button
    Friend WithEvents OKKnapp As System.Windows.Forms.Button
    Friend WithEvents UtTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UtScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents UorScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents GränsLabel1 As System.Windows.Forms.Label
    Friend WithEvents GränsLabel2 As System.Windows.Forms.Label
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents UtMaxLabel As System.Windows.Forms.Label
    Friend WithEvents UtMinLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ApplyImmediateCheckBox As System.Windows.Forms.CheckBox
End Class
