<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InitListFormulär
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
        Me.components = New System.ComponentModel.Container
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.AddARowButton = New System.Windows.Forms.Button
        Me.RemoveARowButton = New System.Windows.Forms.Button
        Me.NoAItemsLabel = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.NoBItemsLabel = New System.Windows.Forms.Label
        Me.RemoveBRowButton = New System.Windows.Forms.Button
        Me.AddBRowButton = New System.Windows.Forms.Button
        Me.ColumnAIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnAValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnComment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Rows = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnAIndex, Me.ColumnAValue, Me.ColumnComment, Me.Rows})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 64)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(786, 218)
        Me.DataGridView1.TabIndex = 19
        '
        'AddARowButton
        '
        Me.AddARowButton.Location = New System.Drawing.Point(27, 21)
        Me.AddARowButton.Name = "AddARowButton"
        Me.AddARowButton.Size = New System.Drawing.Size(76, 37)
        Me.AddARowButton.TabIndex = 20
        Me.AddARowButton.Text = "Lägg till rad"
        Me.AddARowButton.UseVisualStyleBackColor = True
        '
        'RemoveARowButton
        '
        Me.RemoveARowButton.Location = New System.Drawing.Point(109, 21)
        Me.RemoveARowButton.Name = "RemoveARowButton"
        Me.RemoveARowButton.Size = New System.Drawing.Size(76, 37)
        Me.RemoveARowButton.TabIndex = 21
        Me.RemoveARowButton.Text = "Ta bort rad"
        Me.RemoveARowButton.UseVisualStyleBackColor = True
        '
        'NoAItemsLabel
        '
        Me.NoAItemsLabel.AutoSize = True
        Me.NoAItemsLabel.Location = New System.Drawing.Point(202, 29)
        Me.NoAItemsLabel.Name = "NoAItemsLabel"
        Me.NoAItemsLabel.Size = New System.Drawing.Size(72, 13)
        Me.NoAItemsLabel.TabIndex = 23
        Me.NoAItemsLabel.Text = "NoItemsLabel"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.DataGridView2.Location = New System.Drawing.Point(12, 379)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(786, 218)
        Me.DataGridView2.TabIndex = 24
        '
        'NoBItemsLabel
        '
        Me.NoBItemsLabel.AutoSize = True
        Me.NoBItemsLabel.Location = New System.Drawing.Point(202, 344)
        Me.NoBItemsLabel.Name = "NoBItemsLabel"
        Me.NoBItemsLabel.Size = New System.Drawing.Size(79, 13)
        Me.NoBItemsLabel.TabIndex = 27
        Me.NoBItemsLabel.Text = "NoBItemsLabel"
        '
        'RemoveBRowButton
        '
        Me.RemoveBRowButton.Location = New System.Drawing.Point(109, 336)
        Me.RemoveBRowButton.Name = "RemoveBRowButton"
        Me.RemoveBRowButton.Size = New System.Drawing.Size(76, 37)
        Me.RemoveBRowButton.TabIndex = 26
        Me.RemoveBRowButton.Text = "Ta bort rad"
        Me.RemoveBRowButton.UseVisualStyleBackColor = True
        '
        'AddBRowButton
        '
        Me.AddBRowButton.Location = New System.Drawing.Point(27, 336)
        Me.AddBRowButton.Name = "AddBRowButton"
        Me.AddBRowButton.Size = New System.Drawing.Size(76, 37)
        Me.AddBRowButton.TabIndex = 25
        Me.AddBRowButton.Text = "Lägg till rad"
        Me.AddBRowButton.UseVisualStyleBackColor = True
        '
        'ColumnAIndex
        '
        Me.ColumnAIndex.HeaderText = "Nummer på A(..)"
        Me.ColumnAIndex.Name = "ColumnAIndex"
        Me.ColumnAIndex.Width = 60
        '
        'ColumnAValue
        '
        Me.ColumnAValue.HeaderText = "Start- Värde"
        Me.ColumnAValue.Name = "ColumnAValue"
        Me.ColumnAValue.Width = 60
        '
        'ColumnComment
        '
        Me.ColumnComment.HeaderText = "Kommentar"
        Me.ColumnComment.Name = "ColumnComment"
        Me.ColumnComment.Width = 300
        '
        'Rows
        '
        Me.Rows.HeaderText = "Blocklista Rad"
        Me.Rows.Name = "Rows"
        Me.Rows.Width = 80
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nummer på B(..)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Kommentar"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 300
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Blocklista Rad"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'InitListFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(865, 641)
        Me.Controls.Add(Me.NoBItemsLabel)
        Me.Controls.Add(Me.RemoveBRowButton)
        Me.Controls.Add(Me.AddBRowButton)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.NoAItemsLabel)
        Me.Controls.Add(Me.RemoveARowButton)
        Me.Controls.Add(Me.AddARowButton)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "InitListFormulär"
        Me.Text = "Listor med A- och B-signaler som skall initieras innan blocklistan startar."
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents AddARowButton As System.Windows.Forms.Button
    Friend WithEvents RemoveARowButton As System.Windows.Forms.Button
    Friend WithEvents NoAItemsLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents NoBItemsLabel As System.Windows.Forms.Label
    Friend WithEvents RemoveBRowButton As System.Windows.Forms.Button
    Friend WithEvents AddBRowButton As System.Windows.Forms.Button
    Friend WithEvents ColumnAIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rows As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
