<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LarmSetFormulär
    Inherits System.Windows.Forms.Form

    'Formen åsidosätter dispose för att rensa komponentlistan.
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

    'Krävs av Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Form Designer.
    'Den kan ändras med hjälp av Windows Form Designer.  
    'Ändra den inte i kodredigeringsprogrammet.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.VerkställKnapp = New System.Windows.Forms.Button
        Me.CloseKnapp = New System.Windows.Forms.Button
        Me.OKKnapp = New System.Windows.Forms.Button
        Me.LText = New System.Windows.Forms.TextBox
        Me.LLarmScroll = New System.Windows.Forms.VScrollBar
        Me.HLarmScroll = New System.Windows.Forms.VScrollBar
        Me.HText = New System.Windows.Forms.TextBox
        Me.LarmVisningButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'VerkställKnapp
        '
        Me.VerkställKnapp.AutoSize = True
        Me.VerkställKnapp.Location = New System.Drawing.Point(180, 56)
        Me.VerkställKnapp.Name = "VerkställKnapp"
        Me.VerkställKnapp.Size = New System.Drawing.Size(80, 45)
        Me.VerkställKnapp.TabIndex = 0
        Me.VerkställKnapp.Text = "Verkställ"
        Me.VerkställKnapp.UseVisualStyleBackColor = True
        '
        'CloseKnapp
        '
        Me.CloseKnapp.AutoSize = True
        Me.CloseKnapp.Location = New System.Drawing.Point(180, 116)
        Me.CloseKnapp.Name = "CloseKnapp"
        Me.CloseKnapp.Size = New System.Drawing.Size(80, 45)
        Me.CloseKnapp.TabIndex = 1
        Me.CloseKnapp.Text = "Avbryt"
        Me.CloseKnapp.UseVisualStyleBackColor = True
        '
        'OKKnapp
        '
        Me.OKKnapp.AutoSize = True
        Me.OKKnapp.Location = New System.Drawing.Point(180, 177)
        Me.OKKnapp.Name = "OKKnapp"
        Me.OKKnapp.Size = New System.Drawing.Size(80, 45)
        Me.OKKnapp.TabIndex = 2
        Me.OKKnapp.Text = "OK"
        Me.OKKnapp.UseVisualStyleBackColor = True
        '
        'LText
        '
        Me.LText.Location = New System.Drawing.Point(28, 5)
        Me.LText.Name = "LText"
        Me.LText.Size = New System.Drawing.Size(44, 20)
        Me.LText.TabIndex = 3
        Me.LText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LLarmScroll
        '
        Me.LLarmScroll.LargeChange = 1
        Me.LLarmScroll.Location = New System.Drawing.Point(27, 28)
        Me.LLarmScroll.Name = "LLarmScroll"
        Me.LLarmScroll.Size = New System.Drawing.Size(45, 308)
        Me.LLarmScroll.TabIndex = 4
        '
        'HLarmScroll
        '
        Me.HLarmScroll.LargeChange = 1
        Me.HLarmScroll.Location = New System.Drawing.Point(86, 28)
        Me.HLarmScroll.Name = "HLarmScroll"
        Me.HLarmScroll.Size = New System.Drawing.Size(45, 308)
        Me.HLarmScroll.TabIndex = 5
        '
        'HText
        '
        Me.HText.Location = New System.Drawing.Point(86, 5)
        Me.HText.Name = "HText"
        Me.HText.Size = New System.Drawing.Size(47, 20)
        Me.HText.TabIndex = 6
        Me.HText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmVisningButton
        '
        Me.LarmVisningButton.AutoSize = True
        Me.LarmVisningButton.Location = New System.Drawing.Point(180, 281)
        Me.LarmVisningButton.Name = "LarmVisningButton"
        Me.LarmVisningButton.Size = New System.Drawing.Size(109, 45)
        Me.LarmVisningButton.TabIndex = 7
        Me.LarmVisningButton.Text = "Larmvisning"
        Me.LarmVisningButton.UseVisualStyleBackColor = True
        '
        'LarmSetFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 369)
        Me.ControlBox = False
        Me.Controls.Add(Me.LarmVisningButton)
        Me.Controls.Add(Me.HText)
        Me.Controls.Add(Me.HLarmScroll)
        Me.Controls.Add(Me.LLarmScroll)
        Me.Controls.Add(Me.LText)
        Me.Controls.Add(Me.OKKnapp)
        Me.Controls.Add(Me.CloseKnapp)
        Me.Controls.Add(Me.VerkställKnapp)
        Me.Name = "LarmSetFormulär"
        Me.Text = "LarmSetFormulär"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VerkställKnapp As System.Windows.Forms.Button
    Friend WithEvents CloseKnapp As System.Windows.Forms.Button
    Friend WithEvents OKKnapp As System.Windows.Forms.Button
    Friend WithEvents LText As System.Windows.Forms.TextBox
    Friend WithEvents LLarmScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents HLarmScroll As System.Windows.Forms.VScrollBar
    Friend WithEvents HText As System.Windows.Forms.TextBox
    Friend WithEvents LarmVisningButton As System.Windows.Forms.Button
End Class
