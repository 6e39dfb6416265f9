<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DInfoTrendSetupFormulär
    Inherits System.Windows.Forms.Form

    'Formuläret överskrider Dispose för att rensa komponentlistan.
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

    'Krävs av Windows Formulärdesigner
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Formulärdesigner
    'Den kan ändras med Windows Formulärdesigner.  
    'Ändra den inte med kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Font_skal_label = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.X_omr_text = New System.Windows.Forms.TextBox()
        Me.Y_min_text = New System.Windows.Forms.TextBox()
        Me.Y_max_text = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Numpoints_text = New System.Windows.Forms.TextBox()
        Me.ScrollRescaleMargin_text = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Plota_v_text = New System.Windows.Forms.TextBox()
        Me.Plota_h_text = New System.Windows.Forms.TextBox()
        Me.Plota_t_text = New System.Windows.Forms.TextBox()
        Me.Plota_b_text = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.plotarea_Farg_label = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.grid_color_label = New System.Windows.Forms.Label()
        Me.Skalor_Farg_label = New System.Windows.Forms.Label()
        Me.trendarea_Farg_label = New System.Windows.Forms.Label()
        Me.DSkala_Farg_label = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.AvbrytButton = New System.Windows.Forms.Button()
        Me.knapp_kurv_eg = New System.Windows.Forms.Button()
        Me.X_enh_Label = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GridTypeLabel_x = New System.Windows.Forms.Label()
        Me.GTypeLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridTypeLabel_y = New System.Windows.Forms.Label()
        Me.AutoScaleCheckBox = New System.Windows.Forms.CheckBox()
        Me.MinorTicksPerMajor_X_text = New System.Windows.Forms.TextBox()
        Me.Tickspace_Y_text = New System.Windows.Forms.TextBox()
        Me.MinorTicksPerMajor_Y_text = New System.Windows.Forms.TextBox()
        Me.Tickspace_X_text = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.TrendTextCheckBox_1 = New System.Windows.Forms.CheckBox()
        Me.TrendTextLabel_1 = New System.Windows.Forms.Label()
        Me.TexterÖverskriftLabel = New System.Windows.Forms.Label()
        Me.TrendTextLabel_2 = New System.Windows.Forms.Label()
        Me.TrendTextCheckBox_2 = New System.Windows.Forms.CheckBox()
        Me.TrendTextLabel_3 = New System.Windows.Forms.Label()
        Me.TrendTextCheckBox_3 = New System.Windows.Forms.CheckBox()
        Me.TrendTextLabel_4 = New System.Windows.Forms.Label()
        Me.TrendTextCheckBox_4 = New System.Windows.Forms.CheckBox()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.Kurva_4_CLabel = New System.Windows.Forms.Label()
        Me.Kurva_3_CLabel = New System.Windows.Forms.Label()
        Me.Kurva_2_CLabel = New System.Windows.Forms.Label()
        Me.Kurva_1_CLabel = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Kurva_Mätvärde_CLabel = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Kurva_D_Linje_CLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.kurva_1_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.kurva_2_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.kurva_3_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.kurva_4_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.kurva_Meas_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.kurva_D_Line_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.kurva_D_Line_LengthTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.DMaxTextBox = New System.Windows.Forms.TextBox()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(220, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Font för skalor"
        '
        'Font_skal_label
        '
        Me.Font_skal_label.BackColor = System.Drawing.Color.White
        Me.Font_skal_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Font_skal_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Font_skal_label.Location = New System.Drawing.Point(223, 113)
        Me.Font_skal_label.Name = "Font_skal_label"
        Me.Font_skal_label.Size = New System.Drawing.Size(141, 42)
        Me.Font_skal_label.TabIndex = 7
        Me.Font_skal_label.Text = "Font_skal_label"
        Me.Font_skal_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(144, 340)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Område X"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(240, 340)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Enhet X"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(336, 340)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Y minvärde"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(437, 340)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Y maxvärde"
        '
        'X_omr_text
        '
        Me.X_omr_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X_omr_text.Location = New System.Drawing.Point(147, 356)
        Me.X_omr_text.Name = "X_omr_text"
        Me.X_omr_text.Size = New System.Drawing.Size(88, 24)
        Me.X_omr_text.TabIndex = 27
        Me.X_omr_text.Text = "X_omr_text"
        Me.X_omr_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Y_min_text
        '
        Me.Y_min_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Y_min_text.Location = New System.Drawing.Point(339, 356)
        Me.Y_min_text.Name = "Y_min_text"
        Me.Y_min_text.Size = New System.Drawing.Size(88, 24)
        Me.Y_min_text.TabIndex = 29
        Me.Y_min_text.Text = "Y_min_text"
        Me.Y_min_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Y_max_text
        '
        Me.Y_max_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Y_max_text.Location = New System.Drawing.Point(439, 356)
        Me.Y_max_text.Name = "Y_max_text"
        Me.Y_max_text.Size = New System.Drawing.Size(88, 24)
        Me.Y_max_text.TabIndex = 30
        Me.Y_max_text.Text = "Y_max_text"
        Me.Y_max_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(311, 397)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 15)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Antal punkter i kurvan"
        '
        'Numpoints_text
        '
        Me.Numpoints_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Numpoints_text.Location = New System.Drawing.Point(314, 416)
        Me.Numpoints_text.Name = "Numpoints_text"
        Me.Numpoints_text.Size = New System.Drawing.Size(88, 24)
        Me.Numpoints_text.TabIndex = 35
        Me.Numpoints_text.Text = "Numpoints_text"
        Me.Numpoints_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ScrollRescaleMargin_text
        '
        Me.ScrollRescaleMargin_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScrollRescaleMargin_text.Location = New System.Drawing.Point(436, 416)
        Me.ScrollRescaleMargin_text.Name = "ScrollRescaleMargin_text"
        Me.ScrollRescaleMargin_text.Size = New System.Drawing.Size(88, 24)
        Me.ScrollRescaleMargin_text.TabIndex = 36
        Me.ScrollRescaleMargin_text.Text = "ScrollRescaleMargin_text"
        Me.ScrollRescaleMargin_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(438, 397)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(86, 15)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Resetintervall X"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(498, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 29)
        Me.Label21.TabIndex = 40
        Me.Label21.Text = "Plotarea vänster %"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(608, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 29)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "Plotarea högerer %"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(498, 129)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 29)
        Me.Label23.TabIndex = 42
        Me.Label23.Text = "Plotarea topp %"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(608, 129)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 29)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Plotarea botten %"
        '
        'Plota_v_text
        '
        Me.Plota_v_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_v_text.Location = New System.Drawing.Point(501, 102)
        Me.Plota_v_text.Name = "Plota_v_text"
        Me.Plota_v_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_v_text.TabIndex = 44
        Me.Plota_v_text.Text = "Plotarea vänster"
        '
        'Plota_h_text
        '
        Me.Plota_h_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_h_text.Location = New System.Drawing.Point(609, 102)
        Me.Plota_h_text.Name = "Plota_h_text"
        Me.Plota_h_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_h_text.TabIndex = 45
        Me.Plota_h_text.Text = "Plotarea höger"
        '
        'Plota_t_text
        '
        Me.Plota_t_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_t_text.Location = New System.Drawing.Point(503, 159)
        Me.Plota_t_text.Name = "Plota_t_text"
        Me.Plota_t_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_t_text.TabIndex = 46
        Me.Plota_t_text.Text = "Plotarea topp"
        '
        'Plota_b_text
        '
        Me.Plota_b_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_b_text.Location = New System.Drawing.Point(611, 159)
        Me.Plota_b_text.Name = "Plota_b_text"
        Me.Plota_b_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_b_text.TabIndex = 47
        Me.Plota_b_text.Text = "Plotarea botten"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(369, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 13)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Färg plotarea"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(443, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Färg rutnät"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(517, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 13)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "Färg skalor"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(588, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(78, 13)
        Me.Label28.TabIndex = 51
        Me.Label28.Text = "Färg bakgrund"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(665, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Färg D-skala"
        '
        'plotarea_Farg_label
        '
        Me.plotarea_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plotarea_Farg_label.Location = New System.Drawing.Point(369, 38)
        Me.plotarea_Farg_label.Name = "plotarea_Farg_label"
        Me.plotarea_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.plotarea_Farg_label.TabIndex = 53
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(443, 38)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(68, 13)
        Me.Label30.TabIndex = 54
        '
        'grid_color_label
        '
        Me.grid_color_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grid_color_label.Location = New System.Drawing.Point(443, 38)
        Me.grid_color_label.Name = "grid_color_label"
        Me.grid_color_label.Size = New System.Drawing.Size(68, 22)
        Me.grid_color_label.TabIndex = 55
        '
        'Skalor_Farg_label
        '
        Me.Skalor_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Skalor_Farg_label.Location = New System.Drawing.Point(517, 37)
        Me.Skalor_Farg_label.Name = "Skalor_Farg_label"
        Me.Skalor_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.Skalor_Farg_label.TabIndex = 56
        '
        'trendarea_Farg_label
        '
        Me.trendarea_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trendarea_Farg_label.Location = New System.Drawing.Point(591, 37)
        Me.trendarea_Farg_label.Name = "trendarea_Farg_label"
        Me.trendarea_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.trendarea_Farg_label.TabIndex = 57
        '
        'DSkala_Farg_label
        '
        Me.DSkala_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DSkala_Farg_label.Location = New System.Drawing.Point(669, 38)
        Me.DSkala_Farg_label.Name = "DSkala_Farg_label"
        Me.DSkala_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.DSkala_Farg_label.TabIndex = 58
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(19, 380)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyButton.TabIndex = 60
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(85, 380)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(60, 32)
        Me.AvbrytButton.TabIndex = 61
        Me.AvbrytButton.Text = "Stäng"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'knapp_kurv_eg
        '
        Me.knapp_kurv_eg.Location = New System.Drawing.Point(19, 429)
        Me.knapp_kurv_eg.Name = "knapp_kurv_eg"
        Me.knapp_kurv_eg.Size = New System.Drawing.Size(126, 32)
        Me.knapp_kurv_eg.TabIndex = 62
        Me.knapp_kurv_eg.Text = "Egenskaper för kurvor"
        Me.knapp_kurv_eg.UseVisualStyleBackColor = True
        '
        'X_enh_Label
        '
        Me.X_enh_Label.BackColor = System.Drawing.Color.White
        Me.X_enh_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.X_enh_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X_enh_Label.Location = New System.Drawing.Point(243, 358)
        Me.X_enh_Label.Name = "X_enh_Label"
        Me.X_enh_Label.Size = New System.Drawing.Size(88, 22)
        Me.X_enh_Label.TabIndex = 64
        Me.X_enh_Label.Text = "X_enh_Label"
        Me.X_enh_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GridTypeLabel_x
        '
        Me.GridTypeLabel_x.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridTypeLabel_x.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTypeLabel_x.Location = New System.Drawing.Point(743, 38)
        Me.GridTypeLabel_x.Name = "GridTypeLabel_x"
        Me.GridTypeLabel_x.Size = New System.Drawing.Size(68, 22)
        Me.GridTypeLabel_x.TabIndex = 65
        Me.GridTypeLabel_x.Text = "GridTypeLabel_x"
        Me.GridTypeLabel_x.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GTypeLabel
        '
        Me.GTypeLabel.Location = New System.Drawing.Point(746, 9)
        Me.GTypeLabel.Name = "GTypeLabel"
        Me.GTypeLabel.Size = New System.Drawing.Size(65, 28)
        Me.GTypeLabel.TabIndex = 66
        Me.GTypeLabel.Text = "Rutnät Linjer X"
        Me.GTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(817, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 28)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Rutnät Linjer Y"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GridTypeLabel_y
        '
        Me.GridTypeLabel_y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridTypeLabel_y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTypeLabel_y.Location = New System.Drawing.Point(817, 38)
        Me.GridTypeLabel_y.Name = "GridTypeLabel_y"
        Me.GridTypeLabel_y.Size = New System.Drawing.Size(68, 22)
        Me.GridTypeLabel_y.TabIndex = 68
        Me.GridTypeLabel_y.Text = "GridTypeLabel_y"
        Me.GridTypeLabel_y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AutoScaleCheckBox
        '
        Me.AutoScaleCheckBox.AutoSize = True
        Me.AutoScaleCheckBox.Location = New System.Drawing.Point(96, 269)
        Me.AutoScaleCheckBox.Name = "AutoScaleCheckBox"
        Me.AutoScaleCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.AutoScaleCheckBox.TabIndex = 78
        Me.AutoScaleCheckBox.Text = "AutoSkalning"
        Me.AutoScaleCheckBox.UseVisualStyleBackColor = True
        '
        'MinorTicksPerMajor_X_text
        '
        Me.MinorTicksPerMajor_X_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinorTicksPerMajor_X_text.Location = New System.Drawing.Point(220, 289)
        Me.MinorTicksPerMajor_X_text.Name = "MinorTicksPerMajor_X_text"
        Me.MinorTicksPerMajor_X_text.Size = New System.Drawing.Size(48, 24)
        Me.MinorTicksPerMajor_X_text.TabIndex = 77
        Me.MinorTicksPerMajor_X_text.Text = "MinorTicksPerMajor_X_text"
        '
        'Tickspace_Y_text
        '
        Me.Tickspace_Y_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tickspace_Y_text.Location = New System.Drawing.Point(583, 289)
        Me.Tickspace_Y_text.Name = "Tickspace_Y_text"
        Me.Tickspace_Y_text.Size = New System.Drawing.Size(54, 24)
        Me.Tickspace_Y_text.TabIndex = 76
        Me.Tickspace_Y_text.Text = "Tickspace_Y_text"
        '
        'MinorTicksPerMajor_Y_text
        '
        Me.MinorTicksPerMajor_Y_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinorTicksPerMajor_Y_text.Location = New System.Drawing.Point(481, 289)
        Me.MinorTicksPerMajor_Y_text.Name = "MinorTicksPerMajor_Y_text"
        Me.MinorTicksPerMajor_Y_text.Size = New System.Drawing.Size(51, 24)
        Me.MinorTicksPerMajor_Y_text.TabIndex = 75
        Me.MinorTicksPerMajor_Y_text.Text = "MinorTicksPerMajor_Y_text"
        '
        'Tickspace_X_text
        '
        Me.Tickspace_X_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tickspace_X_text.Location = New System.Drawing.Point(330, 289)
        Me.Tickspace_X_text.Name = "Tickspace_X_text"
        Me.Tickspace_X_text.Size = New System.Drawing.Size(58, 24)
        Me.Tickspace_X_text.TabIndex = 74
        Me.Tickspace_X_text.Text = "Tickspace_X_text"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(580, 238)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 48)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "Y-axel delning småfnuttar"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(477, 238)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 48)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "Y-axel. Värde var n'te småfnutt"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(331, 251)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 35)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "X-axel delning småfnuttar"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(220, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 48)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "X-axel. Värde var n'te småfnutt"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1025, 485)
        Me.ShapeContainer1.TabIndex = 79
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(749, 118)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(222, 194)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(37, 213)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(669, 111)
        '
        'TrendTextCheckBox_1
        '
        Me.TrendTextCheckBox_1.Location = New System.Drawing.Point(757, 128)
        Me.TrendTextCheckBox_1.Name = "TrendTextCheckBox_1"
        Me.TrendTextCheckBox_1.Size = New System.Drawing.Size(28, 20)
        Me.TrendTextCheckBox_1.TabIndex = 82
        Me.TrendTextCheckBox_1.UseVisualStyleBackColor = True
        '
        'TrendTextLabel_1
        '
        Me.TrendTextLabel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendTextLabel_1.Location = New System.Drawing.Point(776, 128)
        Me.TrendTextLabel_1.Name = "TrendTextLabel_1"
        Me.TrendTextLabel_1.Size = New System.Drawing.Size(187, 30)
        Me.TrendTextLabel_1.TabIndex = 83
        Me.TrendTextLabel_1.Text = "TrendTextLabel_1"
        Me.TrendTextLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TexterÖverskriftLabel
        '
        Me.TexterÖverskriftLabel.AutoSize = True
        Me.TexterÖverskriftLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TexterÖverskriftLabel.Location = New System.Drawing.Point(783, 93)
        Me.TexterÖverskriftLabel.Name = "TexterÖverskriftLabel"
        Me.TexterÖverskriftLabel.Size = New System.Drawing.Size(52, 16)
        Me.TexterÖverskriftLabel.TabIndex = 84
        Me.TexterÖverskriftLabel.Text = "Texter"
        '
        'TrendTextLabel_2
        '
        Me.TrendTextLabel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendTextLabel_2.Location = New System.Drawing.Point(776, 171)
        Me.TrendTextLabel_2.Name = "TrendTextLabel_2"
        Me.TrendTextLabel_2.Size = New System.Drawing.Size(187, 30)
        Me.TrendTextLabel_2.TabIndex = 86
        Me.TrendTextLabel_2.Text = "TrendTextLabel_2"
        Me.TrendTextLabel_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrendTextCheckBox_2
        '
        Me.TrendTextCheckBox_2.Location = New System.Drawing.Point(757, 171)
        Me.TrendTextCheckBox_2.Name = "TrendTextCheckBox_2"
        Me.TrendTextCheckBox_2.Size = New System.Drawing.Size(28, 20)
        Me.TrendTextCheckBox_2.TabIndex = 85
        Me.TrendTextCheckBox_2.UseVisualStyleBackColor = True
        '
        'TrendTextLabel_3
        '
        Me.TrendTextLabel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendTextLabel_3.Location = New System.Drawing.Point(776, 214)
        Me.TrendTextLabel_3.Name = "TrendTextLabel_3"
        Me.TrendTextLabel_3.Size = New System.Drawing.Size(187, 30)
        Me.TrendTextLabel_3.TabIndex = 88
        Me.TrendTextLabel_3.Text = "TrendTextLabel_3"
        Me.TrendTextLabel_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrendTextCheckBox_3
        '
        Me.TrendTextCheckBox_3.Location = New System.Drawing.Point(757, 214)
        Me.TrendTextCheckBox_3.Name = "TrendTextCheckBox_3"
        Me.TrendTextCheckBox_3.Size = New System.Drawing.Size(28, 20)
        Me.TrendTextCheckBox_3.TabIndex = 87
        Me.TrendTextCheckBox_3.UseVisualStyleBackColor = True
        '
        'TrendTextLabel_4
        '
        Me.TrendTextLabel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrendTextLabel_4.Location = New System.Drawing.Point(776, 256)
        Me.TrendTextLabel_4.Name = "TrendTextLabel_4"
        Me.TrendTextLabel_4.Size = New System.Drawing.Size(187, 30)
        Me.TrendTextLabel_4.TabIndex = 90
        Me.TrendTextLabel_4.Text = "TrendTextLabel_4"
        Me.TrendTextLabel_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrendTextCheckBox_4
        '
        Me.TrendTextCheckBox_4.Location = New System.Drawing.Point(757, 256)
        Me.TrendTextCheckBox_4.Name = "TrendTextCheckBox_4"
        Me.TrendTextCheckBox_4.Size = New System.Drawing.Size(28, 20)
        Me.TrendTextCheckBox_4.TabIndex = 89
        Me.TrendTextCheckBox_4.UseVisualStyleBackColor = True
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'Kurva_4_CLabel
        '
        Me.Kurva_4_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_4_CLabel.Location = New System.Drawing.Point(776, 380)
        Me.Kurva_4_CLabel.Name = "Kurva_4_CLabel"
        Me.Kurva_4_CLabel.Size = New System.Drawing.Size(59, 22)
        Me.Kurva_4_CLabel.TabIndex = 101
        '
        'Kurva_3_CLabel
        '
        Me.Kurva_3_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_3_CLabel.Location = New System.Drawing.Point(698, 379)
        Me.Kurva_3_CLabel.Name = "Kurva_3_CLabel"
        Me.Kurva_3_CLabel.Size = New System.Drawing.Size(56, 22)
        Me.Kurva_3_CLabel.TabIndex = 100
        '
        'Kurva_2_CLabel
        '
        Me.Kurva_2_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_2_CLabel.Location = New System.Drawing.Point(624, 379)
        Me.Kurva_2_CLabel.Name = "Kurva_2_CLabel"
        Me.Kurva_2_CLabel.Size = New System.Drawing.Size(53, 22)
        Me.Kurva_2_CLabel.TabIndex = 99
        '
        'Kurva_1_CLabel
        '
        Me.Kurva_1_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_1_CLabel.Location = New System.Drawing.Point(550, 380)
        Me.Kurva_1_CLabel.Name = "Kurva_1_CLabel"
        Me.Kurva_1_CLabel.Size = New System.Drawing.Size(54, 22)
        Me.Kurva_1_CLabel.TabIndex = 98
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(550, 380)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 13)
        Me.Label11.TabIndex = 97
        '
        'Kurva_Mätvärde_CLabel
        '
        Me.Kurva_Mätvärde_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_Mätvärde_CLabel.Location = New System.Drawing.Point(850, 379)
        Me.Kurva_Mätvärde_CLabel.Name = "Kurva_Mätvärde_CLabel"
        Me.Kurva_Mätvärde_CLabel.Size = New System.Drawing.Size(58, 22)
        Me.Kurva_Mätvärde_CLabel.TabIndex = 96
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(783, 338)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 41)
        Me.Label17.TabIndex = 95
        Me.Label17.Text = "Kurva 4 Färg"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(697, 338)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 41)
        Me.Label19.TabIndex = 94
        Me.Label19.Text = "Kurva 3 Färg"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(624, 338)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 41)
        Me.Label31.TabIndex = 93
        Me.Label31.Text = "Kurva 2 Färg"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(550, 337)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(54, 42)
        Me.Label32.TabIndex = 92
        Me.Label32.Text = "Kurva 1 Färg "
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(849, 338)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 42)
        Me.Label33.TabIndex = 91
        Me.Label33.Text = "Mätvärde Färg"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Kurva_D_Linje_CLabel
        '
        Me.Kurva_D_Linje_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_D_Linje_CLabel.Location = New System.Drawing.Point(924, 379)
        Me.Kurva_D_Linje_CLabel.Name = "Kurva_D_Linje_CLabel"
        Me.Kurva_D_Linje_CLabel.Size = New System.Drawing.Size(59, 22)
        Me.Kurva_D_Linje_CLabel.TabIndex = 103
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(934, 338)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 42)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "D-Linje Färg"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kurva_1_ThickTextBox
        '
        Me.kurva_1_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_1_ThickTextBox.Location = New System.Drawing.Point(554, 421)
        Me.kurva_1_ThickTextBox.Name = "kurva_1_ThickTextBox"
        Me.kurva_1_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_1_ThickTextBox.TabIndex = 104
        Me.kurva_1_ThickTextBox.Text = "kurva_1_ThickTextBox"
        Me.kurva_1_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(550, 407)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Tjocklek"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(623, 407)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Tjocklek"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kurva_2_ThickTextBox
        '
        Me.kurva_2_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_2_ThickTextBox.Location = New System.Drawing.Point(624, 421)
        Me.kurva_2_ThickTextBox.Name = "kurva_2_ThickTextBox"
        Me.kurva_2_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_2_ThickTextBox.TabIndex = 106
        Me.kurva_2_ThickTextBox.Text = "kurva_2_ThickTextBox"
        Me.kurva_2_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(697, 407)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 17)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "Tjocklek"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kurva_3_ThickTextBox
        '
        Me.kurva_3_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_3_ThickTextBox.Location = New System.Drawing.Point(698, 421)
        Me.kurva_3_ThickTextBox.Name = "kurva_3_ThickTextBox"
        Me.kurva_3_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_3_ThickTextBox.TabIndex = 108
        Me.kurva_3_ThickTextBox.Text = "kurva_3_ThickTextBox"
        Me.kurva_3_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(775, 407)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 17)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "Tjocklek"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kurva_4_ThickTextBox
        '
        Me.kurva_4_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_4_ThickTextBox.Location = New System.Drawing.Point(779, 421)
        Me.kurva_4_ThickTextBox.Name = "kurva_4_ThickTextBox"
        Me.kurva_4_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_4_ThickTextBox.TabIndex = 110
        Me.kurva_4_ThickTextBox.Text = "kurva_4_ThickTextBox"
        Me.kurva_4_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(853, 407)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(54, 17)
        Me.Label34.TabIndex = 113
        Me.Label34.Text = "Tjocklek"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kurva_Meas_ThickTextBox
        '
        Me.kurva_Meas_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_Meas_ThickTextBox.Location = New System.Drawing.Point(857, 421)
        Me.kurva_Meas_ThickTextBox.Name = "kurva_Meas_ThickTextBox"
        Me.kurva_Meas_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_Meas_ThickTextBox.TabIndex = 112
        Me.kurva_Meas_ThickTextBox.Text = "kurva__Meas_ThickTextBox"
        Me.kurva_Meas_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(928, 407)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 17)
        Me.Label35.TabIndex = 115
        Me.Label35.Text = "Tjocklek"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kurva_D_Line_ThickTextBox
        '
        Me.kurva_D_Line_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_D_Line_ThickTextBox.Location = New System.Drawing.Point(931, 421)
        Me.kurva_D_Line_ThickTextBox.Name = "kurva_D_Line_ThickTextBox"
        Me.kurva_D_Line_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_D_Line_ThickTextBox.TabIndex = 114
        Me.kurva_D_Line_ThickTextBox.Text = "kurva_D_Line_ThickTextBox"
        Me.kurva_D_Line_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(927, 444)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 17)
        Me.Label36.TabIndex = 117
        Me.Label36.Text = "Längd"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kurva_D_Line_LengthTextBox
        '
        Me.kurva_D_Line_LengthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_D_Line_LengthTextBox.Location = New System.Drawing.Point(930, 458)
        Me.kurva_D_Line_LengthTextBox.Name = "kurva_D_Line_LengthTextBox"
        Me.kurva_D_Line_LengthTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_D_Line_LengthTextBox.TabIndex = 116
        Me.kurva_D_Line_LengthTextBox.Text = "kurva_D_Line_LengthTextBox"
        Me.kurva_D_Line_LengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DMaxTextBox)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Location = New System.Drawing.Point(23, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(162, 175)
        Me.Panel1.TabIndex = 118
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(59, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(47, 16)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Dmax"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(11, 72)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(124, 16)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Dfilter = Dtid / Dmax"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(20, 102)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(129, 64)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "Observera att ändring av Dmax påverkar alla regulatorer !"
        '
        'DMaxTextBox
        '
        Me.DMaxTextBox.Location = New System.Drawing.Point(49, 28)
        Me.DMaxTextBox.Name = "DMaxTextBox"
        Me.DMaxTextBox.Size = New System.Drawing.Size(57, 20)
        Me.DMaxTextBox.TabIndex = 3
        Me.DMaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DInfoTrendSetupFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1025, 485)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.kurva_D_Line_LengthTextBox)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.kurva_D_Line_ThickTextBox)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.kurva_Meas_ThickTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.kurva_4_ThickTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.kurva_3_ThickTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.kurva_2_ThickTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.kurva_1_ThickTextBox)
        Me.Controls.Add(Me.Kurva_D_Linje_CLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Kurva_4_CLabel)
        Me.Controls.Add(Me.Kurva_3_CLabel)
        Me.Controls.Add(Me.Kurva_2_CLabel)
        Me.Controls.Add(Me.Kurva_1_CLabel)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Kurva_Mätvärde_CLabel)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.TrendTextLabel_4)
        Me.Controls.Add(Me.TrendTextCheckBox_4)
        Me.Controls.Add(Me.TrendTextLabel_3)
        Me.Controls.Add(Me.TrendTextCheckBox_3)
        Me.Controls.Add(Me.TrendTextLabel_2)
        Me.Controls.Add(Me.TrendTextCheckBox_2)
        Me.Controls.Add(Me.TexterÖverskriftLabel)
        Me.Controls.Add(Me.TrendTextLabel_1)
        Me.Controls.Add(Me.TrendTextCheckBox_1)
        Me.Controls.Add(Me.AutoScaleCheckBox)
        Me.Controls.Add(Me.MinorTicksPerMajor_X_text)
        Me.Controls.Add(Me.Tickspace_Y_text)
        Me.Controls.Add(Me.MinorTicksPerMajor_Y_text)
        Me.Controls.Add(Me.Tickspace_X_text)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GridTypeLabel_y)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GTypeLabel)
        Me.Controls.Add(Me.GridTypeLabel_x)
        Me.Controls.Add(Me.X_enh_Label)
        Me.Controls.Add(Me.knapp_kurv_eg)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.DSkala_Farg_label)
        Me.Controls.Add(Me.trendarea_Farg_label)
        Me.Controls.Add(Me.Skalor_Farg_label)
        Me.Controls.Add(Me.grid_color_label)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.plotarea_Farg_label)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Plota_b_text)
        Me.Controls.Add(Me.Plota_t_text)
        Me.Controls.Add(Me.Plota_h_text)
        Me.Controls.Add(Me.Plota_v_text)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ScrollRescaleMargin_text)
        Me.Controls.Add(Me.Numpoints_text)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Y_max_text)
        Me.Controls.Add(Me.Y_min_text)
        Me.Controls.Add(Me.X_omr_text)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Font_skal_label)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "DInfoTrendSetupFormulär"
        Me.Text = "Egenskaper för trend"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Font_skal_label As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents X_omr_text As System.Windows.Forms.TextBox
    Friend WithEvents Y_min_text As System.Windows.Forms.TextBox
    Friend WithEvents Y_max_text As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Numpoints_text As System.Windows.Forms.TextBox
    Friend WithEvents ScrollRescaleMargin_text As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Plota_v_text As System.Windows.Forms.TextBox
    Friend WithEvents Plota_h_text As System.Windows.Forms.TextBox
    Friend WithEvents Plota_t_text As System.Windows.Forms.TextBox
    Friend WithEvents Plota_b_text As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents plotarea_Farg_label As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents grid_color_label As System.Windows.Forms.Label
    Friend WithEvents Skalor_Farg_label As System.Windows.Forms.Label
    Friend WithEvents trendarea_Farg_label As System.Windows.Forms.Label
    Friend WithEvents DSkala_Farg_label As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents knapp_kurv_eg As System.Windows.Forms.Button
    Friend WithEvents X_enh_Label As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents GridTypeLabel_x As System.Windows.Forms.Label
    Friend WithEvents GTypeLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GridTypeLabel_y As System.Windows.Forms.Label
    Friend WithEvents AutoScaleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MinorTicksPerMajor_X_text As System.Windows.Forms.TextBox
    Friend WithEvents Tickspace_Y_text As System.Windows.Forms.TextBox
    Friend WithEvents MinorTicksPerMajor_Y_text As System.Windows.Forms.TextBox
    Friend WithEvents Tickspace_X_text As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents TrendTextCheckBox_1 As System.Windows.Forms.CheckBox
    Friend WithEvents TrendTextLabel_1 As System.Windows.Forms.Label
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents TexterÖverskriftLabel As System.Windows.Forms.Label
    Friend WithEvents TrendTextLabel_2 As System.Windows.Forms.Label
    Friend WithEvents TrendTextCheckBox_2 As System.Windows.Forms.CheckBox
    Friend WithEvents TrendTextLabel_3 As System.Windows.Forms.Label
    Friend WithEvents TrendTextCheckBox_3 As System.Windows.Forms.CheckBox
    Friend WithEvents TrendTextLabel_4 As System.Windows.Forms.Label
    Friend WithEvents TrendTextCheckBox_4 As System.Windows.Forms.CheckBox
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents Kurva_4_CLabel As System.Windows.Forms.Label
    Friend WithEvents Kurva_3_CLabel As System.Windows.Forms.Label
    Friend WithEvents Kurva_2_CLabel As System.Windows.Forms.Label
    Friend WithEvents Kurva_1_CLabel As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Kurva_Mätvärde_CLabel As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Kurva_D_Linje_CLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents kurva_D_Line_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents kurva_Meas_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents kurva_4_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents kurva_3_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents kurva_2_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents kurva_1_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents kurva_D_Line_LengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DMaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
End Class
