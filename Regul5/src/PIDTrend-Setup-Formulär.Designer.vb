<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIDTrendSetupFormulär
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Font_skal_label = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Xmax_textbox = New System.Windows.Forms.TextBox()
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
        Me.PIDSetupButton = New System.Windows.Forms.Button()
        Me.X_enh_Label = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GridTypeLabel_x = New System.Windows.Forms.Label()
        Me.GTypeLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridTypeLabel_y = New System.Windows.Forms.Label()
        Me.MinorTicksPerMajor_X_text = New System.Windows.Forms.TextBox()
        Me.Tickspace_Y_text = New System.Windows.Forms.TextBox()
        Me.MinorTicksPerMajor_Y_text = New System.Windows.Forms.TextBox()
        Me.Tickspace_X_text = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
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
        Me.Kurva_5_CLabel = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Kurva_6_CLabel = New System.Windows.Forms.Label()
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
        Me.kurva_5_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.kurva_6_ThickTextBox = New System.Windows.Forms.TextBox()
        Me.Trenda_h_text = New System.Windows.Forms.TextBox()
        Me.Trenda_w_text = New System.Windows.Forms.TextBox()
        Me.Trenda_t_text = New System.Windows.Forms.TextBox()
        Me.Trenda_l_text = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.BGColorLabel = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Dash_1_Label = New System.Windows.Forms.Label()
        Me.Dash_2_Label = New System.Windows.Forms.Label()
        Me.Dash_4_Label = New System.Windows.Forms.Label()
        Me.Dash_3_Label = New System.Windows.Forms.Label()
        Me.Dash_6_Label = New System.Windows.Forms.Label()
        Me.Dash_5_Label = New System.Windows.Forms.Label()
        Me.Xmin_textbox = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Yaxis3SkalaColorLabel = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(117, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Font för skalor"
        '
        'Font_skal_label
        '
        Me.Font_skal_label.BackColor = System.Drawing.Color.White
        Me.Font_skal_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Font_skal_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Font_skal_label.Location = New System.Drawing.Point(120, 24)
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
        Me.Label13.Size = New System.Drawing.Size(90, 16)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "X maxvärde"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(240, 340)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Enhet X"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(336, 340)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 16)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Y minvärde"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(437, 340)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 16)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Y maxvärde"
        '
        'Xmax_textbox
        '
        Me.Xmax_textbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Xmax_textbox.Location = New System.Drawing.Point(147, 356)
        Me.Xmax_textbox.Name = "Xmax_textbox"
        Me.Xmax_textbox.Size = New System.Drawing.Size(88, 24)
        Me.Xmax_textbox.TabIndex = 27
        Me.Xmax_textbox.Text = "Xmax_textbox"
        Me.Xmax_textbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Label18.Size = New System.Drawing.Size(130, 16)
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
        Me.ScrollRescaleMargin_text.Visible = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(438, 397)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(86, 15)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Resetintervall X"
        Me.Label20.Visible = False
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
        Me.Label22.Size = New System.Drawing.Size(56, 29)
        Me.Label22.TabIndex = 41
        Me.Label22.Text = "Plotarea höger %"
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
        Me.Label24.Size = New System.Drawing.Size(56, 29)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Plotarea botten %"
        '
        'Plota_v_text
        '
        Me.Plota_v_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_v_text.Location = New System.Drawing.Point(501, 102)
        Me.Plota_v_text.Name = "Plota_v_text"
        Me.Plota_v_text.Size = New System.Drawing.Size(50, 24)
        Me.Plota_v_text.TabIndex = 44
        Me.Plota_v_text.Text = "Plotarea vänster"
        Me.Plota_v_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Plota_h_text
        '
        Me.Plota_h_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_h_text.Location = New System.Drawing.Point(609, 102)
        Me.Plota_h_text.Name = "Plota_h_text"
        Me.Plota_h_text.Size = New System.Drawing.Size(50, 24)
        Me.Plota_h_text.TabIndex = 45
        Me.Plota_h_text.Text = "Plotarea höger"
        Me.Plota_h_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Plota_t_text
        '
        Me.Plota_t_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_t_text.Location = New System.Drawing.Point(503, 159)
        Me.Plota_t_text.Name = "Plota_t_text"
        Me.Plota_t_text.Size = New System.Drawing.Size(50, 24)
        Me.Plota_t_text.TabIndex = 46
        Me.Plota_t_text.Text = "Plotarea topp"
        Me.Plota_t_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Plota_b_text
        '
        Me.Plota_b_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Plota_b_text.Location = New System.Drawing.Point(611, 159)
        Me.Plota_b_text.Name = "Plota_b_text"
        Me.Plota_b_text.Size = New System.Drawing.Size(50, 24)
        Me.Plota_b_text.TabIndex = 47
        Me.Plota_b_text.Text = "Plotarea botten"
        Me.Plota_b_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(405, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 16)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Färg plotarea"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(479, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 16)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Färg rutnät"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(553, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 16)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "Färg skalor"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(710, 11)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(78, 28)
        Me.Label28.TabIndex = 51
        Me.Label28.Text = "Färg bakgrund Trendarea"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(787, 26)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Färg D-skala"
        Me.Label29.Visible = False
        '
        'plotarea_Farg_label
        '
        Me.plotarea_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plotarea_Farg_label.Location = New System.Drawing.Point(405, 40)
        Me.plotarea_Farg_label.Name = "plotarea_Farg_label"
        Me.plotarea_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.plotarea_Farg_label.TabIndex = 53
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(565, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(68, 13)
        Me.Label30.TabIndex = 54
        '
        'grid_color_label
        '
        Me.grid_color_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grid_color_label.Location = New System.Drawing.Point(479, 40)
        Me.grid_color_label.Name = "grid_color_label"
        Me.grid_color_label.Size = New System.Drawing.Size(68, 22)
        Me.grid_color_label.TabIndex = 55
        '
        'Skalor_Farg_label
        '
        Me.Skalor_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Skalor_Farg_label.Location = New System.Drawing.Point(553, 39)
        Me.Skalor_Farg_label.Name = "Skalor_Farg_label"
        Me.Skalor_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.Skalor_Farg_label.TabIndex = 56
        '
        'trendarea_Farg_label
        '
        Me.trendarea_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trendarea_Farg_label.Location = New System.Drawing.Point(713, 39)
        Me.trendarea_Farg_label.Name = "trendarea_Farg_label"
        Me.trendarea_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.trendarea_Farg_label.TabIndex = 57
        '
        'DSkala_Farg_label
        '
        Me.DSkala_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DSkala_Farg_label.Location = New System.Drawing.Point(791, 40)
        Me.DSkala_Farg_label.Name = "DSkala_Farg_label"
        Me.DSkala_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.DSkala_Farg_label.TabIndex = 58
        Me.DSkala_Farg_label.Visible = False
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(19, 421)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyButton.TabIndex = 60
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(151, 421)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(60, 32)
        Me.AvbrytButton.TabIndex = 61
        Me.AvbrytButton.Text = "Stäng"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'PIDSetupButton
        '
        Me.PIDSetupButton.Location = New System.Drawing.Point(19, 470)
        Me.PIDSetupButton.Name = "PIDSetupButton"
        Me.PIDSetupButton.Size = New System.Drawing.Size(126, 32)
        Me.PIDSetupButton.TabIndex = 62
        Me.PIDSetupButton.Text = "PID Setup"
        Me.PIDSetupButton.UseVisualStyleBackColor = True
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
        Me.GridTypeLabel_x.Location = New System.Drawing.Point(865, 40)
        Me.GridTypeLabel_x.Name = "GridTypeLabel_x"
        Me.GridTypeLabel_x.Size = New System.Drawing.Size(68, 22)
        Me.GridTypeLabel_x.TabIndex = 65
        Me.GridTypeLabel_x.Text = "GridTypeLabel_x"
        Me.GridTypeLabel_x.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GTypeLabel
        '
        Me.GTypeLabel.Location = New System.Drawing.Point(868, 11)
        Me.GTypeLabel.Name = "GTypeLabel"
        Me.GTypeLabel.Size = New System.Drawing.Size(65, 28)
        Me.GTypeLabel.TabIndex = 66
        Me.GTypeLabel.Text = "Rutnät Linjer X"
        Me.GTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(939, 11)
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
        Me.GridTypeLabel_y.Location = New System.Drawing.Point(939, 40)
        Me.GridTypeLabel_y.Name = "GridTypeLabel_y"
        Me.GridTypeLabel_y.Size = New System.Drawing.Size(68, 22)
        Me.GridTypeLabel_y.TabIndex = 68
        Me.GridTypeLabel_y.Text = "GridTypeLabel_y"
        Me.GridTypeLabel_y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1025, 541)
        Me.ShapeContainer1.TabIndex = 79
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape4
        '
        Me.RectangleShape4.Location = New System.Drawing.Point(493, 71)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(183, 117)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(255, 71)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(192, 118)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(749, 118)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(222, 194)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(193, 213)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(513, 111)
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
        'Kurva_5_CLabel
        '
        Me.Kurva_5_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_5_CLabel.Location = New System.Drawing.Point(850, 379)
        Me.Kurva_5_CLabel.Name = "Kurva_5_CLabel"
        Me.Kurva_5_CLabel.Size = New System.Drawing.Size(58, 22)
        Me.Kurva_5_CLabel.TabIndex = 96
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(783, 338)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 41)
        Me.Label17.TabIndex = 95
        Me.Label17.Text = "P-signal Färg"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(697, 338)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 41)
        Me.Label19.TabIndex = 94
        Me.Label19.Text = "Utsignal Färg"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(624, 338)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 41)
        Me.Label31.TabIndex = 93
        Me.Label31.Text = "Ärvärde Färg"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(550, 337)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(54, 42)
        Me.Label32.TabIndex = 92
        Me.Label32.Text = "Börvärde Färg "
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(849, 338)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 42)
        Me.Label33.TabIndex = 91
        Me.Label33.Text = "I-signal  Färg"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Kurva_6_CLabel
        '
        Me.Kurva_6_CLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Kurva_6_CLabel.Location = New System.Drawing.Point(924, 379)
        Me.Kurva_6_CLabel.Name = "Kurva_6_CLabel"
        Me.Kurva_6_CLabel.Size = New System.Drawing.Size(59, 22)
        Me.Kurva_6_CLabel.TabIndex = 103
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(934, 338)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 42)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "D-signal Färg"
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
        'kurva_5_ThickTextBox
        '
        Me.kurva_5_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_5_ThickTextBox.Location = New System.Drawing.Point(857, 421)
        Me.kurva_5_ThickTextBox.Name = "kurva_5_ThickTextBox"
        Me.kurva_5_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_5_ThickTextBox.TabIndex = 112
        Me.kurva_5_ThickTextBox.Text = "kurva__Meas_ThickTextBox"
        Me.kurva_5_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        'kurva_6_ThickTextBox
        '
        Me.kurva_6_ThickTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurva_6_ThickTextBox.Location = New System.Drawing.Point(931, 421)
        Me.kurva_6_ThickTextBox.Name = "kurva_6_ThickTextBox"
        Me.kurva_6_ThickTextBox.Size = New System.Drawing.Size(50, 24)
        Me.kurva_6_ThickTextBox.TabIndex = 114
        Me.kurva_6_ThickTextBox.Text = "kurva_D_Line_ThickTextBox"
        Me.kurva_6_ThickTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Trenda_h_text
        '
        Me.Trenda_h_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trenda_h_text.Location = New System.Drawing.Point(375, 159)
        Me.Trenda_h_text.Name = "Trenda_h_text"
        Me.Trenda_h_text.Size = New System.Drawing.Size(50, 24)
        Me.Trenda_h_text.TabIndex = 126
        Me.Trenda_h_text.Text = "Trendarea höjd"
        Me.Trenda_h_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Trenda_w_text
        '
        Me.Trenda_w_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trenda_w_text.Location = New System.Drawing.Point(267, 159)
        Me.Trenda_w_text.Name = "Trenda_w_text"
        Me.Trenda_w_text.Size = New System.Drawing.Size(50, 24)
        Me.Trenda_w_text.TabIndex = 125
        Me.Trenda_w_text.Text = "Trendarea bredd"
        Me.Trenda_w_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Trenda_t_text
        '
        Me.Trenda_t_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trenda_t_text.Location = New System.Drawing.Point(373, 102)
        Me.Trenda_t_text.Name = "Trenda_t_text"
        Me.Trenda_t_text.Size = New System.Drawing.Size(50, 24)
        Me.Trenda_t_text.TabIndex = 124
        Me.Trenda_t_text.Text = "Trendarea topp"
        Me.Trenda_t_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Trenda_l_text
        '
        Me.Trenda_l_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trenda_l_text.Location = New System.Drawing.Point(265, 102)
        Me.Trenda_l_text.Name = "Trenda_l_text"
        Me.Trenda_l_text.Size = New System.Drawing.Size(50, 24)
        Me.Trenda_l_text.TabIndex = 123
        Me.Trenda_l_text.Text = "Trendarea vänster"
        Me.Trenda_l_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(372, 129)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(69, 29)
        Me.Label40.TabIndex = 122
        Me.Label40.Text = "Trendarea höjd %"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(262, 129)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(69, 29)
        Me.Label41.TabIndex = 121
        Me.Label41.Text = "Trendarea bredd %"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(372, 75)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(69, 29)
        Me.Label42.TabIndex = 120
        Me.Label42.Text = "Trendarea topp %"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(262, 76)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(69, 29)
        Me.Label43.TabIndex = 119
        Me.Label43.Text = "Trendarea vänster %"
        '
        'BGColorLabel
        '
        Me.BGColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BGColorLabel.Location = New System.Drawing.Point(335, 39)
        Me.BGColorLabel.Name = "BGColorLabel"
        Me.BGColorLabel.Size = New System.Drawing.Size(54, 22)
        Me.BGColorLabel.TabIndex = 128
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(317, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(82, 15)
        Me.Label45.TabIndex = 127
        Me.Label45.Text = "Bakgrundsfärg "
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Dash_1_Label
        '
        Me.Dash_1_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dash_1_Label.Location = New System.Drawing.Point(550, 459)
        Me.Dash_1_Label.Name = "Dash_1_Label"
        Me.Dash_1_Label.Size = New System.Drawing.Size(54, 22)
        Me.Dash_1_Label.TabIndex = 129
        '
        'Dash_2_Label
        '
        Me.Dash_2_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dash_2_Label.Location = New System.Drawing.Point(622, 459)
        Me.Dash_2_Label.Name = "Dash_2_Label"
        Me.Dash_2_Label.Size = New System.Drawing.Size(54, 22)
        Me.Dash_2_Label.TabIndex = 130
        '
        'Dash_4_Label
        '
        Me.Dash_4_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dash_4_Label.Location = New System.Drawing.Point(778, 459)
        Me.Dash_4_Label.Name = "Dash_4_Label"
        Me.Dash_4_Label.Size = New System.Drawing.Size(54, 22)
        Me.Dash_4_Label.TabIndex = 132
        '
        'Dash_3_Label
        '
        Me.Dash_3_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dash_3_Label.Location = New System.Drawing.Point(697, 459)
        Me.Dash_3_Label.Name = "Dash_3_Label"
        Me.Dash_3_Label.Size = New System.Drawing.Size(54, 22)
        Me.Dash_3_Label.TabIndex = 131
        '
        'Dash_6_Label
        '
        Me.Dash_6_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dash_6_Label.Location = New System.Drawing.Point(931, 459)
        Me.Dash_6_Label.Name = "Dash_6_Label"
        Me.Dash_6_Label.Size = New System.Drawing.Size(54, 22)
        Me.Dash_6_Label.TabIndex = 134
        '
        'Dash_5_Label
        '
        Me.Dash_5_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dash_5_Label.Location = New System.Drawing.Point(854, 459)
        Me.Dash_5_Label.Name = "Dash_5_Label"
        Me.Dash_5_Label.Size = New System.Drawing.Size(54, 22)
        Me.Dash_5_Label.TabIndex = 133
        '
        'Xmin_textbox
        '
        Me.Xmin_textbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Xmin_textbox.Location = New System.Drawing.Point(43, 355)
        Me.Xmin_textbox.Name = "Xmin_textbox"
        Me.Xmin_textbox.Size = New System.Drawing.Size(88, 24)
        Me.Xmin_textbox.TabIndex = 135
        Me.Xmin_textbox.Text = "Xmin_textbox"
        Me.Xmin_textbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(48, 337)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(90, 16)
        Me.Label37.TabIndex = 136
        Me.Label37.Text = "X minvärde"
        '
        'Yaxis3SkalaColorLabel
        '
        Me.Yaxis3SkalaColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Yaxis3SkalaColorLabel.Location = New System.Drawing.Point(633, 39)
        Me.Yaxis3SkalaColorLabel.Name = "Yaxis3SkalaColorLabel"
        Me.Yaxis3SkalaColorLabel.Size = New System.Drawing.Size(68, 22)
        Me.Yaxis3SkalaColorLabel.TabIndex = 138
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(633, 9)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(74, 30)
        Me.Label39.TabIndex = 137
        Me.Label39.Text = "Färg höger Y-skala"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(85, 421)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(60, 32)
        Me.SaveButton.TabIndex = 139
        Me.SaveButton.Text = "Spara"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'PIDTrendSetupFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1025, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.Yaxis3SkalaColorLabel)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Xmin_textbox)
        Me.Controls.Add(Me.Dash_6_Label)
        Me.Controls.Add(Me.Dash_5_Label)
        Me.Controls.Add(Me.Dash_4_Label)
        Me.Controls.Add(Me.Dash_3_Label)
        Me.Controls.Add(Me.Dash_2_Label)
        Me.Controls.Add(Me.Dash_1_Label)
        Me.Controls.Add(Me.BGColorLabel)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Trenda_h_text)
        Me.Controls.Add(Me.Trenda_w_text)
        Me.Controls.Add(Me.Trenda_t_text)
        Me.Controls.Add(Me.Trenda_l_text)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.kurva_6_ThickTextBox)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.kurva_5_ThickTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.kurva_4_ThickTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.kurva_3_ThickTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.kurva_2_ThickTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.kurva_1_ThickTextBox)
        Me.Controls.Add(Me.Kurva_6_CLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Kurva_4_CLabel)
        Me.Controls.Add(Me.Kurva_3_CLabel)
        Me.Controls.Add(Me.Kurva_2_CLabel)
        Me.Controls.Add(Me.Kurva_1_CLabel)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Kurva_5_CLabel)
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
        Me.Controls.Add(Me.PIDSetupButton)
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
        Me.Controls.Add(Me.Xmax_textbox)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Font_skal_label)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "PIDTrendSetupFormulär"
        Me.Text = "Egenskaper för trend"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Font_skal_label As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Xmax_textbox As System.Windows.Forms.TextBox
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
    Friend WithEvents PIDSetupButton As System.Windows.Forms.Button
    Friend WithEvents X_enh_Label As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents GridTypeLabel_x As System.Windows.Forms.Label
    Friend WithEvents GTypeLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GridTypeLabel_y As System.Windows.Forms.Label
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
    Friend WithEvents Kurva_5_CLabel As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Kurva_6_CLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents kurva_6_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents kurva_5_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents kurva_4_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents kurva_3_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents kurva_2_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents kurva_1_ThickTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Trenda_h_text As System.Windows.Forms.TextBox
    Friend WithEvents Trenda_w_text As System.Windows.Forms.TextBox
    Friend WithEvents Trenda_t_text As System.Windows.Forms.TextBox
    Friend WithEvents Trenda_l_text As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents BGColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Dash_6_Label As System.Windows.Forms.Label
    Friend WithEvents Dash_5_Label As System.Windows.Forms.Label
    Friend WithEvents Dash_4_Label As System.Windows.Forms.Label
    Friend WithEvents Dash_3_Label As System.Windows.Forms.Label
    Friend WithEvents Dash_2_Label As System.Windows.Forms.Label
    Friend WithEvents Dash_1_Label As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Xmin_textbox As System.Windows.Forms.TextBox
    Friend WithEvents Yaxis3SkalaColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
End Class
