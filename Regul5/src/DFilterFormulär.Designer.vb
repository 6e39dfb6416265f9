<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DFilterFormulär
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
        Me.OKKnapp = New System.Windows.Forms.Button()
        Me.CloseKnapp = New System.Windows.Forms.Button()
        Me.DBufferSizeTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DFilterTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKKnapp
        '
        Me.OKKnapp.AutoSize = True
        Me.OKKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKKnapp.Location = New System.Drawing.Point(30, 139)
        Me.OKKnapp.Name = "OKKnapp"
        Me.OKKnapp.Size = New System.Drawing.Size(80, 30)
        Me.OKKnapp.TabIndex = 7
        Me.OKKnapp.Text = "OK"
        Me.OKKnapp.UseVisualStyleBackColor = True
        '
        'CloseKnapp
        '
        Me.CloseKnapp.AutoSize = True
        Me.CloseKnapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseKnapp.Location = New System.Drawing.Point(128, 139)
        Me.CloseKnapp.Name = "CloseKnapp"
        Me.CloseKnapp.Size = New System.Drawing.Size(80, 30)
        Me.CloseKnapp.TabIndex = 6
        Me.CloseKnapp.Text = "Avbryt"
        Me.CloseKnapp.UseVisualStyleBackColor = True
        '
        'DBufferSizeTextBox
        '
        Me.DBufferSizeTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DBufferSizeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBufferSizeTextBox.Location = New System.Drawing.Point(227, 69)
        Me.DBufferSizeTextBox.Name = "DBufferSizeTextBox"
        Me.DBufferSizeTextBox.Size = New System.Drawing.Size(50, 24)
        Me.DBufferSizeTextBox.TabIndex = 19
        Me.DBufferSizeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(195, 46)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Bufferstorlek D-Funktion Minimum 2"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DFilterTextBox
        '
        Me.DFilterTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DFilterTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DFilterTextBox.Location = New System.Drawing.Point(227, 22)
        Me.DFilterTextBox.Name = "DFilterTextBox"
        Me.DFilterTextBox.Size = New System.Drawing.Size(76, 24)
        Me.DFilterTextBox.TabIndex = 17
        Me.DFilterTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(86, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "DFilter [S]     "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'DFilterFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(325, 182)
        Me.ControlBox = False
        Me.Controls.Add(Me.DBufferSizeTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DFilterTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OKKnapp)
        Me.Controls.Add(Me.CloseKnapp)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DFilterFormulär"
        Me.Text = "DFilter och Storlek på D-Buffer"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKKnapp As System.Windows.Forms.Button
    Friend WithEvents CloseKnapp As System.Windows.Forms.Button
    Friend WithEvents DBufferSizeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DFilterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
End Class
