<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlockForm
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.VerktygToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BytParametrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KopieraRaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InitListaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ABAnvändningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStripSubRoutines = New System.Windows.Forms.MenuStrip
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.BTxtEdit = New System.Windows.Forms.TextBox
        Me.StorlekLabel = New System.Windows.Forms.Label
        Me.LabelAfree = New System.Windows.Forms.Label
        Me.LabelBfree = New System.Windows.Forms.Label
        Me.ListViewAfree = New System.Windows.Forms.ListView
        Me.ListViewBfree = New System.Windows.Forms.ListView
        Me.StängButton = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerktygToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1184, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'VerktygToolStripMenuItem
        '
        Me.VerktygToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BytParametrarToolStripMenuItem, Me.KopieraRaderToolStripMenuItem, Me.InitListaToolStripMenuItem, Me.ABAnvändningToolStripMenuItem})
        Me.VerktygToolStripMenuItem.Name = "VerktygToolStripMenuItem"
        Me.VerktygToolStripMenuItem.Text = "&Verktyg"
        '
        'BytParametrarToolStripMenuItem
        '
        Me.BytParametrarToolStripMenuItem.Name = "BytParametrarToolStripMenuItem"
        Me.BytParametrarToolStripMenuItem.Text = "Byt / flytta A och B"
        '
        'KopieraRaderToolStripMenuItem
        '
        Me.KopieraRaderToolStripMenuItem.Name = "KopieraRaderToolStripMenuItem"
        Me.KopieraRaderToolStripMenuItem.Text = "Kopiera rader"
        '
        'InitListaToolStripMenuItem
        '
        Me.InitListaToolStripMenuItem.Name = "InitListaToolStripMenuItem"
        Me.InitListaToolStripMenuItem.Text = "Initieringslistor A och B"
        '
        'ABAnvändningToolStripMenuItem
        '
        Me.ABAnvändningToolStripMenuItem.Name = "ABAnvändningToolStripMenuItem"
        Me.ABAnvändningToolStripMenuItem.Text = "Användning av A och B"
        '
        'MenuStripSubRoutines
        '
        Me.MenuStripSubRoutines.Location = New System.Drawing.Point(0, 24)
        Me.MenuStripSubRoutines.Name = "MenuStripSubRoutines"
        Me.MenuStripSubRoutines.Size = New System.Drawing.Size(1184, 24)
        Me.MenuStripSubRoutines.TabIndex = 1
        Me.MenuStripSubRoutines.Text = "MenuStripSubRoutines"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 56)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(980, 600)
        Me.DataGridView1.TabIndex = 2
        '
        'BTxtEdit
        '
        Me.BTxtEdit.Location = New System.Drawing.Point(12, 56)
        Me.BTxtEdit.Name = "BTxtEdit"
        Me.BTxtEdit.Size = New System.Drawing.Size(80, 20)
        Me.BTxtEdit.TabIndex = 3
        Me.BTxtEdit.Visible = False
        '
        'StorlekLabel
        '
        Me.StorlekLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StorlekLabel.AutoSize = True
        Me.StorlekLabel.Location = New System.Drawing.Point(12, 668)
        Me.StorlekLabel.Name = "StorlekLabel"
        Me.StorlekLabel.Size = New System.Drawing.Size(80, 13)
        Me.StorlekLabel.TabIndex = 4
        Me.StorlekLabel.Text = "Storlek"
        '
        'LabelAfree
        '
        Me.LabelAfree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAfree.AutoSize = True
        Me.LabelAfree.Location = New System.Drawing.Point(1004, 56)
        Me.LabelAfree.Name = "LabelAfree"
        Me.LabelAfree.Size = New System.Drawing.Size(60, 13)
        Me.LabelAfree.TabIndex = 5
        Me.LabelAfree.Text = "A (röd = används)"
        '
        'LabelBfree
        '
        Me.LabelBfree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelBfree.AutoSize = True
        Me.LabelBfree.Location = New System.Drawing.Point(1004, 360)
        Me.LabelBfree.Name = "LabelBfree"
        Me.LabelBfree.Size = New System.Drawing.Size(60, 13)
        Me.LabelBfree.TabIndex = 6
        Me.LabelBfree.Text = "B (röd = används)"
        '
        'ListViewAfree
        '
        Me.ListViewAfree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewAfree.Location = New System.Drawing.Point(1004, 74)
        Me.ListViewAfree.Name = "ListViewAfree"
        Me.ListViewAfree.Size = New System.Drawing.Size(170, 280)
        Me.ListViewAfree.TabIndex = 7
        Me.ListViewAfree.UseCompatibleStateImageBehavior = False
        '
        'ListViewBfree
        '
        Me.ListViewBfree.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewBfree.Location = New System.Drawing.Point(1004, 378)
        Me.ListViewBfree.Name = "ListViewBfree"
        Me.ListViewBfree.Size = New System.Drawing.Size(170, 278)
        Me.ListViewBfree.TabIndex = 8
        Me.ListViewBfree.UseCompatibleStateImageBehavior = False
        '
        'StängButton
        '
        Me.StängButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StängButton.Location = New System.Drawing.Point(1099, 664)
        Me.StängButton.Name = "StängButton"
        Me.StängButton.Size = New System.Drawing.Size(75, 23)
        Me.StängButton.TabIndex = 9
        Me.StängButton.Text = "Stäng"
        Me.StängButton.UseVisualStyleBackColor = True
        '
        'BlockForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 696)
        Me.Controls.Add(Me.BTxtEdit)
        Me.Controls.Add(Me.StängButton)
        Me.Controls.Add(Me.ListViewBfree)
        Me.Controls.Add(Me.ListViewAfree)
        Me.Controls.Add(Me.LabelBfree)
        Me.Controls.Add(Me.LabelAfree)
        Me.Controls.Add(Me.StorlekLabel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.MenuStripSubRoutines)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "BlockForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Blocklista"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents VerktygToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BytParametrarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopieraRaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InitListaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ABAnvändningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStripSubRoutines As System.Windows.Forms.MenuStrip
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BTxtEdit As System.Windows.Forms.TextBox
    Friend WithEvents StorlekLabel As System.Windows.Forms.Label
    Friend WithEvents LabelAfree As System.Windows.Forms.Label
    Friend WithEvents LabelBfree As System.Windows.Forms.Label
    Friend WithEvents ListViewAfree As System.Windows.Forms.ListView
    Friend WithEvents ListViewBfree As System.Windows.Forms.ListView
    Friend WithEvents StängButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
