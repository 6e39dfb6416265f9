<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TR_VAL_GEM_EG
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Font_text_label = New System.Windows.Forms.Label()
        Me.Bild_Label = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Font_skal_label = New System.Windows.Forms.Label()
        Me.Font_Y_titel_label = New System.Windows.Forms.Label()
        Me.Atp_Label = New System.Windows.Forms.Label()
        Me.Overskrift_text = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Y_axel_text = New System.Windows.Forms.TextBox()
        Me.X_omr_text = New System.Windows.Forms.TextBox()
        Me.Y_min_text = New System.Windows.Forms.TextBox()
        Me.Y_max_text = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Numpoints_text = New System.Windows.Forms.TextBox()
        Me.ScrollRescaleMargin_text = New System.Windows.Forms.TextBox()
        Me.Ant_kurv_text = New System.Windows.Forms.TextBox()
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
        Me.Linjal_Farg_label = New System.Windows.Forms.Label()
        Me.PID_label = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.AvbrytButton = New System.Windows.Forms.Button()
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
        Me.FontLabelAutoScaleCheckBox = New System.Windows.Forms.CheckBox()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.Label31 = New System.Windows.Forms.Label()
        Me.XDecTextBox = New System.Windows.Forms.TextBox()
        Me.YDecTextBox = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        CType(Me.NetResize1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Trendruta Nummer"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(121, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Bild Nummer"
        '
        'Font_text_label
        '
        Me.Font_text_label.BackColor = System.Drawing.Color.White
        Me.Font_text_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Font_text_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Font_text_label.Location = New System.Drawing.Point(24, 116)
        Me.Font_text_label.Name = "Font_text_label"
        Me.Font_text_label.Size = New System.Drawing.Size(120, 42)
        Me.Font_text_label.TabIndex = 2
        Me.Font_text_label.Text = "Font_text_label"
        Me.Font_text_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bild_Label
        '
        Me.Bild_Label.BackColor = System.Drawing.Color.White
        Me.Bild_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bild_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Bild_Label.Location = New System.Drawing.Point(124, 31)
        Me.Bild_Label.Name = "Bild_Label"
        Me.Bild_Label.Size = New System.Drawing.Size(97, 22)
        Me.Bild_Label.TabIndex = 3
        Me.Bild_Label.Text = "Bild_Label"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(21, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Font för textrutor"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(187, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Font för skalor"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(337, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Font för titel"
        '
        'Font_skal_label
        '
        Me.Font_skal_label.BackColor = System.Drawing.Color.White
        Me.Font_skal_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Font_skal_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Font_skal_label.Location = New System.Drawing.Point(190, 113)
        Me.Font_skal_label.Name = "Font_skal_label"
        Me.Font_skal_label.Size = New System.Drawing.Size(141, 42)
        Me.Font_skal_label.TabIndex = 7
        Me.Font_skal_label.Text = "Font_skal_label"
        Me.Font_skal_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Font_Y_titel_label
        '
        Me.Font_Y_titel_label.BackColor = System.Drawing.Color.White
        Me.Font_Y_titel_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Font_Y_titel_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Font_Y_titel_label.Location = New System.Drawing.Point(340, 113)
        Me.Font_Y_titel_label.Name = "Font_Y_titel_label"
        Me.Font_Y_titel_label.Size = New System.Drawing.Size(142, 42)
        Me.Font_Y_titel_label.TabIndex = 8
        Me.Font_Y_titel_label.Text = "Font_titel_label"
        Me.Font_Y_titel_label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Atp_Label
        '
        Me.Atp_Label.BackColor = System.Drawing.Color.White
        Me.Atp_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Atp_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Atp_Label.Location = New System.Drawing.Point(10, 31)
        Me.Atp_Label.Name = "Atp_Label"
        Me.Atp_Label.Size = New System.Drawing.Size(97, 22)
        Me.Atp_Label.TabIndex = 10
        Me.Atp_Label.Text = "Atp_Label"
        '
        'Overskrift_text
        '
        Me.Overskrift_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Overskrift_text.Location = New System.Drawing.Point(29, 338)
        Me.Overskrift_text.Name = "Overskrift_text"
        Me.Overskrift_text.Size = New System.Drawing.Size(88, 24)
        Me.Overskrift_text.TabIndex = 16
        Me.Overskrift_text.Text = "Overskrift_text"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(33, 322)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Överskrift"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(145, 322)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Titel Y-axel"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(241, 322)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Område X"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(337, 322)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Enhet X"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(534, 322)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(90, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Y minvärde"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(628, 322)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Y maxvärde"
        '
        'Y_axel_text
        '
        Me.Y_axel_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Y_axel_text.Location = New System.Drawing.Point(148, 338)
        Me.Y_axel_text.Name = "Y_axel_text"
        Me.Y_axel_text.Size = New System.Drawing.Size(88, 24)
        Me.Y_axel_text.TabIndex = 26
        Me.Y_axel_text.Text = "Y_axel_text"
        '
        'X_omr_text
        '
        Me.X_omr_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.X_omr_text.Location = New System.Drawing.Point(244, 338)
        Me.X_omr_text.Name = "X_omr_text"
        Me.X_omr_text.Size = New System.Drawing.Size(88, 24)
        Me.X_omr_text.TabIndex = 27
        Me.X_omr_text.Text = "X_omr_text"
        '
        'Y_min_text
        '
        Me.Y_min_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Y_min_text.Location = New System.Drawing.Point(537, 338)
        Me.Y_min_text.Name = "Y_min_text"
        Me.Y_min_text.Size = New System.Drawing.Size(88, 24)
        Me.Y_min_text.TabIndex = 29
        Me.Y_min_text.Text = "Y_min_text"
        '
        'Y_max_text
        '
        Me.Y_max_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Y_max_text.Location = New System.Drawing.Point(631, 338)
        Me.Y_max_text.Name = "Y_max_text"
        Me.Y_max_text.Size = New System.Drawing.Size(88, 24)
        Me.Y_max_text.TabIndex = 30
        Me.Y_max_text.Text = "Y_max_text"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(311, 397)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(116, 15)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Antal punkter i kurvan"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(527, 397)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 15)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Antal kurvor"
        '
        'Numpoints_text
        '
        Me.Numpoints_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Numpoints_text.Location = New System.Drawing.Point(314, 416)
        Me.Numpoints_text.Name = "Numpoints_text"
        Me.Numpoints_text.Size = New System.Drawing.Size(88, 24)
        Me.Numpoints_text.TabIndex = 35
        Me.Numpoints_text.Text = "Numpoints_text"
        Me.Numpoints_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ScrollRescaleMargin_text
        '
        Me.ScrollRescaleMargin_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ScrollRescaleMargin_text.Location = New System.Drawing.Point(436, 416)
        Me.ScrollRescaleMargin_text.Name = "ScrollRescaleMargin_text"
        Me.ScrollRescaleMargin_text.Size = New System.Drawing.Size(88, 24)
        Me.ScrollRescaleMargin_text.TabIndex = 36
        Me.ScrollRescaleMargin_text.Text = "ScrollRescaleMargin_text"
        Me.ScrollRescaleMargin_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Ant_kurv_text
        '
        Me.Ant_kurv_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Ant_kurv_text.Location = New System.Drawing.Point(530, 416)
        Me.Ant_kurv_text.Name = "Ant_kurv_text"
        Me.Ant_kurv_text.Size = New System.Drawing.Size(88, 24)
        Me.Ant_kurv_text.TabIndex = 37
        Me.Ant_kurv_text.Text = "Ant_kurv_text"
        Me.Ant_kurv_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.Plota_v_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Plota_v_text.Location = New System.Drawing.Point(501, 102)
        Me.Plota_v_text.Name = "Plota_v_text"
        Me.Plota_v_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_v_text.TabIndex = 44
        Me.Plota_v_text.Text = "Plotarea vänster"
        '
        'Plota_h_text
        '
        Me.Plota_h_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Plota_h_text.Location = New System.Drawing.Point(609, 102)
        Me.Plota_h_text.Name = "Plota_h_text"
        Me.Plota_h_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_h_text.TabIndex = 45
        Me.Plota_h_text.Text = "Plotarea höger"
        '
        'Plota_t_text
        '
        Me.Plota_t_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Plota_t_text.Location = New System.Drawing.Point(503, 159)
        Me.Plota_t_text.Name = "Plota_t_text"
        Me.Plota_t_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_t_text.TabIndex = 46
        Me.Plota_t_text.Text = "Plotarea topp"
        '
        'Plota_b_text
        '
        Me.Plota_b_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Plota_b_text.Location = New System.Drawing.Point(611, 159)
        Me.Plota_b_text.Name = "Plota_b_text"
        Me.Plota_b_text.Size = New System.Drawing.Size(80, 24)
        Me.Plota_b_text.TabIndex = 47
        Me.Plota_b_text.Text = "Plotarea botten"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(237, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 13)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Färg plotarea"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(311, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(68, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Färg rutnät"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(385, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 13)
        Me.Label27.TabIndex = 50
        Me.Label27.Text = "Färg skalor"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(456, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(78, 13)
        Me.Label28.TabIndex = 51
        Me.Label28.Text = "Färg bakgrund"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(540, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 13)
        Me.Label29.TabIndex = 52
        Me.Label29.Text = "Färg linjaler"
        '
        'plotarea_Farg_label
        '
        Me.plotarea_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plotarea_Farg_label.Location = New System.Drawing.Point(237, 31)
        Me.plotarea_Farg_label.Name = "plotarea_Farg_label"
        Me.plotarea_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.plotarea_Farg_label.TabIndex = 53
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(311, 31)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(68, 13)
        Me.Label30.TabIndex = 54
        '
        'grid_color_label
        '
        Me.grid_color_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grid_color_label.Location = New System.Drawing.Point(311, 31)
        Me.grid_color_label.Name = "grid_color_label"
        Me.grid_color_label.Size = New System.Drawing.Size(68, 22)
        Me.grid_color_label.TabIndex = 55
        '
        'Skalor_Farg_label
        '
        Me.Skalor_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Skalor_Farg_label.Location = New System.Drawing.Point(385, 30)
        Me.Skalor_Farg_label.Name = "Skalor_Farg_label"
        Me.Skalor_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.Skalor_Farg_label.TabIndex = 56
        '
        'trendarea_Farg_label
        '
        Me.trendarea_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trendarea_Farg_label.Location = New System.Drawing.Point(459, 30)
        Me.trendarea_Farg_label.Name = "trendarea_Farg_label"
        Me.trendarea_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.trendarea_Farg_label.TabIndex = 57
        '
        'Linjal_Farg_label
        '
        Me.Linjal_Farg_label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Linjal_Farg_label.Location = New System.Drawing.Point(537, 31)
        Me.Linjal_Farg_label.Name = "Linjal_Farg_label"
        Me.Linjal_Farg_label.Size = New System.Drawing.Size(68, 22)
        Me.Linjal_Farg_label.TabIndex = 58
        '
        'PID_label
        '
        Me.PID_label.Location = New System.Drawing.Point(241, 70)
        Me.PID_label.Name = "PID_label"
        Me.PID_label.Size = New System.Drawing.Size(167, 13)
        Me.PID_label.TabIndex = 59
        Me.PID_label.Text = "Egenskaper för trend på PID-test."
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(19, 380)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(60, 32)
        Me.ApplyButton.TabIndex = 60
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = true
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(85, 380)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(60, 32)
        Me.AvbrytButton.TabIndex = 61
        Me.AvbrytButton.Text = "Stäng"
        Me.AvbrytButton.UseVisualStyleBackColor = true
        '
        'X_enh_Label
        '
        Me.X_enh_Label.BackColor = System.Drawing.Color.White
        Me.X_enh_Label.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.X_enh_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.X_enh_Label.Location = New System.Drawing.Point(342, 336)
        Me.X_enh_Label.Name = "X_enh_Label"
        Me.X_enh_Label.Size = New System.Drawing.Size(88, 26)
        Me.X_enh_Label.TabIndex = 64
        Me.X_enh_Label.Text = "X_enh_Label"
        '
        'GridTypeLabel_x
        '
        Me.GridTypeLabel_x.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridTypeLabel_x.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GridTypeLabel_x.Location = New System.Drawing.Point(611, 31)
        Me.GridTypeLabel_x.Name = "GridTypeLabel_x"
        Me.GridTypeLabel_x.Size = New System.Drawing.Size(68, 22)
        Me.GridTypeLabel_x.TabIndex = 65
        Me.GridTypeLabel_x.Text = "GridTypeLabel_x"
        Me.GridTypeLabel_x.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GTypeLabel
        '
        Me.GTypeLabel.Location = New System.Drawing.Point(614, 2)
        Me.GTypeLabel.Name = "GTypeLabel"
        Me.GTypeLabel.Size = New System.Drawing.Size(65, 28)
        Me.GTypeLabel.TabIndex = 66
        Me.GTypeLabel.Text = "Rutnät Linjer X"
        Me.GTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(685, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 28)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Rutnät Linjer Y"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GridTypeLabel_y
        '
        Me.GridTypeLabel_y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GridTypeLabel_y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GridTypeLabel_y.Location = New System.Drawing.Point(685, 31)
        Me.GridTypeLabel_y.Name = "GridTypeLabel_y"
        Me.GridTypeLabel_y.Size = New System.Drawing.Size(68, 22)
        Me.GridTypeLabel_y.TabIndex = 68
        Me.GridTypeLabel_y.Text = "GridTypeLabel_y"
        Me.GridTypeLabel_y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AutoScaleCheckBox
        '
        Me.AutoScaleCheckBox.AutoSize = true
        Me.AutoScaleCheckBox.Location = New System.Drawing.Point(98, 245)
        Me.AutoScaleCheckBox.Name = "AutoScaleCheckBox"
        Me.AutoScaleCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.AutoScaleCheckBox.TabIndex = 78
        Me.AutoScaleCheckBox.Text = "AutoSkalning"
        Me.AutoScaleCheckBox.UseVisualStyleBackColor = true
        '
        'MinorTicksPerMajor_X_text
        '
        Me.MinorTicksPerMajor_X_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MinorTicksPerMajor_X_text.Location = New System.Drawing.Point(222, 265)
        Me.MinorTicksPerMajor_X_text.Name = "MinorTicksPerMajor_X_text"
        Me.MinorTicksPerMajor_X_text.Size = New System.Drawing.Size(48, 24)
        Me.MinorTicksPerMajor_X_text.TabIndex = 77
        Me.MinorTicksPerMajor_X_text.Text = "MinorTicksPerMajor_X_text"
        '
        'Tickspace_Y_text
        '
        Me.Tickspace_Y_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Tickspace_Y_text.Location = New System.Drawing.Point(585, 265)
        Me.Tickspace_Y_text.Name = "Tickspace_Y_text"
        Me.Tickspace_Y_text.Size = New System.Drawing.Size(54, 24)
        Me.Tickspace_Y_text.TabIndex = 76
        Me.Tickspace_Y_text.Text = "Tickspace_Y_text"
        '
        'MinorTicksPerMajor_Y_text
        '
        Me.MinorTicksPerMajor_Y_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MinorTicksPerMajor_Y_text.Location = New System.Drawing.Point(483, 265)
        Me.MinorTicksPerMajor_Y_text.Name = "MinorTicksPerMajor_Y_text"
        Me.MinorTicksPerMajor_Y_text.Size = New System.Drawing.Size(51, 24)
        Me.MinorTicksPerMajor_Y_text.TabIndex = 75
        Me.MinorTicksPerMajor_Y_text.Text = "MinorTicksPerMajor_Y_text"
        '
        'Tickspace_X_text
        '
        Me.Tickspace_X_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Tickspace_X_text.Location = New System.Drawing.Point(332, 265)
        Me.Tickspace_X_text.Name = "Tickspace_X_text"
        Me.Tickspace_X_text.Size = New System.Drawing.Size(58, 24)
        Me.Tickspace_X_text.TabIndex = 74
        Me.Tickspace_X_text.Text = "Tickspace_X_text"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(582, 214)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 48)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "Y-axel delning småfnuttar"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(479, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 48)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "Y-axel. Markering var n'te småfnutt"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(333, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 35)
        Me.Label8.TabIndex = 71
        Me.Label8.Text = "X-axel delning småfnuttar"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(222, 214)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 48)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "X-axel. Markering var n'te småfnutt"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1025, 485)
        Me.ShapeContainer1.TabIndex = 79
        Me.ShapeContainer1.TabStop = false
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(9, 71)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(155, 97)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(749, 118)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(222, 194)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(65, 200)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(641, 111)
        '
        'TrendTextCheckBox_1
        '
        Me.TrendTextCheckBox_1.Location = New System.Drawing.Point(757, 128)
        Me.TrendTextCheckBox_1.Name = "TrendTextCheckBox_1"
        Me.TrendTextCheckBox_1.Size = New System.Drawing.Size(28, 20)
        Me.TrendTextCheckBox_1.TabIndex = 82
        Me.TrendTextCheckBox_1.UseVisualStyleBackColor = true
        '
        'TrendTextLabel_1
        '
        Me.TrendTextLabel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TrendTextLabel_1.Location = New System.Drawing.Point(776, 128)
        Me.TrendTextLabel_1.Name = "TrendTextLabel_1"
        Me.TrendTextLabel_1.Size = New System.Drawing.Size(187, 30)
        Me.TrendTextLabel_1.TabIndex = 83
        Me.TrendTextLabel_1.Text = "TrendTextLabel_1"
        Me.TrendTextLabel_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TexterÖverskriftLabel
        '
        Me.TexterÖverskriftLabel.AutoSize = true
        Me.TexterÖverskriftLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TexterÖverskriftLabel.Location = New System.Drawing.Point(783, 93)
        Me.TexterÖverskriftLabel.Name = "TexterÖverskriftLabel"
        Me.TexterÖverskriftLabel.Size = New System.Drawing.Size(52, 16)
        Me.TexterÖverskriftLabel.TabIndex = 84
        Me.TexterÖverskriftLabel.Text = "Texter"
        '
        'TrendTextLabel_2
        '
        Me.TrendTextLabel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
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
        Me.TrendTextCheckBox_2.UseVisualStyleBackColor = true
        '
        'TrendTextLabel_3
        '
        Me.TrendTextLabel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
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
        Me.TrendTextCheckBox_3.UseVisualStyleBackColor = true
        '
        'TrendTextLabel_4
        '
        Me.TrendTextLabel_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TrendTextLabel_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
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
        Me.TrendTextCheckBox_4.UseVisualStyleBackColor = true
        '
        'FontLabelAutoScaleCheckBox
        '
        Me.FontLabelAutoScaleCheckBox.AutoSize = true
        Me.FontLabelAutoScaleCheckBox.Location = New System.Drawing.Point(24, 83)
        Me.FontLabelAutoScaleCheckBox.Name = "FontLabelAutoScaleCheckBox"
        Me.FontLabelAutoScaleCheckBox.Size = New System.Drawing.Size(89, 17)
        Me.FontLabelAutoScaleCheckBox.TabIndex = 91
        Me.FontLabelAutoScaleCheckBox.Text = "AutoSkalning"
        Me.FontLabelAutoScaleCheckBox.UseVisualStyleBackColor = true
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'Label31
        '
        Me.Label31.AutoSize = true
        Me.Label31.Location = New System.Drawing.Point(438, 322)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(92, 13)
        Me.Label31.TabIndex = 92
        Me.Label31.Text = "Decimaler X-skala"
        '
        'XDecTextBox
        '
        Me.XDecTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.XDecTextBox.Location = New System.Drawing.Point(439, 338)
        Me.XDecTextBox.Name = "XDecTextBox"
        Me.XDecTextBox.Size = New System.Drawing.Size(88, 24)
        Me.XDecTextBox.TabIndex = 93
        Me.XDecTextBox.Text = "XDecTextBox"
        '
        'YDecTextBox
        '
        Me.YDecTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.YDecTextBox.Location = New System.Drawing.Point(725, 338)
        Me.YDecTextBox.Name = "YDecTextBox"
        Me.YDecTextBox.Size = New System.Drawing.Size(88, 24)
        Me.YDecTextBox.TabIndex = 95
        Me.YDecTextBox.Text = "YDecTextBox"
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Location = New System.Drawing.Point(724, 322)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 13)
        Me.Label17.TabIndex = 94
        Me.Label17.Text = "Decimaler Y-skala"
        '
        'TR_VAL_GEM_EG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1025, 485)
        Me.ControlBox = false
        Me.Controls.Add(Me.YDecTextBox)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.XDecTextBox)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.FontLabelAutoScaleCheckBox)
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
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.PID_label)
        Me.Controls.Add(Me.Linjal_Farg_label)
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
        Me.Controls.Add(Me.Ant_kurv_text)
        Me.Controls.Add(Me.ScrollRescaleMargin_text)
        Me.Controls.Add(Me.Numpoints_text)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Y_max_text)
        Me.Controls.Add(Me.Y_min_text)
        Me.Controls.Add(Me.X_omr_text)
        Me.Controls.Add(Me.Y_axel_text)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Overskrift_text)
        Me.Controls.Add(Me.Atp_Label)
        Me.Controls.Add(Me.Font_Y_titel_label)
        Me.Controls.Add(Me.Font_skal_label)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Bild_Label)
        Me.Controls.Add(Me.Font_text_label)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "TR_VAL_GEM_EG"
        Me.Text = "Egenskaper för trend"
        CType(Me.NetResize1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Font_text_label As System.Windows.Forms.Label
    Friend WithEvents Bild_Label As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Font_skal_label As System.Windows.Forms.Label
    Friend WithEvents Font_Y_titel_label As System.Windows.Forms.Label
    Friend WithEvents Atp_Label As System.Windows.Forms.Label
    Friend WithEvents Overskrift_text As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Y_axel_text As System.Windows.Forms.TextBox
    Friend WithEvents X_omr_text As System.Windows.Forms.TextBox
    Friend WithEvents Y_min_text As System.Windows.Forms.TextBox
    Friend WithEvents Y_max_text As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Numpoints_text As System.Windows.Forms.TextBox
    Friend WithEvents ScrollRescaleMargin_text As System.Windows.Forms.TextBox
    Friend WithEvents Ant_kurv_text As System.Windows.Forms.TextBox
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
    Friend WithEvents Linjal_Farg_label As System.Windows.Forms.Label
    Friend WithEvents PID_label As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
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
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents FontLabelAutoScaleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents XDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents YDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
