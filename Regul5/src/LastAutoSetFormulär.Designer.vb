<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LastAutoSetFormulär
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
        Me.AvbrytButton = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MinTidTextBox = New System.Windows.Forms.TextBox()
        Me.MaxTidTextBox = New System.Windows.Forms.TextBox()
        Me.MinÄndringTextbox = New System.Windows.Forms.TextBox()
        Me.MaxÄndringTextbox = New System.Windows.Forms.TextBox()
        Me.FördelningTextbox = New System.Windows.Forms.TextBox()
        Me.UpdateRateTextbox = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.AutoOffsetTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(101, 158)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(19, 158)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(67, 28)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Minimitid [S]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(106, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Maximitid  [S]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(191, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Minimändring [S]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(277, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Maximiändring [S]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(382, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Fördelning %"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(589, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(199, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Uppdateringshastighet för lasten ggr/sek"
        '
        'MinTidTextBox
        '
        Me.MinTidTextBox.Location = New System.Drawing.Point(41, 43)
        Me.MinTidTextBox.Name = "MinTidTextBox"
        Me.MinTidTextBox.Size = New System.Drawing.Size(56, 20)
        Me.MinTidTextBox.TabIndex = 10
        Me.MinTidTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MaxTidTextBox
        '
        Me.MaxTidTextBox.Location = New System.Drawing.Point(112, 43)
        Me.MaxTidTextBox.Name = "MaxTidTextBox"
        Me.MaxTidTextBox.Size = New System.Drawing.Size(56, 20)
        Me.MaxTidTextBox.TabIndex = 11
        Me.MaxTidTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MinÄndringTextbox
        '
        Me.MinÄndringTextbox.Location = New System.Drawing.Point(194, 43)
        Me.MinÄndringTextbox.Name = "MinÄndringTextbox"
        Me.MinÄndringTextbox.Size = New System.Drawing.Size(56, 20)
        Me.MinÄndringTextbox.TabIndex = 12
        Me.MinÄndringTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MaxÄndringTextbox
        '
        Me.MaxÄndringTextbox.Location = New System.Drawing.Point(280, 43)
        Me.MaxÄndringTextbox.Name = "MaxÄndringTextbox"
        Me.MaxÄndringTextbox.Size = New System.Drawing.Size(56, 20)
        Me.MaxÄndringTextbox.TabIndex = 13
        Me.MaxÄndringTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FördelningTextbox
        '
        Me.FördelningTextbox.Location = New System.Drawing.Point(382, 43)
        Me.FördelningTextbox.Name = "FördelningTextbox"
        Me.FördelningTextbox.Size = New System.Drawing.Size(56, 20)
        Me.FördelningTextbox.TabIndex = 14
        Me.FördelningTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UpdateRateTextbox
        '
        Me.UpdateRateTextbox.Location = New System.Drawing.Point(657, 43)
        Me.UpdateRateTextbox.Name = "UpdateRateTextbox"
        Me.UpdateRateTextbox.Size = New System.Drawing.Size(56, 20)
        Me.UpdateRateTextbox.TabIndex = 15
        Me.UpdateRateTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(25, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Sinusvåg Av/På "
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(25, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Amplitud [%]"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(25, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Våglängd [S]"
        '
        'AutoOffsetTextBox
        '
        Me.AutoOffsetTextBox.Location = New System.Drawing.Point(489, 43)
        Me.AutoOffsetTextBox.Name = "AutoOffsetTextBox"
        Me.AutoOffsetTextBox.Size = New System.Drawing.Size(56, 20)
        Me.AutoOffsetTextBox.TabIndex = 20
        Me.AutoOffsetTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(463, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Extra offset vid autolast."
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(205, 157)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(443, 29)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "När autolast används, adderas värdena för de olika sinuskomponenterna till autolas" & _
    "tvärdet. Även offsetvärdet adderas."
        '
        'LastAutoSetFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 208)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.AutoOffsetTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.UpdateRateTextbox)
        Me.Controls.Add(Me.FördelningTextbox)
        Me.Controls.Add(Me.MaxÄndringTextbox)
        Me.Controls.Add(Me.MinÄndringTextbox)
        Me.Controls.Add(Me.MaxTidTextBox)
        Me.Controls.Add(Me.MinTidTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LastAutoSetFormulär"
        Me.Text = "LastAutoSetFormulär"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MinTidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaxTidTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MinÄndringTextbox As System.Windows.Forms.TextBox
    Friend WithEvents MaxÄndringTextbox As System.Windows.Forms.TextBox
    Friend WithEvents FördelningTextbox As System.Windows.Forms.TextBox
    Friend WithEvents UpdateRateTextbox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents AutoOffsetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
