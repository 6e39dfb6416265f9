<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LarmFormulär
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TidColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KretsColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TidColumn, Me.KretsColumn, Me.TextColumn})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(384, 261)
        Me.DataGridView1.TabIndex = 0
        '
        'TidColumn
        '
        Me.TidColumn.HeaderText = "Tid"
        Me.TidColumn.Name = "TidColumn"
        Me.TidColumn.ReadOnly = True
        Me.TidColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'KretsColumn
        '
        Me.KretsColumn.HeaderText = "Krets"
        Me.KretsColumn.Name = "KretsColumn"
        Me.KretsColumn.ReadOnly = True
        Me.KretsColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TextColumn
        '
        Me.TextColumn.HeaderText = "Text"
        Me.TextColumn.Name = "TextColumn"
        Me.TextColumn.ReadOnly = True
        Me.TextColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'LarmFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 261)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "LarmFormulär"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Larmlista"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TidColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KretsColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
