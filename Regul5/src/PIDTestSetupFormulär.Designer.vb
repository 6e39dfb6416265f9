<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIDTestSetupFormulär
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
        Me.Rega_h_text = New System.Windows.Forms.TextBox()
        Me.Rega_w_text = New System.Windows.Forms.TextBox()
        Me.Rega_t_text = New System.Windows.Forms.TextBox()
        Me.Rega_l_text = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.Infopanel_h_TextBox = New System.Windows.Forms.TextBox()
        Me.Infopanel_w_TextBox = New System.Windows.Forms.TextBox()
        Me.Infopanel_t_TextBox = New System.Windows.Forms.TextBox()
        Me.Infopanel_l_TextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RegUpdRateTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.MaxTextBox = New System.Windows.Forms.TextBox()
        Me.MinTextBox = New System.Windows.Forms.TextBox()
        Me.DlineDecTextBox = New System.Windows.Forms.TextBox()
        Me.StapelPanelUpdRateTextBox = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Stapel_h_TextBox = New System.Windows.Forms.TextBox()
        Me.Stapel_w_TextBox = New System.Windows.Forms.TextBox()
        Me.Stapel_t_TextBox = New System.Windows.Forms.TextBox()
        Me.Stapel_l_TextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.StapelPanelColorLabel = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.RegInfoPanelColorLabel = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.InfoPanelUpdRateTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RegInfoPanelDecTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.StapelColorLabel = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BeepCheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DLineLengthTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DLineThicknessTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DLineColorLabel = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.DLineFontLabel = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.StapelDecTextBox = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DInfoPanelDecTextBox = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.DInfoPanelUpdRateTextBox = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DInfoPanelColorLabel = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DInfopanel_h_TextBox = New System.Windows.Forms.TextBox()
        Me.DInfopanel_w_TextBox = New System.Windows.Forms.TextBox()
        Me.DInfopanel_t_TextBox = New System.Windows.Forms.TextBox()
        Me.DInfopanel_l_TextBox = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.RegButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(12, 341)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(64, 33)
        Me.AvbrytButton.TabIndex = 0
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'Rega_h_text
        '
        Me.Rega_h_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rega_h_text.Location = New System.Drawing.Point(146, 116)
        Me.Rega_h_text.Name = "Rega_h_text"
        Me.Rega_h_text.Size = New System.Drawing.Size(80, 24)
        Me.Rega_h_text.TabIndex = 134
        Me.Rega_h_text.Text = "Regulatorarea höjd"
        Me.Rega_h_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Rega_w_text
        '
        Me.Rega_w_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rega_w_text.Location = New System.Drawing.Point(38, 116)
        Me.Rega_w_text.Name = "Rega_w_text"
        Me.Rega_w_text.Size = New System.Drawing.Size(80, 24)
        Me.Rega_w_text.TabIndex = 133
        Me.Rega_w_text.Text = "Regulatorarea  bredd"
        Me.Rega_w_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Rega_t_text
        '
        Me.Rega_t_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rega_t_text.Location = New System.Drawing.Point(144, 59)
        Me.Rega_t_text.Name = "Rega_t_text"
        Me.Rega_t_text.Size = New System.Drawing.Size(80, 24)
        Me.Rega_t_text.TabIndex = 132
        Me.Rega_t_text.Text = "Regulatorarea topp"
        Me.Rega_t_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Rega_l_text
        '
        Me.Rega_l_text.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rega_l_text.Location = New System.Drawing.Point(36, 59)
        Me.Rega_l_text.Name = "Rega_l_text"
        Me.Rega_l_text.Size = New System.Drawing.Size(80, 24)
        Me.Rega_l_text.TabIndex = 131
        Me.Rega_l_text.Text = "Regulatorarea vänster"
        Me.Rega_l_text.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(143, 86)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(69, 29)
        Me.Label40.TabIndex = 130
        Me.Label40.Text = "Regulator höjd %"
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(33, 86)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(69, 29)
        Me.Label41.TabIndex = 129
        Me.Label41.Text = "Regulator bredd %"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(143, 32)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(69, 29)
        Me.Label42.TabIndex = 128
        Me.Label42.Text = "Regulator topp %"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(33, 33)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(69, 29)
        Me.Label43.TabIndex = 127
        Me.Label43.Text = "Regulator vänster %"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape5, Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(988, 427)
        Me.ShapeContainer1.TabIndex = 135
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape5
        '
        Me.RectangleShape5.Location = New System.Drawing.Point(593, 19)
        Me.RectangleShape5.Name = "RectangleShape5"
        Me.RectangleShape5.Size = New System.Drawing.Size(324, 172)
        '
        'RectangleShape4
        '
        Me.RectangleShape4.Location = New System.Drawing.Point(105, 242)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(323, 170)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(485, 242)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(386, 170)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(251, 18)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(324, 172)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(18, 15)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(223, 209)
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(12, 380)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(64, 33)
        Me.ApplyButton.TabIndex = 136
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'Infopanel_h_TextBox
        '
        Me.Infopanel_h_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Infopanel_h_TextBox.Location = New System.Drawing.Point(375, 116)
        Me.Infopanel_h_TextBox.Name = "Infopanel_h_TextBox"
        Me.Infopanel_h_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.Infopanel_h_TextBox.TabIndex = 144
        Me.Infopanel_h_TextBox.Text = "Infopanel_h_TextBox"
        Me.Infopanel_h_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Infopanel_h_TextBox.Visible = False
        '
        'Infopanel_w_TextBox
        '
        Me.Infopanel_w_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Infopanel_w_TextBox.Location = New System.Drawing.Point(267, 116)
        Me.Infopanel_w_TextBox.Name = "Infopanel_w_TextBox"
        Me.Infopanel_w_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.Infopanel_w_TextBox.TabIndex = 143
        Me.Infopanel_w_TextBox.Text = "Infopanel_w_TextBox"
        Me.Infopanel_w_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Infopanel_w_TextBox.Visible = False
        '
        'Infopanel_t_TextBox
        '
        Me.Infopanel_t_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Infopanel_t_TextBox.Location = New System.Drawing.Point(373, 59)
        Me.Infopanel_t_TextBox.Name = "Infopanel_t_TextBox"
        Me.Infopanel_t_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.Infopanel_t_TextBox.TabIndex = 142
        Me.Infopanel_t_TextBox.Text = "Infopanel_t_TextBox"
        Me.Infopanel_t_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Infopanel_l_TextBox
        '
        Me.Infopanel_l_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Infopanel_l_TextBox.Location = New System.Drawing.Point(265, 59)
        Me.Infopanel_l_TextBox.Name = "Infopanel_l_TextBox"
        Me.Infopanel_l_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.Infopanel_l_TextBox.TabIndex = 141
        Me.Infopanel_l_TextBox.Text = "Infopanel_l_TextBox"
        Me.Infopanel_l_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(372, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 29)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "InfoPanel höjd %"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(262, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 29)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "InfoPanel bredd %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(372, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 29)
        Me.Label3.TabIndex = 138
        Me.Label3.Text = "InfoPanel topp %"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(262, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 29)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = "InfoPanel vänster %"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegUpdRateTextBox
        '
        Me.RegUpdRateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegUpdRateTextBox.Location = New System.Drawing.Point(124, 168)
        Me.RegUpdRateTextBox.Name = "RegUpdRateTextBox"
        Me.RegUpdRateTextBox.Size = New System.Drawing.Size(57, 24)
        Me.RegUpdRateTextBox.TabIndex = 146
        Me.RegUpdRateTextBox.Text = "RegUpdRateTextBox"
        Me.RegUpdRateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(49, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 47)
        Me.Label5.TabIndex = 145
        Me.Label5.Text = "Regulator uppdatering [ggr/S]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(751, 356)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 13)
        Me.Label17.TabIndex = 152
        Me.Label17.Text = "Staplar Maxvärde"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(658, 356)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 151
        Me.Label18.Text = "Staplar Minvärde"
        '
        'MaxTextBox
        '
        Me.MaxTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxTextBox.Location = New System.Drawing.Point(754, 369)
        Me.MaxTextBox.Name = "MaxTextBox"
        Me.MaxTextBox.Size = New System.Drawing.Size(60, 21)
        Me.MaxTextBox.TabIndex = 150
        Me.MaxTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MinTextBox
        '
        Me.MinTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinTextBox.Location = New System.Drawing.Point(661, 369)
        Me.MinTextBox.Name = "MinTextBox"
        Me.MinTextBox.Size = New System.Drawing.Size(66, 21)
        Me.MinTextBox.TabIndex = 149
        Me.MinTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DlineDecTextBox
        '
        Me.DlineDecTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlineDecTextBox.Location = New System.Drawing.Point(183, 296)
        Me.DlineDecTextBox.Name = "DlineDecTextBox"
        Me.DlineDecTextBox.Size = New System.Drawing.Size(40, 21)
        Me.DlineDecTextBox.TabIndex = 148
        Me.DlineDecTextBox.Text = "DlineDecTextBox"
        Me.DlineDecTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'StapelPanelUpdRateTextBox
        '
        Me.StapelPanelUpdRateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StapelPanelUpdRateTextBox.Location = New System.Drawing.Point(660, 321)
        Me.StapelPanelUpdRateTextBox.Name = "StapelPanelUpdRateTextBox"
        Me.StapelPanelUpdRateTextBox.Size = New System.Drawing.Size(67, 20)
        Me.StapelPanelUpdRateTextBox.TabIndex = 154
        Me.StapelPanelUpdRateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(657, 305)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(101, 13)
        Me.Label19.TabIndex = 153
        Me.Label19.Text = "Uppdatering [ggr/S]"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(152, 272)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(115, 13)
        Me.Label20.TabIndex = 147
        Me.Label20.Text = "Decimaler Derivatalinje"
        '
        'Stapel_h_TextBox
        '
        Me.Stapel_h_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stapel_h_TextBox.Location = New System.Drawing.Point(572, 365)
        Me.Stapel_h_TextBox.Name = "Stapel_h_TextBox"
        Me.Stapel_h_TextBox.Size = New System.Drawing.Size(62, 24)
        Me.Stapel_h_TextBox.TabIndex = 162
        Me.Stapel_h_TextBox.Text = "Stapel_h_TextBox"
        Me.Stapel_h_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Stapel_w_TextBox
        '
        Me.Stapel_w_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stapel_w_TextBox.Location = New System.Drawing.Point(497, 365)
        Me.Stapel_w_TextBox.Name = "Stapel_w_TextBox"
        Me.Stapel_w_TextBox.Size = New System.Drawing.Size(64, 24)
        Me.Stapel_w_TextBox.TabIndex = 161
        Me.Stapel_w_TextBox.Text = "Stapel_w_TextBox"
        Me.Stapel_w_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Stapel_t_TextBox
        '
        Me.Stapel_t_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stapel_t_TextBox.Location = New System.Drawing.Point(570, 308)
        Me.Stapel_t_TextBox.Name = "Stapel_t_TextBox"
        Me.Stapel_t_TextBox.Size = New System.Drawing.Size(64, 24)
        Me.Stapel_t_TextBox.TabIndex = 160
        Me.Stapel_t_TextBox.Text = "Stapel_t_TextBox"
        Me.Stapel_t_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Stapel_l_TextBox
        '
        Me.Stapel_l_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stapel_l_TextBox.Location = New System.Drawing.Point(495, 308)
        Me.Stapel_l_TextBox.Name = "Stapel_l_TextBox"
        Me.Stapel_l_TextBox.Size = New System.Drawing.Size(66, 24)
        Me.Stapel_l_TextBox.TabIndex = 159
        Me.Stapel_l_TextBox.Text = "Stapel_l_TextBox"
        Me.Stapel_l_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(567, 335)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 29)
        Me.Label6.TabIndex = 158
        Me.Label6.Text = "StapelPanel höjd %"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(492, 335)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 29)
        Me.Label7.TabIndex = 157
        Me.Label7.Text = "StapelPanel bredd %"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(569, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 29)
        Me.Label8.TabIndex = 156
        Me.Label8.Text = "StapelPanel topp %"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(492, 276)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 29)
        Me.Label9.TabIndex = 155
        Me.Label9.Text = "StapelPanel vänster %"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StapelPanelColorLabel
        '
        Me.StapelPanelColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StapelPanelColorLabel.Location = New System.Drawing.Point(787, 270)
        Me.StapelPanelColorLabel.Name = "StapelPanelColorLabel"
        Me.StapelPanelColorLabel.Size = New System.Drawing.Size(54, 22)
        Me.StapelPanelColorLabel.TabIndex = 164
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(769, 255)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(82, 15)
        Me.Label45.TabIndex = 163
        Me.Label45.Text = "Bakgrundsfärg "
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegInfoPanelColorLabel
        '
        Me.RegInfoPanelColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RegInfoPanelColorLabel.Location = New System.Drawing.Point(471, 50)
        Me.RegInfoPanelColorLabel.Name = "RegInfoPanelColorLabel"
        Me.RegInfoPanelColorLabel.Size = New System.Drawing.Size(54, 22)
        Me.RegInfoPanelColorLabel.TabIndex = 166
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(453, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.TabIndex = 165
        Me.Label11.Text = "Bakgrundsfärg "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoPanelUpdRateTextBox
        '
        Me.InfoPanelUpdRateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPanelUpdRateTextBox.Location = New System.Drawing.Point(471, 143)
        Me.InfoPanelUpdRateTextBox.Name = "InfoPanelUpdRateTextBox"
        Me.InfoPanelUpdRateTextBox.Size = New System.Drawing.Size(63, 20)
        Me.InfoPanelUpdRateTextBox.TabIndex = 168
        Me.InfoPanelUpdRateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(468, 127)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 13)
        Me.Label10.TabIndex = 167
        Me.Label10.Text = "Uppdatering [ggr/S]"
        '
        'RegInfoPanelDecTextBox
        '
        Me.RegInfoPanelDecTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegInfoPanelDecTextBox.Location = New System.Drawing.Point(471, 99)
        Me.RegInfoPanelDecTextBox.Name = "RegInfoPanelDecTextBox"
        Me.RegInfoPanelDecTextBox.Size = New System.Drawing.Size(40, 21)
        Me.RegInfoPanelDecTextBox.TabIndex = 170
        Me.RegInfoPanelDecTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(468, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 169
        Me.Label12.Text = "Decimaler"
        '
        'StapelColorLabel
        '
        Me.StapelColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StapelColorLabel.Location = New System.Drawing.Point(787, 318)
        Me.StapelColorLabel.Name = "StapelColorLabel"
        Me.StapelColorLabel.Size = New System.Drawing.Size(54, 22)
        Me.StapelColorLabel.TabIndex = 172
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(772, 303)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(82, 15)
        Me.Label14.TabIndex = 171
        Me.Label14.Text = "Stapelfärg "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BeepCheckBox
        '
        Me.BeepCheckBox.AutoSize = True
        Me.BeepCheckBox.Location = New System.Drawing.Point(25, 242)
        Me.BeepCheckBox.Name = "BeepCheckBox"
        Me.BeepCheckBox.Size = New System.Drawing.Size(51, 17)
        Me.BeepCheckBox.TabIndex = 173
        Me.BeepCheckBox.Text = "Beep"
        Me.BeepCheckBox.UseVisualStyleBackColor = True
        '
        'DLineLengthTextBox
        '
        Me.DLineLengthTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLineLengthTextBox.Location = New System.Drawing.Point(317, 333)
        Me.DLineLengthTextBox.Name = "DLineLengthTextBox"
        Me.DLineLengthTextBox.Size = New System.Drawing.Size(40, 21)
        Me.DLineLengthTextBox.TabIndex = 175
        Me.DLineLengthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(285, 315)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 13)
        Me.Label13.TabIndex = 174
        Me.Label13.Text = "Längd på Derivatalinje"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DLineThicknessTextBox
        '
        Me.DLineThicknessTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLineThicknessTextBox.Location = New System.Drawing.Point(317, 375)
        Me.DLineThicknessTextBox.Name = "DLineThicknessTextBox"
        Me.DLineThicknessTextBox.Size = New System.Drawing.Size(40, 21)
        Me.DLineThicknessTextBox.TabIndex = 177
        Me.DLineThicknessTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(285, 357)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(109, 13)
        Me.Label15.TabIndex = 176
        Me.Label15.Text = "Tjocklek Derivatalinje"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DLineColorLabel
        '
        Me.DLineColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DLineColorLabel.Location = New System.Drawing.Point(315, 285)
        Me.DLineColorLabel.Name = "DLineColorLabel"
        Me.DLineColorLabel.Size = New System.Drawing.Size(54, 22)
        Me.DLineColorLabel.TabIndex = 179
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(297, 254)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 31)
        Me.Label21.TabIndex = 178
        Me.Label21.Text = "Färg Derivatalinje"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DLineFontLabel
        '
        Me.DLineFontLabel.BackColor = System.Drawing.Color.White
        Me.DLineFontLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DLineFontLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DLineFontLabel.Location = New System.Drawing.Point(126, 354)
        Me.DLineFontLabel.Name = "DLineFontLabel"
        Me.DLineFontLabel.Size = New System.Drawing.Size(141, 42)
        Me.DLineFontLabel.TabIndex = 181
        Me.DLineFontLabel.Text = "DLineFontLabel"
        Me.DLineFontLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(126, 333)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(126, 21)
        Me.Label16.TabIndex = 180
        Me.Label16.Text = "Font för Derivatalinje"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StapelDecTextBox
        '
        Me.StapelDecTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StapelDecTextBox.Location = New System.Drawing.Point(671, 274)
        Me.StapelDecTextBox.Name = "StapelDecTextBox"
        Me.StapelDecTextBox.Size = New System.Drawing.Size(40, 21)
        Me.StapelDecTextBox.TabIndex = 183
        Me.StapelDecTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(668, 261)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 13)
        Me.Label22.TabIndex = 182
        Me.Label22.Text = "Decimaler"
        '
        'DInfoPanelDecTextBox
        '
        Me.DInfoPanelDecTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DInfoPanelDecTextBox.Location = New System.Drawing.Point(811, 103)
        Me.DInfoPanelDecTextBox.Name = "DInfoPanelDecTextBox"
        Me.DInfoPanelDecTextBox.Size = New System.Drawing.Size(40, 21)
        Me.DInfoPanelDecTextBox.TabIndex = 197
        Me.DInfoPanelDecTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(808, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(54, 13)
        Me.Label23.TabIndex = 196
        Me.Label23.Text = "Decimaler"
        '
        'DInfoPanelUpdRateTextBox
        '
        Me.DInfoPanelUpdRateTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DInfoPanelUpdRateTextBox.Location = New System.Drawing.Point(811, 147)
        Me.DInfoPanelUpdRateTextBox.Name = "DInfoPanelUpdRateTextBox"
        Me.DInfoPanelUpdRateTextBox.Size = New System.Drawing.Size(63, 20)
        Me.DInfoPanelUpdRateTextBox.TabIndex = 195
        Me.DInfoPanelUpdRateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(808, 131)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(101, 13)
        Me.Label24.TabIndex = 194
        Me.Label24.Text = "Uppdatering [ggr/S]"
        '
        'DInfoPanelColorLabel
        '
        Me.DInfoPanelColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DInfoPanelColorLabel.Location = New System.Drawing.Point(811, 54)
        Me.DInfoPanelColorLabel.Name = "DInfoPanelColorLabel"
        Me.DInfoPanelColorLabel.Size = New System.Drawing.Size(54, 22)
        Me.DInfoPanelColorLabel.TabIndex = 193
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(793, 39)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(82, 15)
        Me.Label26.TabIndex = 192
        Me.Label26.Text = "Bakgrundsfärg "
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DInfopanel_h_TextBox
        '
        Me.DInfopanel_h_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DInfopanel_h_TextBox.Location = New System.Drawing.Point(715, 120)
        Me.DInfopanel_h_TextBox.Name = "DInfopanel_h_TextBox"
        Me.DInfopanel_h_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.DInfopanel_h_TextBox.TabIndex = 191
        Me.DInfopanel_h_TextBox.Text = "TextBox3"
        Me.DInfopanel_h_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DInfopanel_w_TextBox
        '
        Me.DInfopanel_w_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DInfopanel_w_TextBox.Location = New System.Drawing.Point(607, 120)
        Me.DInfopanel_w_TextBox.Name = "DInfopanel_w_TextBox"
        Me.DInfopanel_w_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.DInfopanel_w_TextBox.TabIndex = 190
        Me.DInfopanel_w_TextBox.Text = "TextBox4"
        Me.DInfopanel_w_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DInfopanel_t_TextBox
        '
        Me.DInfopanel_t_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DInfopanel_t_TextBox.Location = New System.Drawing.Point(713, 63)
        Me.DInfopanel_t_TextBox.Name = "DInfopanel_t_TextBox"
        Me.DInfopanel_t_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.DInfopanel_t_TextBox.TabIndex = 189
        Me.DInfopanel_t_TextBox.Text = "TextBox5"
        Me.DInfopanel_t_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DInfopanel_l_TextBox
        '
        Me.DInfopanel_l_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DInfopanel_l_TextBox.Location = New System.Drawing.Point(605, 63)
        Me.DInfopanel_l_TextBox.Name = "DInfopanel_l_TextBox"
        Me.DInfopanel_l_TextBox.Size = New System.Drawing.Size(80, 24)
        Me.DInfopanel_l_TextBox.TabIndex = 188
        Me.DInfopanel_l_TextBox.Text = "TextBox6"
        Me.DInfopanel_l_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(712, 90)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 29)
        Me.Label27.TabIndex = 187
        Me.Label27.Text = "DInfoPanel höjd %"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(602, 90)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 29)
        Me.Label28.TabIndex = 186
        Me.Label28.Text = "DInfoPanel bredd %"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(712, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(69, 29)
        Me.Label29.TabIndex = 185
        Me.Label29.Text = "DInfoPanel topp %"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(602, 31)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 29)
        Me.Label30.TabIndex = 184
        Me.Label30.Text = "DInfoPanel vänster %"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RegButton
        '
        Me.RegButton.Location = New System.Drawing.Point(12, 276)
        Me.RegButton.Name = "RegButton"
        Me.RegButton.Size = New System.Drawing.Size(64, 33)
        Me.RegButton.TabIndex = 198
        Me.RegButton.Text = "Regulator"
        Me.RegButton.UseVisualStyleBackColor = True
        '
        'PIDTestSetupFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(988, 427)
        Me.ControlBox = False
        Me.Controls.Add(Me.RegButton)
        Me.Controls.Add(Me.DInfoPanelDecTextBox)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.DInfoPanelUpdRateTextBox)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.DInfoPanelColorLabel)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.DInfopanel_h_TextBox)
        Me.Controls.Add(Me.DInfopanel_w_TextBox)
        Me.Controls.Add(Me.DInfopanel_t_TextBox)
        Me.Controls.Add(Me.DInfopanel_l_TextBox)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.StapelDecTextBox)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.DLineFontLabel)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.DLineColorLabel)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.DLineThicknessTextBox)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.DLineLengthTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.BeepCheckBox)
        Me.Controls.Add(Me.StapelColorLabel)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.RegInfoPanelDecTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.InfoPanelUpdRateTextBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.RegInfoPanelColorLabel)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.StapelPanelColorLabel)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Stapel_h_TextBox)
        Me.Controls.Add(Me.Stapel_w_TextBox)
        Me.Controls.Add(Me.Stapel_t_TextBox)
        Me.Controls.Add(Me.Stapel_l_TextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.MaxTextBox)
        Me.Controls.Add(Me.MinTextBox)
        Me.Controls.Add(Me.DlineDecTextBox)
        Me.Controls.Add(Me.StapelPanelUpdRateTextBox)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.RegUpdRateTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Infopanel_h_TextBox)
        Me.Controls.Add(Me.Infopanel_w_TextBox)
        Me.Controls.Add(Me.Infopanel_t_TextBox)
        Me.Controls.Add(Me.Infopanel_l_TextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.Rega_h_text)
        Me.Controls.Add(Me.Rega_w_text)
        Me.Controls.Add(Me.Rega_t_text)
        Me.Controls.Add(Me.Rega_l_text)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PIDTestSetupFormulär"
        Me.Text = "PIDtest Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents Rega_h_text As System.Windows.Forms.TextBox
    Friend WithEvents Rega_w_text As System.Windows.Forms.TextBox
    Friend WithEvents Rega_t_text As System.Windows.Forms.TextBox
    Friend WithEvents Rega_l_text As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Infopanel_h_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Infopanel_w_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Infopanel_t_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Infopanel_l_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RegUpdRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents MaxTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DlineDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StapelPanelUpdRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Stapel_h_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Stapel_w_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Stapel_t_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Stapel_l_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents StapelPanelColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents RegInfoPanelColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents InfoPanelUpdRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RegInfoPanelDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents StapelColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BeepCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DLineLengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DLineThicknessTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DLineColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DLineFontLabel As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents StapelDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents DInfoPanelDecTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents DInfoPanelUpdRateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents DInfoPanelColorLabel As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents DInfopanel_h_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents DInfopanel_w_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents DInfopanel_t_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents DInfopanel_l_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RegButton As System.Windows.Forms.Button
End Class
