<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BinärRutaFormulär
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
        Me.OnOffButton = New System.Windows.Forms.Button()
        Me.IndikatorLabel = New System.Windows.Forms.Label()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OnOffButton
        '
        Me.OnOffButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OnOffButton.Location = New System.Drawing.Point(23, 23)
        Me.OnOffButton.Name = "OnOffButton"
        Me.OnOffButton.Size = New System.Drawing.Size(100, 40)
        Me.OnOffButton.TabIndex = 0
        Me.OnOffButton.Text = "OnOffButton"
        Me.OnOffButton.UseVisualStyleBackColor = True
        '
        'IndikatorLabel
        '
        Me.IndikatorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IndikatorLabel.Location = New System.Drawing.Point(150, 25)
        Me.IndikatorLabel.Name = "IndikatorLabel"
        Me.IndikatorLabel.Size = New System.Drawing.Size(107, 38)
        Me.IndikatorLabel.TabIndex = 1
        Me.IndikatorLabel.Text = "IndikatorLabel"
        Me.IndikatorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'BinRutaFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 87)
        Me.ControlBox = False
        Me.Controls.Add(Me.IndikatorLabel)
        Me.Controls.Add(Me.OnOffButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BinRutaFormulär"
        Me.Text = "BinRutaFormulär"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OnOffButton As System.Windows.Forms.Button
    Friend WithEvents IndikatorLabel As System.Windows.Forms.Label
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
End Class
