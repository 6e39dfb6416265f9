Partial Class FactorySettingsFormulär
    Inherits System.Windows.Forms.Form

    'OBS: Följande procedur krävs av Windows Form-designern
    'Den kan ändras i Windows Form-designern.  
    'Använd inte redigeraren för kodblock för att ändra den.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBoxLast = New System.Windows.Forms.GroupBox()
        Me.LastInitButton = New System.Windows.Forms.Button()
        Me.LastHeightTextBox = New System.Windows.Forms.TextBox()
        Me.LastWidthTextBox = New System.Windows.Forms.TextBox()
        Me.LastSizeButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LastTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LastLeftTextBox = New System.Windows.Forms.TextBox()
        Me.LastPosButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxRegRutor = New System.Windows.Forms.GroupBox()
        Me.RutaInitButton = New System.Windows.Forms.Button()
        Me.RutaHeightTextBox = New System.Windows.Forms.TextBox()
        Me.RutaWidthTextBox = New System.Windows.Forms.TextBox()
        Me.RutaSizeButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RutaTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RutaLeftTextBox = New System.Windows.Forms.TextBox()
        Me.RutaPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxLastSet = New System.Windows.Forms.GroupBox()
        Me.LastSetHeightTextBox = New System.Windows.Forms.TextBox()
        Me.LastSetWidthTextBox = New System.Windows.Forms.TextBox()
        Me.LastSetSizeButton = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LastSetTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LastSetLeftTextBox = New System.Windows.Forms.TextBox()
        Me.LastSetPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxBorRutor = New System.Windows.Forms.GroupBox()
        Me.BorRutaHeightTextBox = New System.Windows.Forms.TextBox()
        Me.BorRutaWidthTextBox = New System.Windows.Forms.TextBox()
        Me.BorRutaSizeButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BorRutaTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BorRutaLeftTextBox = New System.Windows.Forms.TextBox()
        Me.BorRutaPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxUtsignalsRutor = New System.Windows.Forms.GroupBox()
        Me.UtRutaHeightTextBox = New System.Windows.Forms.TextBox()
        Me.UtRutaWidthTextBox = New System.Windows.Forms.TextBox()
        Me.UtRutaSizeButton = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.UtRutaTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.UtRutaLeftTextBox = New System.Windows.Forms.TextBox()
        Me.UtRutaPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxLarmInst = New System.Windows.Forms.GroupBox()
        Me.LarmRutaHeightTextBox = New System.Windows.Forms.TextBox()
        Me.LarmRutaWidthTextBox = New System.Windows.Forms.TextBox()
        Me.LarmRutaSizeButton = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LarmRutaTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LarmRutaLeftTextBox = New System.Windows.Forms.TextBox()
        Me.LarmRutaPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxPIDRutor = New System.Windows.Forms.GroupBox()
        Me.PIDRutaHeightTextBox = New System.Windows.Forms.TextBox()
        Me.PIDRutaWidthTextBox = New System.Windows.Forms.TextBox()
        Me.PIDRutaSizeButton = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.PIDRutaTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.PIDRutaLeftTextBox = New System.Windows.Forms.TextBox()
        Me.PIDRutaPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxTrender = New System.Windows.Forms.GroupBox()
        Me.TrendInitButton = New System.Windows.Forms.Button()
        Me.TrendRutaHeightTextBox = New System.Windows.Forms.TextBox()
        Me.TrendRutaWidthTextBox = New System.Windows.Forms.TextBox()
        Me.TrendRutaSizeButton = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TrendRutaTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TrendRutaLeftTextBox = New System.Windows.Forms.TextBox()
        Me.TrendRutaPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxBinRutor = New System.Windows.Forms.GroupBox()
        Me.BinRutorInitButton = New System.Windows.Forms.Button()
        Me.BinRutaHeightTextBox = New System.Windows.Forms.TextBox()
        Me.BinRutaWidthTextBox = New System.Windows.Forms.TextBox()
        Me.BinRutaSizeButton = New System.Windows.Forms.Button()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.BinRutaTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.BinRutaLeftTextBox = New System.Windows.Forms.TextBox()
        Me.BinRutaPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxKnappar = New System.Windows.Forms.GroupBox()
        Me.KnappInitButton = New System.Windows.Forms.Button()
        Me.KnappHeightTextBox = New System.Windows.Forms.TextBox()
        Me.KnappWidthTextBox = New System.Windows.Forms.TextBox()
        Me.KnappSizeButton = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.KnappTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.KnappLeftTextBox = New System.Windows.Forms.TextBox()
        Me.KnappPosButton = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.BildNrTextbox = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ObjektNrTextbox = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxLarm = New System.Windows.Forms.GroupBox()
        Me.LarmInitButton = New System.Windows.Forms.Button()
        Me.LarmHeightTextBox = New System.Windows.Forms.TextBox()
        Me.LarmWidthTextBox = New System.Windows.Forms.TextBox()
        Me.LarmSizeButton = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LarmTopTextBox = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.LarmLeftTextBox = New System.Windows.Forms.TextBox()
        Me.LarmPosButton = New System.Windows.Forms.Button()
        Me.GroupBoxLast.SuspendLayout()
        Me.GroupBoxRegRutor.SuspendLayout()
        Me.GroupBoxLastSet.SuspendLayout()
        Me.GroupBoxBorRutor.SuspendLayout()
        Me.GroupBoxUtsignalsRutor.SuspendLayout()
        Me.GroupBoxLarmInst.SuspendLayout()
        Me.GroupBoxPIDRutor.SuspendLayout()
        Me.GroupBoxTrender.SuspendLayout()
        Me.GroupBoxBinRutor.SuspendLayout()
        Me.GroupBoxKnappar.SuspendLayout()
        Me.GroupBoxLarm.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxLast
        '
        Me.GroupBoxLast.Controls.Add(Me.LastInitButton)
        Me.GroupBoxLast.Controls.Add(Me.LastHeightTextBox)
        Me.GroupBoxLast.Controls.Add(Me.LastWidthTextBox)
        Me.GroupBoxLast.Controls.Add(Me.LastSizeButton)
        Me.GroupBoxLast.Controls.Add(Me.Label4)
        Me.GroupBoxLast.Controls.Add(Me.Label5)
        Me.GroupBoxLast.Controls.Add(Me.Label3)
        Me.GroupBoxLast.Controls.Add(Me.LastTopTextBox)
        Me.GroupBoxLast.Controls.Add(Me.Label2)
        Me.GroupBoxLast.Controls.Add(Me.LastLeftTextBox)
        Me.GroupBoxLast.Controls.Add(Me.LastPosButton)
        Me.GroupBoxLast.Location = New System.Drawing.Point(571, 168)
        Me.GroupBoxLast.Name = "GroupBoxLast"
        Me.GroupBoxLast.Size = New System.Drawing.Size(350, 129)
        Me.GroupBoxLast.TabIndex = 0
        Me.GroupBoxLast.TabStop = False
        Me.GroupBoxLast.Text = "Lastrutor"
        '
        'LastInitButton
        '
        Me.LastInitButton.Location = New System.Drawing.Point(246, 60)
        Me.LastInitButton.Name = "LastInitButton"
        Me.LastInitButton.Size = New System.Drawing.Size(85, 29)
        Me.LastInitButton.TabIndex = 11
        Me.LastInitButton.Text = "Initiera"
        Me.LastInitButton.UseVisualStyleBackColor = True
        '
        'LastHeightTextBox
        '
        Me.LastHeightTextBox.Location = New System.Drawing.Point(179, 97)
        Me.LastHeightTextBox.Name = "LastHeightTextBox"
        Me.LastHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastHeightTextBox.TabIndex = 9
        Me.LastHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LastWidthTextBox
        '
        Me.LastWidthTextBox.Location = New System.Drawing.Point(105, 97)
        Me.LastWidthTextBox.Name = "LastWidthTextBox"
        Me.LastWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastWidthTextBox.TabIndex = 8
        Me.LastWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LastSizeButton
        '
        Me.LastSizeButton.Location = New System.Drawing.Point(14, 88)
        Me.LastSizeButton.Name = "LastSizeButton"
        Me.LastSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.LastSizeButton.TabIndex = 7
        Me.LastSizeButton.Text = "Storlek"
        Me.LastSizeButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(197, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Höjd"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(123, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Bredd"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(185, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Topp"
        '
        'LastTopTextBox
        '
        Me.LastTopTextBox.Location = New System.Drawing.Point(179, 37)
        Me.LastTopTextBox.Name = "LastTopTextBox"
        Me.LastTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastTopTextBox.TabIndex = 3
        Me.LastTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(111, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Vänster"
        '
        'LastLeftTextBox
        '
        Me.LastLeftTextBox.Location = New System.Drawing.Point(105, 37)
        Me.LastLeftTextBox.Name = "LastLeftTextBox"
        Me.LastLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastLeftTextBox.TabIndex = 1
        Me.LastLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LastPosButton
        '
        Me.LastPosButton.Location = New System.Drawing.Point(14, 28)
        Me.LastPosButton.Name = "LastPosButton"
        Me.LastPosButton.Size = New System.Drawing.Size(85, 29)
        Me.LastPosButton.TabIndex = 0
        Me.LastPosButton.Text = "Position"
        Me.LastPosButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(38, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'GroupBoxRegRutor
        '
        Me.GroupBoxRegRutor.Controls.Add(Me.RutaInitButton)
        Me.GroupBoxRegRutor.Controls.Add(Me.RutaHeightTextBox)
        Me.GroupBoxRegRutor.Controls.Add(Me.RutaWidthTextBox)
        Me.GroupBoxRegRutor.Controls.Add(Me.RutaSizeButton)
        Me.GroupBoxRegRutor.Controls.Add(Me.Label6)
        Me.GroupBoxRegRutor.Controls.Add(Me.Label7)
        Me.GroupBoxRegRutor.Controls.Add(Me.Label8)
        Me.GroupBoxRegRutor.Controls.Add(Me.RutaTopTextBox)
        Me.GroupBoxRegRutor.Controls.Add(Me.Label9)
        Me.GroupBoxRegRutor.Controls.Add(Me.RutaLeftTextBox)
        Me.GroupBoxRegRutor.Controls.Add(Me.RutaPosButton)
        Me.GroupBoxRegRutor.Location = New System.Drawing.Point(37, 168)
        Me.GroupBoxRegRutor.Name = "GroupBoxRegRutor"
        Me.GroupBoxRegRutor.Size = New System.Drawing.Size(363, 129)
        Me.GroupBoxRegRutor.TabIndex = 10
        Me.GroupBoxRegRutor.TabStop = False
        Me.GroupBoxRegRutor.Text = "Regulatorrutor (Regulator - Indikator - Kvotstation)"
        '
        'RutaInitButton
        '
        Me.RutaInitButton.Location = New System.Drawing.Point(256, 60)
        Me.RutaInitButton.Name = "RutaInitButton"
        Me.RutaInitButton.Size = New System.Drawing.Size(85, 29)
        Me.RutaInitButton.TabIndex = 10
        Me.RutaInitButton.Text = "Initiera"
        Me.RutaInitButton.UseVisualStyleBackColor = True
        '
        'RutaHeightTextBox
        '
        Me.RutaHeightTextBox.Location = New System.Drawing.Point(179, 97)
        Me.RutaHeightTextBox.Name = "RutaHeightTextBox"
        Me.RutaHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.RutaHeightTextBox.TabIndex = 9
        Me.RutaHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RutaWidthTextBox
        '
        Me.RutaWidthTextBox.Location = New System.Drawing.Point(105, 97)
        Me.RutaWidthTextBox.Name = "RutaWidthTextBox"
        Me.RutaWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.RutaWidthTextBox.TabIndex = 8
        Me.RutaWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RutaSizeButton
        '
        Me.RutaSizeButton.Location = New System.Drawing.Point(14, 88)
        Me.RutaSizeButton.Name = "RutaSizeButton"
        Me.RutaSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.RutaSizeButton.TabIndex = 7
        Me.RutaSizeButton.Text = "Storlek"
        Me.RutaSizeButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(197, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Höjd"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(123, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Bredd"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(185, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Topp"
        '
        'RutaTopTextBox
        '
        Me.RutaTopTextBox.Location = New System.Drawing.Point(179, 40)
        Me.RutaTopTextBox.Name = "RutaTopTextBox"
        Me.RutaTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.RutaTopTextBox.TabIndex = 3
        Me.RutaTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(111, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Vänster"
        '
        'RutaLeftTextBox
        '
        Me.RutaLeftTextBox.Location = New System.Drawing.Point(105, 40)
        Me.RutaLeftTextBox.Name = "RutaLeftTextBox"
        Me.RutaLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.RutaLeftTextBox.TabIndex = 1
        Me.RutaLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RutaPosButton
        '
        Me.RutaPosButton.Location = New System.Drawing.Point(14, 31)
        Me.RutaPosButton.Name = "RutaPosButton"
        Me.RutaPosButton.Size = New System.Drawing.Size(85, 29)
        Me.RutaPosButton.TabIndex = 0
        Me.RutaPosButton.Text = "Position"
        Me.RutaPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxLastSet
        '
        Me.GroupBoxLastSet.Controls.Add(Me.LastSetHeightTextBox)
        Me.GroupBoxLastSet.Controls.Add(Me.LastSetWidthTextBox)
        Me.GroupBoxLastSet.Controls.Add(Me.LastSetSizeButton)
        Me.GroupBoxLastSet.Controls.Add(Me.Label10)
        Me.GroupBoxLastSet.Controls.Add(Me.Label11)
        Me.GroupBoxLastSet.Controls.Add(Me.Label12)
        Me.GroupBoxLastSet.Controls.Add(Me.LastSetTopTextBox)
        Me.GroupBoxLastSet.Controls.Add(Me.Label13)
        Me.GroupBoxLastSet.Controls.Add(Me.LastSetLeftTextBox)
        Me.GroupBoxLastSet.Controls.Add(Me.LastSetPosButton)
        Me.GroupBoxLastSet.Location = New System.Drawing.Point(958, 168)
        Me.GroupBoxLastSet.Name = "GroupBoxLastSet"
        Me.GroupBoxLastSet.Size = New System.Drawing.Size(247, 129)
        Me.GroupBoxLastSet.TabIndex = 10
        Me.GroupBoxLastSet.TabStop = False
        Me.GroupBoxLastSet.Text = "Inställningsrutor för Last"
        '
        'LastSetHeightTextBox
        '
        Me.LastSetHeightTextBox.Location = New System.Drawing.Point(179, 97)
        Me.LastSetHeightTextBox.Name = "LastSetHeightTextBox"
        Me.LastSetHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastSetHeightTextBox.TabIndex = 9
        Me.LastSetHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LastSetWidthTextBox
        '
        Me.LastSetWidthTextBox.Location = New System.Drawing.Point(105, 97)
        Me.LastSetWidthTextBox.Name = "LastSetWidthTextBox"
        Me.LastSetWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastSetWidthTextBox.TabIndex = 8
        Me.LastSetWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LastSetSizeButton
        '
        Me.LastSetSizeButton.Location = New System.Drawing.Point(14, 88)
        Me.LastSetSizeButton.Name = "LastSetSizeButton"
        Me.LastSetSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.LastSetSizeButton.TabIndex = 7
        Me.LastSetSizeButton.Text = "Storlek"
        Me.LastSetSizeButton.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(197, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Höjd"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(123, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Bredd"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(185, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Topp"
        '
        'LastSetTopTextBox
        '
        Me.LastSetTopTextBox.Location = New System.Drawing.Point(179, 38)
        Me.LastSetTopTextBox.Name = "LastSetTopTextBox"
        Me.LastSetTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastSetTopTextBox.TabIndex = 3
        Me.LastSetTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(111, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Vänster"
        '
        'LastSetLeftTextBox
        '
        Me.LastSetLeftTextBox.Location = New System.Drawing.Point(105, 38)
        Me.LastSetLeftTextBox.Name = "LastSetLeftTextBox"
        Me.LastSetLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LastSetLeftTextBox.TabIndex = 1
        Me.LastSetLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LastSetPosButton
        '
        Me.LastSetPosButton.Location = New System.Drawing.Point(14, 29)
        Me.LastSetPosButton.Name = "LastSetPosButton"
        Me.LastSetPosButton.Size = New System.Drawing.Size(85, 29)
        Me.LastSetPosButton.TabIndex = 0
        Me.LastSetPosButton.Text = "Position"
        Me.LastSetPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxBorRutor
        '
        Me.GroupBoxBorRutor.Controls.Add(Me.BorRutaHeightTextBox)
        Me.GroupBoxBorRutor.Controls.Add(Me.BorRutaWidthTextBox)
        Me.GroupBoxBorRutor.Controls.Add(Me.BorRutaSizeButton)
        Me.GroupBoxBorRutor.Controls.Add(Me.Label14)
        Me.GroupBoxBorRutor.Controls.Add(Me.Label15)
        Me.GroupBoxBorRutor.Controls.Add(Me.Label16)
        Me.GroupBoxBorRutor.Controls.Add(Me.BorRutaTopTextBox)
        Me.GroupBoxBorRutor.Controls.Add(Me.Label17)
        Me.GroupBoxBorRutor.Controls.Add(Me.BorRutaLeftTextBox)
        Me.GroupBoxBorRutor.Controls.Add(Me.BorRutaPosButton)
        Me.GroupBoxBorRutor.Location = New System.Drawing.Point(38, 303)
        Me.GroupBoxBorRutor.Name = "GroupBoxBorRutor"
        Me.GroupBoxBorRutor.Size = New System.Drawing.Size(248, 132)
        Me.GroupBoxBorRutor.TabIndex = 11
        Me.GroupBoxBorRutor.TabStop = False
        Me.GroupBoxBorRutor.Text = "Börvärdesrutor för regulator"
        '
        'BorRutaHeightTextBox
        '
        Me.BorRutaHeightTextBox.Location = New System.Drawing.Point(179, 97)
        Me.BorRutaHeightTextBox.Name = "BorRutaHeightTextBox"
        Me.BorRutaHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BorRutaHeightTextBox.TabIndex = 9
        Me.BorRutaHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BorRutaWidthTextBox
        '
        Me.BorRutaWidthTextBox.Location = New System.Drawing.Point(105, 97)
        Me.BorRutaWidthTextBox.Name = "BorRutaWidthTextBox"
        Me.BorRutaWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BorRutaWidthTextBox.TabIndex = 8
        Me.BorRutaWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BorRutaSizeButton
        '
        Me.BorRutaSizeButton.Location = New System.Drawing.Point(14, 88)
        Me.BorRutaSizeButton.Name = "BorRutaSizeButton"
        Me.BorRutaSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.BorRutaSizeButton.TabIndex = 7
        Me.BorRutaSizeButton.Text = "Storlek"
        Me.BorRutaSizeButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(197, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Höjd"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(123, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Bredd"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(185, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Topp"
        '
        'BorRutaTopTextBox
        '
        Me.BorRutaTopTextBox.Location = New System.Drawing.Point(179, 37)
        Me.BorRutaTopTextBox.Name = "BorRutaTopTextBox"
        Me.BorRutaTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BorRutaTopTextBox.TabIndex = 3
        Me.BorRutaTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(111, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Vänster"
        '
        'BorRutaLeftTextBox
        '
        Me.BorRutaLeftTextBox.Location = New System.Drawing.Point(105, 37)
        Me.BorRutaLeftTextBox.Name = "BorRutaLeftTextBox"
        Me.BorRutaLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BorRutaLeftTextBox.TabIndex = 1
        Me.BorRutaLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BorRutaPosButton
        '
        Me.BorRutaPosButton.Location = New System.Drawing.Point(14, 28)
        Me.BorRutaPosButton.Name = "BorRutaPosButton"
        Me.BorRutaPosButton.Size = New System.Drawing.Size(85, 29)
        Me.BorRutaPosButton.TabIndex = 0
        Me.BorRutaPosButton.Text = "Position"
        Me.BorRutaPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxUtsignalsRutor
        '
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.UtRutaHeightTextBox)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.UtRutaWidthTextBox)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.UtRutaSizeButton)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.Label18)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.Label19)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.Label20)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.UtRutaTopTextBox)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.Label21)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.UtRutaLeftTextBox)
        Me.GroupBoxUtsignalsRutor.Controls.Add(Me.UtRutaPosButton)
        Me.GroupBoxUtsignalsRutor.Location = New System.Drawing.Point(37, 441)
        Me.GroupBoxUtsignalsRutor.Name = "GroupBoxUtsignalsRutor"
        Me.GroupBoxUtsignalsRutor.Size = New System.Drawing.Size(249, 144)
        Me.GroupBoxUtsignalsRutor.TabIndex = 12
        Me.GroupBoxUtsignalsRutor.TabStop = False
        Me.GroupBoxUtsignalsRutor.Text = "Utsignalsrutor för regulator"
        '
        'UtRutaHeightTextBox
        '
        Me.UtRutaHeightTextBox.Location = New System.Drawing.Point(185, 99)
        Me.UtRutaHeightTextBox.Name = "UtRutaHeightTextBox"
        Me.UtRutaHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.UtRutaHeightTextBox.TabIndex = 9
        Me.UtRutaHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UtRutaWidthTextBox
        '
        Me.UtRutaWidthTextBox.Location = New System.Drawing.Point(111, 99)
        Me.UtRutaWidthTextBox.Name = "UtRutaWidthTextBox"
        Me.UtRutaWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.UtRutaWidthTextBox.TabIndex = 8
        Me.UtRutaWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UtRutaSizeButton
        '
        Me.UtRutaSizeButton.Location = New System.Drawing.Point(20, 90)
        Me.UtRutaSizeButton.Name = "UtRutaSizeButton"
        Me.UtRutaSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.UtRutaSizeButton.TabIndex = 7
        Me.UtRutaSizeButton.Text = "Storlek"
        Me.UtRutaSizeButton.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(203, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Höjd"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(129, 78)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Bredd"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(185, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Topp"
        '
        'UtRutaTopTextBox
        '
        Me.UtRutaTopTextBox.Location = New System.Drawing.Point(179, 39)
        Me.UtRutaTopTextBox.Name = "UtRutaTopTextBox"
        Me.UtRutaTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.UtRutaTopTextBox.TabIndex = 3
        Me.UtRutaTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(111, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Vänster"
        '
        'UtRutaLeftTextBox
        '
        Me.UtRutaLeftTextBox.Location = New System.Drawing.Point(105, 39)
        Me.UtRutaLeftTextBox.Name = "UtRutaLeftTextBox"
        Me.UtRutaLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.UtRutaLeftTextBox.TabIndex = 1
        Me.UtRutaLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UtRutaPosButton
        '
        Me.UtRutaPosButton.Location = New System.Drawing.Point(14, 30)
        Me.UtRutaPosButton.Name = "UtRutaPosButton"
        Me.UtRutaPosButton.Size = New System.Drawing.Size(85, 29)
        Me.UtRutaPosButton.TabIndex = 0
        Me.UtRutaPosButton.Text = "Position"
        Me.UtRutaPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxLarmInst
        '
        Me.GroupBoxLarmInst.Controls.Add(Me.LarmRutaHeightTextBox)
        Me.GroupBoxLarmInst.Controls.Add(Me.LarmRutaWidthTextBox)
        Me.GroupBoxLarmInst.Controls.Add(Me.LarmRutaSizeButton)
        Me.GroupBoxLarmInst.Controls.Add(Me.Label22)
        Me.GroupBoxLarmInst.Controls.Add(Me.Label23)
        Me.GroupBoxLarmInst.Controls.Add(Me.Label24)
        Me.GroupBoxLarmInst.Controls.Add(Me.LarmRutaTopTextBox)
        Me.GroupBoxLarmInst.Controls.Add(Me.Label25)
        Me.GroupBoxLarmInst.Controls.Add(Me.LarmRutaLeftTextBox)
        Me.GroupBoxLarmInst.Controls.Add(Me.LarmRutaPosButton)
        Me.GroupBoxLarmInst.Location = New System.Drawing.Point(295, 313)
        Me.GroupBoxLarmInst.Name = "GroupBoxLarmInst"
        Me.GroupBoxLarmInst.Size = New System.Drawing.Size(246, 122)
        Me.GroupBoxLarmInst.TabIndex = 13
        Me.GroupBoxLarmInst.TabStop = False
        Me.GroupBoxLarmInst.Text = "Rutor för larminställning"
        '
        'LarmRutaHeightTextBox
        '
        Me.LarmRutaHeightTextBox.Location = New System.Drawing.Point(179, 91)
        Me.LarmRutaHeightTextBox.Name = "LarmRutaHeightTextBox"
        Me.LarmRutaHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmRutaHeightTextBox.TabIndex = 9
        Me.LarmRutaHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmRutaWidthTextBox
        '
        Me.LarmRutaWidthTextBox.Location = New System.Drawing.Point(105, 91)
        Me.LarmRutaWidthTextBox.Name = "LarmRutaWidthTextBox"
        Me.LarmRutaWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmRutaWidthTextBox.TabIndex = 8
        Me.LarmRutaWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmRutaSizeButton
        '
        Me.LarmRutaSizeButton.Location = New System.Drawing.Point(14, 82)
        Me.LarmRutaSizeButton.Name = "LarmRutaSizeButton"
        Me.LarmRutaSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.LarmRutaSizeButton.TabIndex = 7
        Me.LarmRutaSizeButton.Text = "Storlek"
        Me.LarmRutaSizeButton.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(197, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(29, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Höjd"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(123, 70)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 13)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Bredd"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(185, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(32, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Topp"
        '
        'LarmRutaTopTextBox
        '
        Me.LarmRutaTopTextBox.Location = New System.Drawing.Point(179, 39)
        Me.LarmRutaTopTextBox.Name = "LarmRutaTopTextBox"
        Me.LarmRutaTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmRutaTopTextBox.TabIndex = 3
        Me.LarmRutaTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(111, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Vänster"
        '
        'LarmRutaLeftTextBox
        '
        Me.LarmRutaLeftTextBox.Location = New System.Drawing.Point(105, 39)
        Me.LarmRutaLeftTextBox.Name = "LarmRutaLeftTextBox"
        Me.LarmRutaLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmRutaLeftTextBox.TabIndex = 1
        Me.LarmRutaLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmRutaPosButton
        '
        Me.LarmRutaPosButton.Location = New System.Drawing.Point(14, 30)
        Me.LarmRutaPosButton.Name = "LarmRutaPosButton"
        Me.LarmRutaPosButton.Size = New System.Drawing.Size(85, 29)
        Me.LarmRutaPosButton.TabIndex = 0
        Me.LarmRutaPosButton.Text = "Position"
        Me.LarmRutaPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxPIDRutor
        '
        Me.GroupBoxPIDRutor.Controls.Add(Me.PIDRutaHeightTextBox)
        Me.GroupBoxPIDRutor.Controls.Add(Me.PIDRutaWidthTextBox)
        Me.GroupBoxPIDRutor.Controls.Add(Me.PIDRutaSizeButton)
        Me.GroupBoxPIDRutor.Controls.Add(Me.Label26)
        Me.GroupBoxPIDRutor.Controls.Add(Me.Label27)
        Me.GroupBoxPIDRutor.Controls.Add(Me.Label28)
        Me.GroupBoxPIDRutor.Controls.Add(Me.PIDRutaTopTextBox)
        Me.GroupBoxPIDRutor.Controls.Add(Me.Label29)
        Me.GroupBoxPIDRutor.Controls.Add(Me.PIDRutaLeftTextBox)
        Me.GroupBoxPIDRutor.Controls.Add(Me.PIDRutaPosButton)
        Me.GroupBoxPIDRutor.Location = New System.Drawing.Point(295, 441)
        Me.GroupBoxPIDRutor.Name = "GroupBoxPIDRutor"
        Me.GroupBoxPIDRutor.Size = New System.Drawing.Size(246, 144)
        Me.GroupBoxPIDRutor.TabIndex = 14
        Me.GroupBoxPIDRutor.TabStop = False
        Me.GroupBoxPIDRutor.Text = "Rutor för PID-Inställning"
        '
        'PIDRutaHeightTextBox
        '
        Me.PIDRutaHeightTextBox.Location = New System.Drawing.Point(179, 99)
        Me.PIDRutaHeightTextBox.Name = "PIDRutaHeightTextBox"
        Me.PIDRutaHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.PIDRutaHeightTextBox.TabIndex = 9
        Me.PIDRutaHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PIDRutaWidthTextBox
        '
        Me.PIDRutaWidthTextBox.Location = New System.Drawing.Point(105, 99)
        Me.PIDRutaWidthTextBox.Name = "PIDRutaWidthTextBox"
        Me.PIDRutaWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.PIDRutaWidthTextBox.TabIndex = 8
        Me.PIDRutaWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PIDRutaSizeButton
        '
        Me.PIDRutaSizeButton.Location = New System.Drawing.Point(14, 90)
        Me.PIDRutaSizeButton.Name = "PIDRutaSizeButton"
        Me.PIDRutaSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.PIDRutaSizeButton.TabIndex = 7
        Me.PIDRutaSizeButton.Text = "Storlek"
        Me.PIDRutaSizeButton.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(197, 78)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Höjd"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(123, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Bredd"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(185, 18)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 13)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Topp"
        '
        'PIDRutaTopTextBox
        '
        Me.PIDRutaTopTextBox.Location = New System.Drawing.Point(179, 39)
        Me.PIDRutaTopTextBox.Name = "PIDRutaTopTextBox"
        Me.PIDRutaTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.PIDRutaTopTextBox.TabIndex = 3
        Me.PIDRutaTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(111, 18)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Vänster"
        '
        'PIDRutaLeftTextBox
        '
        Me.PIDRutaLeftTextBox.Location = New System.Drawing.Point(105, 39)
        Me.PIDRutaLeftTextBox.Name = "PIDRutaLeftTextBox"
        Me.PIDRutaLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.PIDRutaLeftTextBox.TabIndex = 1
        Me.PIDRutaLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PIDRutaPosButton
        '
        Me.PIDRutaPosButton.Location = New System.Drawing.Point(14, 30)
        Me.PIDRutaPosButton.Name = "PIDRutaPosButton"
        Me.PIDRutaPosButton.Size = New System.Drawing.Size(85, 29)
        Me.PIDRutaPosButton.TabIndex = 0
        Me.PIDRutaPosButton.Text = "Position"
        Me.PIDRutaPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxTrender
        '
        Me.GroupBoxTrender.Controls.Add(Me.TrendInitButton)
        Me.GroupBoxTrender.Controls.Add(Me.TrendRutaHeightTextBox)
        Me.GroupBoxTrender.Controls.Add(Me.TrendRutaWidthTextBox)
        Me.GroupBoxTrender.Controls.Add(Me.TrendRutaSizeButton)
        Me.GroupBoxTrender.Controls.Add(Me.Label30)
        Me.GroupBoxTrender.Controls.Add(Me.Label31)
        Me.GroupBoxTrender.Controls.Add(Me.Label32)
        Me.GroupBoxTrender.Controls.Add(Me.TrendRutaTopTextBox)
        Me.GroupBoxTrender.Controls.Add(Me.Label33)
        Me.GroupBoxTrender.Controls.Add(Me.TrendRutaLeftTextBox)
        Me.GroupBoxTrender.Controls.Add(Me.TrendRutaPosButton)
        Me.GroupBoxTrender.Location = New System.Drawing.Point(571, 319)
        Me.GroupBoxTrender.Name = "GroupBoxTrender"
        Me.GroupBoxTrender.Size = New System.Drawing.Size(350, 116)
        Me.GroupBoxTrender.TabIndex = 15
        Me.GroupBoxTrender.TabStop = False
        Me.GroupBoxTrender.Text = "Trendfönster"
        '
        'TrendInitButton
        '
        Me.TrendInitButton.Location = New System.Drawing.Point(246, 52)
        Me.TrendInitButton.Name = "TrendInitButton"
        Me.TrendInitButton.Size = New System.Drawing.Size(85, 29)
        Me.TrendInitButton.TabIndex = 12
        Me.TrendInitButton.Text = "Initiera"
        Me.TrendInitButton.UseVisualStyleBackColor = True
        '
        'TrendRutaHeightTextBox
        '
        Me.TrendRutaHeightTextBox.Location = New System.Drawing.Point(179, 85)
        Me.TrendRutaHeightTextBox.Name = "TrendRutaHeightTextBox"
        Me.TrendRutaHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.TrendRutaHeightTextBox.TabIndex = 9
        Me.TrendRutaHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrendRutaWidthTextBox
        '
        Me.TrendRutaWidthTextBox.Location = New System.Drawing.Point(105, 85)
        Me.TrendRutaWidthTextBox.Name = "TrendRutaWidthTextBox"
        Me.TrendRutaWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.TrendRutaWidthTextBox.TabIndex = 8
        Me.TrendRutaWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrendRutaSizeButton
        '
        Me.TrendRutaSizeButton.Location = New System.Drawing.Point(14, 76)
        Me.TrendRutaSizeButton.Name = "TrendRutaSizeButton"
        Me.TrendRutaSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.TrendRutaSizeButton.TabIndex = 7
        Me.TrendRutaSizeButton.Text = "Storlek"
        Me.TrendRutaSizeButton.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(197, 64)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Höjd"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(123, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "Bredd"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(185, 18)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Topp"
        '
        'TrendRutaTopTextBox
        '
        Me.TrendRutaTopTextBox.Location = New System.Drawing.Point(179, 39)
        Me.TrendRutaTopTextBox.Name = "TrendRutaTopTextBox"
        Me.TrendRutaTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.TrendRutaTopTextBox.TabIndex = 3
        Me.TrendRutaTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(111, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(43, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Vänster"
        '
        'TrendRutaLeftTextBox
        '
        Me.TrendRutaLeftTextBox.Location = New System.Drawing.Point(105, 39)
        Me.TrendRutaLeftTextBox.Name = "TrendRutaLeftTextBox"
        Me.TrendRutaLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.TrendRutaLeftTextBox.TabIndex = 1
        Me.TrendRutaLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrendRutaPosButton
        '
        Me.TrendRutaPosButton.Location = New System.Drawing.Point(14, 30)
        Me.TrendRutaPosButton.Name = "TrendRutaPosButton"
        Me.TrendRutaPosButton.Size = New System.Drawing.Size(85, 29)
        Me.TrendRutaPosButton.TabIndex = 0
        Me.TrendRutaPosButton.Text = "Position"
        Me.TrendRutaPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxBinRutor
        '
        Me.GroupBoxBinRutor.Controls.Add(Me.BinRutorInitButton)
        Me.GroupBoxBinRutor.Controls.Add(Me.BinRutaHeightTextBox)
        Me.GroupBoxBinRutor.Controls.Add(Me.BinRutaWidthTextBox)
        Me.GroupBoxBinRutor.Controls.Add(Me.BinRutaSizeButton)
        Me.GroupBoxBinRutor.Controls.Add(Me.Label34)
        Me.GroupBoxBinRutor.Controls.Add(Me.Label35)
        Me.GroupBoxBinRutor.Controls.Add(Me.Label36)
        Me.GroupBoxBinRutor.Controls.Add(Me.BinRutaTopTextBox)
        Me.GroupBoxBinRutor.Controls.Add(Me.Label37)
        Me.GroupBoxBinRutor.Controls.Add(Me.BinRutaLeftTextBox)
        Me.GroupBoxBinRutor.Controls.Add(Me.BinRutaPosButton)
        Me.GroupBoxBinRutor.Location = New System.Drawing.Point(958, 313)
        Me.GroupBoxBinRutor.Name = "GroupBoxBinRutor"
        Me.GroupBoxBinRutor.Size = New System.Drawing.Size(358, 126)
        Me.GroupBoxBinRutor.TabIndex = 16
        Me.GroupBoxBinRutor.TabStop = False
        Me.GroupBoxBinRutor.Text = "Binärrutor"
        '
        'BinRutorInitButton
        '
        Me.BinRutorInitButton.Location = New System.Drawing.Point(256, 61)
        Me.BinRutorInitButton.Name = "BinRutorInitButton"
        Me.BinRutorInitButton.Size = New System.Drawing.Size(85, 29)
        Me.BinRutorInitButton.TabIndex = 12
        Me.BinRutorInitButton.Text = "Initiera"
        Me.BinRutorInitButton.UseVisualStyleBackColor = True
        '
        'BinRutaHeightTextBox
        '
        Me.BinRutaHeightTextBox.Location = New System.Drawing.Point(179, 90)
        Me.BinRutaHeightTextBox.Name = "BinRutaHeightTextBox"
        Me.BinRutaHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BinRutaHeightTextBox.TabIndex = 9
        Me.BinRutaHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BinRutaWidthTextBox
        '
        Me.BinRutaWidthTextBox.Location = New System.Drawing.Point(105, 90)
        Me.BinRutaWidthTextBox.Name = "BinRutaWidthTextBox"
        Me.BinRutaWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BinRutaWidthTextBox.TabIndex = 8
        Me.BinRutaWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BinRutaSizeButton
        '
        Me.BinRutaSizeButton.Location = New System.Drawing.Point(14, 81)
        Me.BinRutaSizeButton.Name = "BinRutaSizeButton"
        Me.BinRutaSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.BinRutaSizeButton.TabIndex = 7
        Me.BinRutaSizeButton.Text = "Storlek"
        Me.BinRutaSizeButton.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(197, 69)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 13)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Höjd"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(123, 69)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(35, 13)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "Bredd"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(185, 18)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 13)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Topp"
        '
        'BinRutaTopTextBox
        '
        Me.BinRutaTopTextBox.Location = New System.Drawing.Point(179, 39)
        Me.BinRutaTopTextBox.Name = "BinRutaTopTextBox"
        Me.BinRutaTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BinRutaTopTextBox.TabIndex = 3
        Me.BinRutaTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(111, 18)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Vänster"
        '
        'BinRutaLeftTextBox
        '
        Me.BinRutaLeftTextBox.Location = New System.Drawing.Point(105, 39)
        Me.BinRutaLeftTextBox.Name = "BinRutaLeftTextBox"
        Me.BinRutaLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.BinRutaLeftTextBox.TabIndex = 1
        Me.BinRutaLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BinRutaPosButton
        '
        Me.BinRutaPosButton.Location = New System.Drawing.Point(14, 30)
        Me.BinRutaPosButton.Name = "BinRutaPosButton"
        Me.BinRutaPosButton.Size = New System.Drawing.Size(85, 29)
        Me.BinRutaPosButton.TabIndex = 0
        Me.BinRutaPosButton.Text = "Position"
        Me.BinRutaPosButton.UseVisualStyleBackColor = True
        '
        'GroupBoxKnappar
        '
        Me.GroupBoxKnappar.Controls.Add(Me.KnappInitButton)
        Me.GroupBoxKnappar.Controls.Add(Me.KnappHeightTextBox)
        Me.GroupBoxKnappar.Controls.Add(Me.KnappWidthTextBox)
        Me.GroupBoxKnappar.Controls.Add(Me.KnappSizeButton)
        Me.GroupBoxKnappar.Controls.Add(Me.Label38)
        Me.GroupBoxKnappar.Controls.Add(Me.Label39)
        Me.GroupBoxKnappar.Controls.Add(Me.Label40)
        Me.GroupBoxKnappar.Controls.Add(Me.KnappTopTextBox)
        Me.GroupBoxKnappar.Controls.Add(Me.Label41)
        Me.GroupBoxKnappar.Controls.Add(Me.KnappLeftTextBox)
        Me.GroupBoxKnappar.Controls.Add(Me.KnappPosButton)
        Me.GroupBoxKnappar.Location = New System.Drawing.Point(571, 445)
        Me.GroupBoxKnappar.Name = "GroupBoxKnappar"
        Me.GroupBoxKnappar.Size = New System.Drawing.Size(350, 140)
        Me.GroupBoxKnappar.TabIndex = 17
        Me.GroupBoxKnappar.TabStop = False
        Me.GroupBoxKnappar.Text = "Knappar"
        '
        'KnappInitButton
        '
        Me.KnappInitButton.Location = New System.Drawing.Point(246, 66)
        Me.KnappInitButton.Name = "KnappInitButton"
        Me.KnappInitButton.Size = New System.Drawing.Size(85, 29)
        Me.KnappInitButton.TabIndex = 13
        Me.KnappInitButton.Text = "Initiera"
        Me.KnappInitButton.UseVisualStyleBackColor = True
        '
        'KnappHeightTextBox
        '
        Me.KnappHeightTextBox.Location = New System.Drawing.Point(179, 99)
        Me.KnappHeightTextBox.Name = "KnappHeightTextBox"
        Me.KnappHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.KnappHeightTextBox.TabIndex = 9
        Me.KnappHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KnappWidthTextBox
        '
        Me.KnappWidthTextBox.Location = New System.Drawing.Point(105, 99)
        Me.KnappWidthTextBox.Name = "KnappWidthTextBox"
        Me.KnappWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.KnappWidthTextBox.TabIndex = 8
        Me.KnappWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KnappSizeButton
        '
        Me.KnappSizeButton.Location = New System.Drawing.Point(14, 90)
        Me.KnappSizeButton.Name = "KnappSizeButton"
        Me.KnappSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.KnappSizeButton.TabIndex = 7
        Me.KnappSizeButton.Text = "Storlek"
        Me.KnappSizeButton.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(197, 78)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 13)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "Höjd"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(123, 78)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 13)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "Bredd"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(185, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(32, 13)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "Topp"
        '
        'KnappTopTextBox
        '
        Me.KnappTopTextBox.Location = New System.Drawing.Point(179, 39)
        Me.KnappTopTextBox.Name = "KnappTopTextBox"
        Me.KnappTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.KnappTopTextBox.TabIndex = 3
        Me.KnappTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(111, 18)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(43, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Vänster"
        '
        'KnappLeftTextBox
        '
        Me.KnappLeftTextBox.Location = New System.Drawing.Point(105, 39)
        Me.KnappLeftTextBox.Name = "KnappLeftTextBox"
        Me.KnappLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.KnappLeftTextBox.TabIndex = 1
        Me.KnappLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KnappPosButton
        '
        Me.KnappPosButton.Location = New System.Drawing.Point(14, 30)
        Me.KnappPosButton.Name = "KnappPosButton"
        Me.KnappPosButton.Size = New System.Drawing.Size(85, 29)
        Me.KnappPosButton.TabIndex = 0
        Me.KnappPosButton.Text = "Position"
        Me.KnappPosButton.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(114, 116)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(38, 13)
        Me.Label42.TabIndex = 13
        Me.Label42.Text = "Bild Nr"
        '
        'BildNrTextbox
        '
        Me.BildNrTextbox.Location = New System.Drawing.Point(111, 132)
        Me.BildNrTextbox.Name = "BildNrTextbox"
        Me.BildNrTextbox.Size = New System.Drawing.Size(55, 20)
        Me.BildNrTextbox.TabIndex = 12
        Me.BildNrTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(40, 116)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 13)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "Objekt Nr"
        '
        'ObjektNrTextbox
        '
        Me.ObjektNrTextbox.Location = New System.Drawing.Point(37, 132)
        Me.ObjektNrTextbox.Name = "ObjektNrTextbox"
        Me.ObjektNrTextbox.Size = New System.Drawing.Size(55, 20)
        Me.ObjektNrTextbox.TabIndex = 10
        Me.ObjektNrTextbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBoxLarm
        '
        Me.GroupBoxLarm.Controls.Add(Me.LarmInitButton)
        Me.GroupBoxLarm.Controls.Add(Me.LarmHeightTextBox)
        Me.GroupBoxLarm.Controls.Add(Me.LarmWidthTextBox)
        Me.GroupBoxLarm.Controls.Add(Me.LarmSizeButton)
        Me.GroupBoxLarm.Controls.Add(Me.Label44)
        Me.GroupBoxLarm.Controls.Add(Me.Label45)
        Me.GroupBoxLarm.Controls.Add(Me.Label46)
        Me.GroupBoxLarm.Controls.Add(Me.LarmTopTextBox)
        Me.GroupBoxLarm.Controls.Add(Me.Label47)
        Me.GroupBoxLarm.Controls.Add(Me.LarmLeftTextBox)
        Me.GroupBoxLarm.Controls.Add(Me.LarmPosButton)
        Me.GroupBoxLarm.Location = New System.Drawing.Point(958, 459)
        Me.GroupBoxLarm.Name = "GroupBoxLarm"
        Me.GroupBoxLarm.Size = New System.Drawing.Size(358, 126)
        Me.GroupBoxLarm.TabIndex = 17
        Me.GroupBoxLarm.TabStop = False
        Me.GroupBoxLarm.Text = "Larmfönster"
        '
        'LarmInitButton
        '
        Me.LarmInitButton.Location = New System.Drawing.Point(256, 61)
        Me.LarmInitButton.Name = "LarmInitButton"
        Me.LarmInitButton.Size = New System.Drawing.Size(85, 29)
        Me.LarmInitButton.TabIndex = 12
        Me.LarmInitButton.Text = "Initiera"
        Me.LarmInitButton.UseVisualStyleBackColor = True
        '
        'LarmHeightTextBox
        '
        Me.LarmHeightTextBox.Location = New System.Drawing.Point(179, 90)
        Me.LarmHeightTextBox.Name = "LarmHeightTextBox"
        Me.LarmHeightTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmHeightTextBox.TabIndex = 9
        Me.LarmHeightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmWidthTextBox
        '
        Me.LarmWidthTextBox.Location = New System.Drawing.Point(105, 90)
        Me.LarmWidthTextBox.Name = "LarmWidthTextBox"
        Me.LarmWidthTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmWidthTextBox.TabIndex = 8
        Me.LarmWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmSizeButton
        '
        Me.LarmSizeButton.Location = New System.Drawing.Point(14, 81)
        Me.LarmSizeButton.Name = "LarmSizeButton"
        Me.LarmSizeButton.Size = New System.Drawing.Size(85, 29)
        Me.LarmSizeButton.TabIndex = 7
        Me.LarmSizeButton.Text = "Storlek"
        Me.LarmSizeButton.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(197, 69)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(29, 13)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "Höjd"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(123, 69)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(35, 13)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "Bredd"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(185, 18)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 13)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Topp"
        '
        'LarmTopTextBox
        '
        Me.LarmTopTextBox.Location = New System.Drawing.Point(179, 39)
        Me.LarmTopTextBox.Name = "LarmTopTextBox"
        Me.LarmTopTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmTopTextBox.TabIndex = 3
        Me.LarmTopTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(111, 18)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(43, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Vänster"
        '
        'LarmLeftTextBox
        '
        Me.LarmLeftTextBox.Location = New System.Drawing.Point(105, 39)
        Me.LarmLeftTextBox.Name = "LarmLeftTextBox"
        Me.LarmLeftTextBox.Size = New System.Drawing.Size(55, 20)
        Me.LarmLeftTextBox.TabIndex = 1
        Me.LarmLeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LarmPosButton
        '
        Me.LarmPosButton.Location = New System.Drawing.Point(14, 30)
        Me.LarmPosButton.Name = "LarmPosButton"
        Me.LarmPosButton.Size = New System.Drawing.Size(85, 29)
        Me.LarmPosButton.TabIndex = 0
        Me.LarmPosButton.Text = "Position"
        Me.LarmPosButton.UseVisualStyleBackColor = True
        '
        'FactorySettingsFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1414, 791)
        Me.Controls.Add(Me.GroupBoxLarm)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.GroupBoxKnappar)
        Me.Controls.Add(Me.BildNrTextbox)
        Me.Controls.Add(Me.GroupBoxBinRutor)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.ObjektNrTextbox)
        Me.Controls.Add(Me.GroupBoxTrender)
        Me.Controls.Add(Me.GroupBoxPIDRutor)
        Me.Controls.Add(Me.GroupBoxLarmInst)
        Me.Controls.Add(Me.GroupBoxUtsignalsRutor)
        Me.Controls.Add(Me.GroupBoxBorRutor)
        Me.Controls.Add(Me.GroupBoxLastSet)
        Me.Controls.Add(Me.GroupBoxRegRutor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBoxLast)
        Me.Name = "FactorySettingsFormulär"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Grundinställningar positioner och storlekar "
        Me.GroupBoxLast.ResumeLayout(False)
        Me.GroupBoxLast.PerformLayout()
        Me.GroupBoxRegRutor.ResumeLayout(False)
        Me.GroupBoxRegRutor.PerformLayout()
        Me.GroupBoxLastSet.ResumeLayout(False)
        Me.GroupBoxLastSet.PerformLayout()
        Me.GroupBoxBorRutor.ResumeLayout(False)
        Me.GroupBoxBorRutor.PerformLayout()
        Me.GroupBoxUtsignalsRutor.ResumeLayout(False)
        Me.GroupBoxUtsignalsRutor.PerformLayout()
        Me.GroupBoxLarmInst.ResumeLayout(False)
        Me.GroupBoxLarmInst.PerformLayout()
        Me.GroupBoxPIDRutor.ResumeLayout(False)
        Me.GroupBoxPIDRutor.PerformLayout()
        Me.GroupBoxTrender.ResumeLayout(False)
        Me.GroupBoxTrender.PerformLayout()
        Me.GroupBoxBinRutor.ResumeLayout(False)
        Me.GroupBoxBinRutor.PerformLayout()
        Me.GroupBoxKnappar.ResumeLayout(False)
        Me.GroupBoxKnappar.PerformLayout()
        Me.GroupBoxLarm.ResumeLayout(False)
        Me.GroupBoxLarm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
