<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LinForm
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LinTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PointsCountTextBox = New System.Windows.Forms.TextBox()
        Me.CalcXValuesButton = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PercentLabel = New System.Windows.Forms.Label()
        Me.ScaleLabel = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ScaleEUCheckBox = New System.Windows.Forms.CheckBox()
        Me.CalcPtButton = New System.Windows.Forms.Button()
        Me.PercentTopLabel = New System.Windows.Forms.Label()
        Me.ScaleTopLabel = New System.Windows.Forms.Label()
        Me.MinimumOffsetTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(9, 634)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(94, 45)
        Me.CloseButton.TabIndex = 65
        Me.CloseButton.Text = "AVBRYT"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.Location = New System.Drawing.Point(9, 573)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(94, 45)
        Me.OKButton.TabIndex = 67
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(91, 64)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.Name = "Linearisering"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(1020, 360)
        Me.Chart1.TabIndex = 84
        Me.Chart1.Text = "Chart1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(188, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(207, 16)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Namn på lineariseringstabell"
        '
        'LinTextBox
        '
        Me.LinTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinTextBox.Location = New System.Drawing.Point(401, 22)
        Me.LinTextBox.Name = "LinTextBox"
        Me.LinTextBox.Size = New System.Drawing.Size(357, 22)
        Me.LinTextBox.TabIndex = 68
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 34)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "Antal punkter"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PointsCountTextBox
        '
        Me.PointsCountTextBox.Location = New System.Drawing.Point(19, 47)
        Me.PointsCountTextBox.Name = "PointsCountTextBox"
        Me.PointsCountTextBox.Size = New System.Drawing.Size(36, 20)
        Me.PointsCountTextBox.TabIndex = 80
        Me.PointsCountTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CalcXValuesButton
        '
        Me.CalcXValuesButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalcXValuesButton.Location = New System.Drawing.Point(9, 512)
        Me.CalcXValuesButton.Name = "CalcXValuesButton"
        Me.CalcXValuesButton.Size = New System.Drawing.Size(94, 45)
        Me.CalcXValuesButton.TabIndex = 69
        Me.CalcXValuesButton.Text = "Grundinställning X-värden "
        Me.CalcXValuesButton.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1063, 466)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(67, 359)
        Me.DataGridView1.TabIndex = 71
        Me.DataGridView1.Visible = False
        '
        'ApplyButton
        '
        Me.ApplyButton.Enabled = False
        Me.ApplyButton.Location = New System.Drawing.Point(7, 146)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(63, 29)
        Me.ApplyButton.TabIndex = 78
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1142, 825)
        Me.ShapeContainer1.TabIndex = 54
        Me.ShapeContainer1.TabStop = False
        '
        'OvalShape1
        '
        Me.OvalShape1.BackColor = System.Drawing.Color.Red
        Me.OvalShape1.FillColor = System.Drawing.Color.Red
        Me.OvalShape1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.OvalShape1.Location = New System.Drawing.Point(33, 34)
        Me.OvalShape1.Name = "OvalShape1"
        Me.OvalShape1.Size = New System.Drawing.Size(14, 15)
        Me.OvalShape1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(3, 258)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(74, 20)
        Me.TextBox1.TabIndex = 77
        '
        'PercentLabel
        '
        Me.PercentLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PercentLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentLabel.Location = New System.Drawing.Point(23, 322)
        Me.PercentLabel.Name = "PercentLabel"
        Me.PercentLabel.Size = New System.Drawing.Size(38, 28)
        Me.PercentLabel.TabIndex = 56
        Me.PercentLabel.Text = "%"
        Me.PercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScaleLabel
        '
        Me.ScaleLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScaleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaleLabel.Location = New System.Drawing.Point(12, 367)
        Me.ScaleLabel.Name = "ScaleLabel"
        Me.ScaleLabel.Size = New System.Drawing.Size(58, 28)
        Me.ScaleLabel.TabIndex = 96
        Me.ScaleLabel.Text = "Skala"
        Me.ScaleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScaleEUCheckBox
        '
        Me.ScaleEUCheckBox.AutoSize = True
        Me.ScaleEUCheckBox.Location = New System.Drawing.Point(24, 694)
        Me.ScaleEUCheckBox.Name = "ScaleEUCheckBox"
        Me.ScaleEUCheckBox.Size = New System.Drawing.Size(74, 17)
        Me.ScaleEUCheckBox.TabIndex = 88
        Me.ScaleEUCheckBox.Text = "Visa skala"
        Me.ScaleEUCheckBox.UseVisualStyleBackColor = True
        '
        'CalcPtButton
        '
        Me.CalcPtButton.Location = New System.Drawing.Point(11, 717)
        Me.CalcPtButton.Name = "CalcPtButton"
        Me.CalcPtButton.Size = New System.Drawing.Size(94, 38)
        Me.CalcPtButton.TabIndex = 87
        Me.CalcPtButton.Text = "Beräkna %"
        Me.CalcPtButton.UseVisualStyleBackColor = True
        '
        'PercentTopLabel
        '
        Me.PercentTopLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PercentTopLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PercentTopLabel.Location = New System.Drawing.Point(24, 281)
        Me.PercentTopLabel.Name = "PercentTopLabel"
        Me.PercentTopLabel.Size = New System.Drawing.Size(36, 28)
        Me.PercentTopLabel.TabIndex = 60
        Me.PercentTopLabel.Text = "%"
        Me.PercentTopLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScaleTopLabel
        '
        Me.ScaleTopLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScaleTopLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScaleTopLabel.Location = New System.Drawing.Point(14, 405)
        Me.ScaleTopLabel.Name = "ScaleTopLabel"
        Me.ScaleTopLabel.Size = New System.Drawing.Size(58, 28)
        Me.ScaleTopLabel.TabIndex = 62
        Me.ScaleTopLabel.Text = "Skala"
        Me.ScaleTopLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinimumOffsetTextBox
        '
        Me.MinimumOffsetTextBox.Location = New System.Drawing.Point(9, 120)
        Me.MinimumOffsetTextBox.Name = "MinimumOffsetTextBox"
        Me.MinimumOffsetTextBox.Size = New System.Drawing.Size(56, 20)
        Me.MinimumOffsetTextBox.TabIndex = 62
        Me.MinimumOffsetTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 34)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Minvärde Offset"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.MinimumOffsetTextBox)
        Me.Panel1.Controls.Add(Me.PointsCountTextBox)
        Me.Panel1.Controls.Add(Me.ApplyButton)
        Me.Panel1.Location = New System.Drawing.Point(3, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(82, 187)
        Me.Panel1.TabIndex = 64
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(9, 471)
        Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(59, 22)
        Me.NumericUpDown1.TabIndex = 65
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 448)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 19)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Decimaler"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1142, 825)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ScaleTopLabel)
        Me.Controls.Add(Me.PercentTopLabel)
        Me.Controls.Add(Me.CalcPtButton)
        Me.Controls.Add(Me.ScaleEUCheckBox)
        Me.Controls.Add(Me.ScaleLabel)
        Me.Controls.Add(Me.PercentLabel)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.CalcXValuesButton)
        Me.Controls.Add(Me.LinTextBox)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "LinForm"
        Me.Text = "LinForm"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PointsCountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CalcXValuesButton As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents OvalShape1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    Friend WithEvents ScaleLabel As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ScaleEUCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CalcPtButton As System.Windows.Forms.Button
    Friend WithEvents PercentTopLabel As System.Windows.Forms.Label
    Friend WithEvents ScaleTopLabel As System.Windows.Forms.Label
    Friend WithEvents MinimumOffsetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
