<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DInfoTrendUserChartControl
    Inherits com.quinncurtis.chart2dnet.ChartView

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.DownButton = New System.Windows.Forms.Button
        Me.UpButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Timer2
        '
        Me.Timer2.Interval = 200
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownButton.Location = New System.Drawing.Point(350, 264)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(22, 36)
        Me.DownButton.TabIndex = 24
        Me.DownButton.Text = "DownButton"
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpButton.Location = New System.Drawing.Point(350, 226)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(22, 36)
        Me.UpButton.TabIndex = 23
        Me.UpButton.Text = "UpButton"
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DInfoTrendUserChartControl
        '
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Name = "DInfoTrendUserChartControl"
        Me.Size = New System.Drawing.Size(607, 487)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents UpButton As System.Windows.Forms.Button


End Class
