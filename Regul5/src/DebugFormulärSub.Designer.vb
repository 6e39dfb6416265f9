<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DebugFormulärSub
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DebugFormulärSub))
        Me.ListView1old = New System.Windows.Forms.ListView()
        Me.DebugTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.UpdateButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColumnRad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnBlock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar1Värde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar2Värde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar3Värde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar4Värde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPar8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnKommentar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintPanel = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.PreViewButton = New System.Windows.Forms.Button()
        Me.MyPrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PrintPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1old
        '
        Me.ListView1old.Location = New System.Drawing.Point(751, 135)
        Me.ListView1old.Name = "ListView1old"
        Me.ListView1old.Size = New System.Drawing.Size(92, 35)
        Me.ListView1old.TabIndex = 0
        Me.ListView1old.UseCompatibleStateImageBehavior = False
        '
        'DebugTimer
        '
        Me.DebugTimer.Interval = 1000
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CloseButton)
        Me.Panel1.Controls.Add(Me.UpdateButton)
        Me.Panel1.Location = New System.Drawing.Point(12, 258)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 54)
        Me.Panel1.TabIndex = 6
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(13, 14)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(68, 28)
        Me.CloseButton.TabIndex = 11
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'UpdateButton
        '
        Me.UpdateButton.Location = New System.Drawing.Point(87, 14)
        Me.UpdateButton.Name = "UpdateButton"
        Me.UpdateButton.Size = New System.Drawing.Size(113, 28)
        Me.UpdateButton.TabIndex = 10
        Me.UpdateButton.Text = "AV/PÅ"
        Me.UpdateButton.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnRad, Me.ColumnBlock, Me.ColumnPar1, Me.ColumnPar1Värde, Me.ColumnPar2, Me.ColumnPar2Värde, Me.ColumnPar3, Me.ColumnPar3Värde, Me.ColumnPar4, Me.ColumnPar4Värde, Me.ColumnPar5, Me.ColumnPar6, Me.ColumnPar7, Me.ColumnPar8, Me.ColumnKommentar})
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(1096, 226)
        Me.DataGridView1.TabIndex = 37
        '
        'ColumnRad
        '
        Me.ColumnRad.HeaderText = "Rad"
        Me.ColumnRad.Name = "ColumnRad"
        Me.ColumnRad.Width = 40
        '
        'ColumnBlock
        '
        Me.ColumnBlock.HeaderText = "Block"
        Me.ColumnBlock.Name = "ColumnBlock"
        Me.ColumnBlock.Width = 85
        '
        'ColumnPar1
        '
        Me.ColumnPar1.HeaderText = "Par1"
        Me.ColumnPar1.Name = "ColumnPar1"
        Me.ColumnPar1.Width = 60
        '
        'ColumnPar1Värde
        '
        Me.ColumnPar1Värde.HeaderText = "Värde"
        Me.ColumnPar1Värde.Name = "ColumnPar1Värde"
        Me.ColumnPar1Värde.ReadOnly = True
        Me.ColumnPar1Värde.Width = 30
        '
        'ColumnPar2
        '
        Me.ColumnPar2.HeaderText = "par2"
        Me.ColumnPar2.Name = "ColumnPar2"
        Me.ColumnPar2.ReadOnly = True
        Me.ColumnPar2.Width = 60
        '
        'ColumnPar2Värde
        '
        Me.ColumnPar2Värde.HeaderText = "Värde"
        Me.ColumnPar2Värde.Name = "ColumnPar2Värde"
        Me.ColumnPar2Värde.ReadOnly = True
        Me.ColumnPar2Värde.Width = 30
        '
        'ColumnPar3
        '
        Me.ColumnPar3.HeaderText = "Par3"
        Me.ColumnPar3.Name = "ColumnPar3"
        Me.ColumnPar3.ReadOnly = True
        Me.ColumnPar3.Width = 60
        '
        'ColumnPar3Värde
        '
        Me.ColumnPar3Värde.HeaderText = "Värde"
        Me.ColumnPar3Värde.Name = "ColumnPar3Värde"
        Me.ColumnPar3Värde.ReadOnly = True
        Me.ColumnPar3Värde.Width = 30
        '
        'ColumnPar4
        '
        Me.ColumnPar4.HeaderText = "Par4"
        Me.ColumnPar4.Name = "ColumnPar4"
        Me.ColumnPar4.ReadOnly = True
        Me.ColumnPar4.Width = 60
        '
        'ColumnPar4Värde
        '
        Me.ColumnPar4Värde.HeaderText = "Värde"
        Me.ColumnPar4Värde.Name = "ColumnPar4Värde"
        Me.ColumnPar4Värde.ReadOnly = True
        Me.ColumnPar4Värde.Width = 30
        '
        'ColumnPar5
        '
        Me.ColumnPar5.HeaderText = "Par5"
        Me.ColumnPar5.Name = "ColumnPar5"
        Me.ColumnPar5.ReadOnly = True
        Me.ColumnPar5.Width = 60
        '
        'ColumnPar6
        '
        Me.ColumnPar6.HeaderText = "Par6"
        Me.ColumnPar6.Name = "ColumnPar6"
        Me.ColumnPar6.ReadOnly = True
        Me.ColumnPar6.Width = 60
        '
        'ColumnPar7
        '
        Me.ColumnPar7.HeaderText = "Par7"
        Me.ColumnPar7.Name = "ColumnPar7"
        Me.ColumnPar7.ReadOnly = True
        Me.ColumnPar7.Width = 60
        '
        'ColumnPar8
        '
        Me.ColumnPar8.HeaderText = "Par8"
        Me.ColumnPar8.Name = "ColumnPar8"
        Me.ColumnPar8.ReadOnly = True
        '
        'ColumnKommentar
        '
        Me.ColumnKommentar.HeaderText = "Kommentar"
        Me.ColumnKommentar.Name = "ColumnKommentar"
        Me.ColumnKommentar.ReadOnly = True
        Me.ColumnKommentar.Width = 170
        '
        'PrintPanel
        '
        Me.PrintPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrintPanel.Controls.Add(Me.PrintButton)
        Me.PrintPanel.Controls.Add(Me.PreViewButton)
        Me.PrintPanel.Location = New System.Drawing.Point(241, 258)
        Me.PrintPanel.Name = "PrintPanel"
        Me.PrintPanel.Size = New System.Drawing.Size(225, 54)
        Me.PrintPanel.TabIndex = 75
        '
        'PrintButton
        '
        Me.PrintButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(13, 6)
        Me.PrintButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(66, 40)
        Me.PrintButton.TabIndex = 42
        Me.PrintButton.Text = "Skriv Ut"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'PreViewButton
        '
        Me.PreViewButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreViewButton.Location = New System.Drawing.Point(87, 6)
        Me.PreViewButton.Margin = New System.Windows.Forms.Padding(4)
        Me.PreViewButton.Name = "PreViewButton"
        Me.PreViewButton.Size = New System.Drawing.Size(126, 40)
        Me.PreViewButton.TabIndex = 73
        Me.PreViewButton.Text = "Förhandsgranska"
        Me.PreViewButton.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1146, 24)
        Me.MenuStrip1.TabIndex = 76
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DebugFormulärSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1146, 448)
        Me.ControlBox = False
        Me.Controls.Add(Me.PrintPanel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListView1old)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DebugFormulärSub"
        Me.Text = "Debugger Blocklista"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PrintPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1old As System.Windows.Forms.ListView
    Friend WithEvents DebugTimer As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UpdateButton As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnRad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnBlock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar1Värde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar2Värde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar3Värde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar4Värde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPar8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnKommentar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintPanel As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents PreViewButton As System.Windows.Forms.Button
    Friend WithEvents MyPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CloseButton As System.Windows.Forms.Button
End Class
