<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrendChartFormulär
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
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EgenskaperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RutnätAvPåToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinjalerAvPåToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrysKurvorAvPåToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkrivUtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserChartControl11 = New Regul5.PIDtestUserChartControl1()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EgenskaperToolStripMenuItem, Me.RutnätAvPåToolStripMenuItem, Me.LinjalerAvPåToolStripMenuItem, Me.FrysKurvorAvPåToolStripMenuItem, Me.SkrivUtToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(168, 114)
        '
        'EgenskaperToolStripMenuItem
        '
        Me.EgenskaperToolStripMenuItem.Name = "EgenskaperToolStripMenuItem"
        Me.EgenskaperToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.EgenskaperToolStripMenuItem.Text = "Egenskaper Trend"
        '
        'RutnätAvPåToolStripMenuItem
        '
        Me.RutnätAvPåToolStripMenuItem.Name = "RutnätAvPåToolStripMenuItem"
        Me.RutnätAvPåToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.RutnätAvPåToolStripMenuItem.Text = "Rutnät"
        '
        'LinjalerAvPåToolStripMenuItem
        '
        Me.LinjalerAvPåToolStripMenuItem.Name = "LinjalerAvPåToolStripMenuItem"
        Me.LinjalerAvPåToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.LinjalerAvPåToolStripMenuItem.Text = "Linjaler"
        '
        'FrysKurvorAvPåToolStripMenuItem
        '
        Me.FrysKurvorAvPåToolStripMenuItem.Name = "FrysKurvorAvPåToolStripMenuItem"
        Me.FrysKurvorAvPåToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.FrysKurvorAvPåToolStripMenuItem.Text = "Frys Kurvor"
        '
        'SkrivUtToolStripMenuItem
        '
        Me.SkrivUtToolStripMenuItem.Name = "SkrivUtToolStripMenuItem"
        Me.SkrivUtToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SkrivUtToolStripMenuItem.Text = "Skriv Ut"
        '
        'UserChartControl11
        '
        Me.UserChartControl11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UserChartControl11.Location = New System.Drawing.Point(27, 12)
        Me.UserChartControl11.Name = "UserChartControl11"
        Me.UserChartControl11.Size = New System.Drawing.Size(1206, 654)
        Me.UserChartControl11.TabIndex = 0
        '
        'TrendChartFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1258, 690)
        Me.ControlBox = False
        Me.Controls.Add(Me.UserChartControl11)
        Me.MaximizeBox = False
        Me.Name = "TrendChartFormulär"
        Me.Text = "TrendChartFormulär"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UserChartControl11 As Regul5.PIDtestUserChartControl1
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EgenskaperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RutnätAvPåToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinjalerAvPåToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrysKurvorAvPåToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkrivUtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
