<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StorlekForm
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
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Ruta_Bredd_TextBox = New System.Windows.Forms.TextBox()
        Me.Ruta_Höjd_TextBox = New System.Windows.Forms.TextBox()
        Me.Bor_Ruta_Höjd_TextBox = New System.Windows.Forms.TextBox()
        Me.Bor_Ruta_Bredd_TextBox = New System.Windows.Forms.TextBox()
        Me.Larmins_Ruta_höjd_TextBox = New System.Windows.Forms.TextBox()
        Me.Larmins_Ruta_Bredd_TextBox = New System.Windows.Forms.TextBox()
        Me.PID_Ruta_höjd_TextBox = New System.Windows.Forms.TextBox()
        Me.PID_Ruta_Bredd_TextBox = New System.Windows.Forms.TextBox()
        Me.Ruta_ställbar_Checkbox = New System.Windows.Forms.CheckBox()
        Me.Bor_Ruta_Ställbar_check = New System.Windows.Forms.CheckBox()
        Me.Larmins_Ruta_Ställbar_check = New System.Windows.Forms.CheckBox()
        Me.PID_Ruta_Ställbar_check = New System.Windows.Forms.CheckBox()
        Me.Bild1_standard_checkbox = New System.Windows.Forms.CheckBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Ut_Ruta_Ställbar_check = New System.Windows.Forms.CheckBox()
        Me.Ut_Ruta_Höjd_TextBox = New System.Windows.Forms.TextBox()
        Me.Ut_Ruta_Bredd_TextBox = New System.Windows.Forms.TextBox()
        Me.FactoryButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvbrytButton.Location = New System.Drawing.Point(310, 12)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(77, 41)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OKButton.Location = New System.Drawing.Point(207, 12)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(77, 41)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape5, Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(689, 740)
        Me.ShapeContainer1.TabIndex = 4
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape5
        '
        Me.RectangleShape5.Location = New System.Drawing.Point(14, 330)
        Me.RectangleShape5.Name = "RectangleShape5"
        Me.RectangleShape5.Size = New System.Drawing.Size(591, 109)
        '
        'RectangleShape4
        '
        Me.RectangleShape4.Location = New System.Drawing.Point(23, 597)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(591, 109)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(24, 469)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(591, 109)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(13, 198)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(591, 109)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(15, 70)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(591, 109)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(285, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Rutor"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(219, 481)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Rutor för larminställning"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(204, 211)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Rutor för börvärde"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(219, 611)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Rutor för PID-inställning"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(45, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Bredd %"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(171, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Höjd %"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(171, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Höjd %"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(45, 240)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Bredd %"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(174, 504)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 16)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Höjd %"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(48, 504)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Bredd %"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(174, 634)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Höjd %"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(48, 634)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 16)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Bredd %"
        '
        'Ruta_Bredd_TextBox
        '
        Me.Ruta_Bredd_TextBox.Location = New System.Drawing.Point(37, 137)
        Me.Ruta_Bredd_TextBox.Name = "Ruta_Bredd_TextBox"
        Me.Ruta_Bredd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Ruta_Bredd_TextBox.TabIndex = 17
        Me.Ruta_Bredd_TextBox.Text = "Ruta_Bredd_TextBox"
        '
        'Ruta_Höjd_TextBox
        '
        Me.Ruta_Höjd_TextBox.Location = New System.Drawing.Point(164, 137)
        Me.Ruta_Höjd_TextBox.Name = "Ruta_Höjd_TextBox"
        Me.Ruta_Höjd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Ruta_Höjd_TextBox.TabIndex = 18
        Me.Ruta_Höjd_TextBox.Text = "Ruta_Höjd_TextBox"
        '
        'Bor_Ruta_Höjd_TextBox
        '
        Me.Bor_Ruta_Höjd_TextBox.Location = New System.Drawing.Point(164, 270)
        Me.Bor_Ruta_Höjd_TextBox.Name = "Bor_Ruta_Höjd_TextBox"
        Me.Bor_Ruta_Höjd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Bor_Ruta_Höjd_TextBox.TabIndex = 20
        Me.Bor_Ruta_Höjd_TextBox.Text = "Bor_Ruta_Höjd_TextBox"
        '
        'Bor_Ruta_Bredd_TextBox
        '
        Me.Bor_Ruta_Bredd_TextBox.Location = New System.Drawing.Point(37, 270)
        Me.Bor_Ruta_Bredd_TextBox.Name = "Bor_Ruta_Bredd_TextBox"
        Me.Bor_Ruta_Bredd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Bor_Ruta_Bredd_TextBox.TabIndex = 19
        Me.Bor_Ruta_Bredd_TextBox.Text = "Bor_Ruta_Bredd_TextBox"
        '
        'Larmins_Ruta_höjd_TextBox
        '
        Me.Larmins_Ruta_höjd_TextBox.Location = New System.Drawing.Point(167, 538)
        Me.Larmins_Ruta_höjd_TextBox.Name = "Larmins_Ruta_höjd_TextBox"
        Me.Larmins_Ruta_höjd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Larmins_Ruta_höjd_TextBox.TabIndex = 22
        Me.Larmins_Ruta_höjd_TextBox.Text = "Larmins_Ruta_höjd_TextBox"
        '
        'Larmins_Ruta_Bredd_TextBox
        '
        Me.Larmins_Ruta_Bredd_TextBox.Location = New System.Drawing.Point(40, 538)
        Me.Larmins_Ruta_Bredd_TextBox.Name = "Larmins_Ruta_Bredd_TextBox"
        Me.Larmins_Ruta_Bredd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Larmins_Ruta_Bredd_TextBox.TabIndex = 21
        Me.Larmins_Ruta_Bredd_TextBox.Text = "Larmins_Ruta_Bredd_TextBox"
        '
        'PID_Ruta_höjd_TextBox
        '
        Me.PID_Ruta_höjd_TextBox.Location = New System.Drawing.Point(167, 672)
        Me.PID_Ruta_höjd_TextBox.Name = "PID_Ruta_höjd_TextBox"
        Me.PID_Ruta_höjd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.PID_Ruta_höjd_TextBox.TabIndex = 24
        Me.PID_Ruta_höjd_TextBox.Text = "PID_Ruta_höjd_TextBox"
        '
        'PID_Ruta_Bredd_TextBox
        '
        Me.PID_Ruta_Bredd_TextBox.Location = New System.Drawing.Point(40, 672)
        Me.PID_Ruta_Bredd_TextBox.Name = "PID_Ruta_Bredd_TextBox"
        Me.PID_Ruta_Bredd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.PID_Ruta_Bredd_TextBox.TabIndex = 23
        Me.PID_Ruta_Bredd_TextBox.Text = "PID_Ruta_Bredd_TextBox"
        '
        'Ruta_ställbar_Checkbox
        '
        Me.Ruta_ställbar_Checkbox.AutoSize = True
        Me.Ruta_ställbar_Checkbox.Location = New System.Drawing.Point(295, 137)
        Me.Ruta_ställbar_Checkbox.Name = "Ruta_ställbar_Checkbox"
        Me.Ruta_ställbar_Checkbox.Size = New System.Drawing.Size(95, 17)
        Me.Ruta_ställbar_Checkbox.TabIndex = 25
        Me.Ruta_ställbar_Checkbox.Text = "Ställbar storlek"
        Me.Ruta_ställbar_Checkbox.UseVisualStyleBackColor = True
        '
        'Bor_Ruta_Ställbar_check
        '
        Me.Bor_Ruta_Ställbar_check.AutoSize = True
        Me.Bor_Ruta_Ställbar_check.Location = New System.Drawing.Point(295, 270)
        Me.Bor_Ruta_Ställbar_check.Name = "Bor_Ruta_Ställbar_check"
        Me.Bor_Ruta_Ställbar_check.Size = New System.Drawing.Size(95, 17)
        Me.Bor_Ruta_Ställbar_check.TabIndex = 26
        Me.Bor_Ruta_Ställbar_check.Text = "Ställbar storlek"
        Me.Bor_Ruta_Ställbar_check.UseVisualStyleBackColor = True
        '
        'Larmins_Ruta_Ställbar_check
        '
        Me.Larmins_Ruta_Ställbar_check.AutoSize = True
        Me.Larmins_Ruta_Ställbar_check.Location = New System.Drawing.Point(298, 541)
        Me.Larmins_Ruta_Ställbar_check.Name = "Larmins_Ruta_Ställbar_check"
        Me.Larmins_Ruta_Ställbar_check.Size = New System.Drawing.Size(95, 17)
        Me.Larmins_Ruta_Ställbar_check.TabIndex = 27
        Me.Larmins_Ruta_Ställbar_check.Text = "Ställbar storlek"
        Me.Larmins_Ruta_Ställbar_check.UseVisualStyleBackColor = True
        '
        'PID_Ruta_Ställbar_check
        '
        Me.PID_Ruta_Ställbar_check.AutoSize = True
        Me.PID_Ruta_Ställbar_check.Location = New System.Drawing.Point(298, 674)
        Me.PID_Ruta_Ställbar_check.Name = "PID_Ruta_Ställbar_check"
        Me.PID_Ruta_Ställbar_check.Size = New System.Drawing.Size(95, 17)
        Me.PID_Ruta_Ställbar_check.TabIndex = 28
        Me.PID_Ruta_Ställbar_check.Text = "Ställbar storlek"
        Me.PID_Ruta_Ställbar_check.UseVisualStyleBackColor = True
        '
        'Bild1_standard_checkbox
        '
        Me.Bild1_standard_checkbox.AutoSize = True
        Me.Bild1_standard_checkbox.Location = New System.Drawing.Point(417, 137)
        Me.Bild1_standard_checkbox.Name = "Bild1_standard_checkbox"
        Me.Bild1_standard_checkbox.Size = New System.Drawing.Size(158, 17)
        Me.Bild1_standard_checkbox.TabIndex = 29
        Me.Bild1_standard_checkbox.Text = "Bild 1 - Alltid standardstorlek"
        Me.Bild1_standard_checkbox.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveButton.Location = New System.Drawing.Point(417, 12)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(77, 41)
        Me.SaveButton.TabIndex = 30
        Me.SaveButton.Text = "Spara"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(204, 341)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 16)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Rutor för Utsignal"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(174, 365)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 16)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Höjd %"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(48, 365)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 16)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Bredd %"
        '
        'Ut_Ruta_Ställbar_check
        '
        Me.Ut_Ruta_Ställbar_check.AutoSize = True
        Me.Ut_Ruta_Ställbar_check.Location = New System.Drawing.Point(298, 396)
        Me.Ut_Ruta_Ställbar_check.Name = "Ut_Ruta_Ställbar_check"
        Me.Ut_Ruta_Ställbar_check.Size = New System.Drawing.Size(95, 17)
        Me.Ut_Ruta_Ställbar_check.TabIndex = 36
        Me.Ut_Ruta_Ställbar_check.Text = "Ställbar storlek"
        Me.Ut_Ruta_Ställbar_check.UseVisualStyleBackColor = True
        '
        'Ut_Ruta_Höjd_TextBox
        '
        Me.Ut_Ruta_Höjd_TextBox.Location = New System.Drawing.Point(167, 396)
        Me.Ut_Ruta_Höjd_TextBox.Name = "Ut_Ruta_Höjd_TextBox"
        Me.Ut_Ruta_Höjd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Ut_Ruta_Höjd_TextBox.TabIndex = 35
        Me.Ut_Ruta_Höjd_TextBox.Text = "Ut_Ruta_Höjd_TextBox"
        '
        'Ut_Ruta_Bredd_TextBox
        '
        Me.Ut_Ruta_Bredd_TextBox.Location = New System.Drawing.Point(40, 396)
        Me.Ut_Ruta_Bredd_TextBox.Name = "Ut_Ruta_Bredd_TextBox"
        Me.Ut_Ruta_Bredd_TextBox.Size = New System.Drawing.Size(91, 20)
        Me.Ut_Ruta_Bredd_TextBox.TabIndex = 34
        Me.Ut_Ruta_Bredd_TextBox.Text = "Ut_Ruta_Bredd_TextBox"
        '
        'FactoryButton
        '
        Me.FactoryButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FactoryButton.Location = New System.Drawing.Point(543, 12)
        Me.FactoryButton.Name = "FactoryButton"
        Me.FactoryButton.Size = New System.Drawing.Size(116, 41)
        Me.FactoryButton.TabIndex = 37
        Me.FactoryButton.Text = "FactoryButton"
        Me.FactoryButton.UseVisualStyleBackColor = True
        '
        'StorlekForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 740)
        Me.Controls.Add(Me.FactoryButton)
        Me.Controls.Add(Me.Ut_Ruta_Ställbar_check)
        Me.Controls.Add(Me.Ut_Ruta_Höjd_TextBox)
        Me.Controls.Add(Me.Ut_Ruta_Bredd_TextBox)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.Bild1_standard_checkbox)
        Me.Controls.Add(Me.PID_Ruta_Ställbar_check)
        Me.Controls.Add(Me.Larmins_Ruta_Ställbar_check)
        Me.Controls.Add(Me.Bor_Ruta_Ställbar_check)
        Me.Controls.Add(Me.Ruta_ställbar_Checkbox)
        Me.Controls.Add(Me.PID_Ruta_höjd_TextBox)
        Me.Controls.Add(Me.PID_Ruta_Bredd_TextBox)
        Me.Controls.Add(Me.Larmins_Ruta_höjd_TextBox)
        Me.Controls.Add(Me.Larmins_Ruta_Bredd_TextBox)
        Me.Controls.Add(Me.Bor_Ruta_Höjd_TextBox)
        Me.Controls.Add(Me.Bor_Ruta_Bredd_TextBox)
        Me.Controls.Add(Me.Ruta_Höjd_TextBox)
        Me.Controls.Add(Me.Ruta_Bredd_TextBox)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "StorlekForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Storlek"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Ruta_Bredd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ruta_Höjd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bor_Ruta_Höjd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Bor_Ruta_Bredd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Larmins_Ruta_höjd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Larmins_Ruta_Bredd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PID_Ruta_höjd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PID_Ruta_Bredd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ruta_ställbar_Checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents Bor_Ruta_Ställbar_check As System.Windows.Forms.CheckBox
    Friend WithEvents Larmins_Ruta_Ställbar_check As System.Windows.Forms.CheckBox
    Friend WithEvents PID_Ruta_Ställbar_check As System.Windows.Forms.CheckBox
    Friend WithEvents Bild1_standard_checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Ut_Ruta_Ställbar_check As System.Windows.Forms.CheckBox
    Friend WithEvents Ut_Ruta_Höjd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Ut_Ruta_Bredd_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents FactoryButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
