<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrafikBildVisningFormulär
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
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Me.AvbrytButton = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.AValueTextBox = New System.Windows.Forms.TextBox
        Me.ApplyButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.YPosTextBox = New System.Windows.Forms.TextBox
        Me.XPosTextBox = New System.Windows.Forms.TextBox
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.InfoPlaceLabel = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.BreddTextBox = New System.Windows.Forms.TextBox
        Me.LängdTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.RamCheckBox = New System.Windows.Forms.CheckBox
        Me.UpButton = New System.Windows.Forms.Button
        Me.DownButton = New System.Windows.Forms.Button
        Me.NumberOfImagesLabel = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.FileTextBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StretchCheckBox = New System.Windows.Forms.CheckBox
        Me.DeleteImageButton = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.CommentTextBox = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.BildNrHeader = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.FileNameHeader = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.AddImageButton = New System.Windows.Forms.Button
        Me.ImageIndexLabel = New System.Windows.Forms.Label
        Me.RightButton = New System.Windows.Forms.Button
        Me.LeftButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.FileDownButton = New System.Windows.Forms.Button
        Me.FileUpButton = New System.Windows.Forms.Button
        Me.CenterCheckBox = New System.Windows.Forms.CheckBox
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.ToolTipTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OwnTimerUsedCheckBox = New System.Windows.Forms.CheckBox
        Me.UpdateRateTextBox = New System.Windows.Forms.TextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AvbrytButton
        '
        Me.AvbrytButton.Location = New System.Drawing.Point(576, 121)
        Me.AvbrytButton.Name = "AvbrytButton"
        Me.AvbrytButton.Size = New System.Drawing.Size(67, 28)
        Me.AvbrytButton.TabIndex = 3
        Me.AvbrytButton.Text = "Avbryt"
        Me.AvbrytButton.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(576, 87)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(67, 28)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'AValueTextBox
        '
        Me.AValueTextBox.Location = New System.Drawing.Point(44, 155)
        Me.AValueTextBox.Name = "AValueTextBox"
        Me.AValueTextBox.Size = New System.Drawing.Size(39, 20)
        Me.AValueTextBox.TabIndex = 1
        Me.AValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(576, 52)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(67, 28)
        Me.ApplyButton.TabIndex = 6
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 215)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "X-Pos pixels"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(112, 215)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Y-Pos pixels"
        '
        'YPosTextBox
        '
        Me.YPosTextBox.Location = New System.Drawing.Point(125, 231)
        Me.YPosTextBox.Name = "YPosTextBox"
        Me.YPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.YPosTextBox.TabIndex = 3
        Me.YPosTextBox.Text = "YPosTextBox"
        Me.YPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'XPosTextBox
        '
        Me.XPosTextBox.Location = New System.Drawing.Point(44, 231)
        Me.XPosTextBox.Name = "XPosTextBox"
        Me.XPosTextBox.Size = New System.Drawing.Size(39, 20)
        Me.XPosTextBox.TabIndex = 12
        Me.XPosTextBox.Text = "XPosTextBox"
        Me.XPosTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BlinkTimer
        '
        Me.BlinkTimer.Interval = 500
        '
        'InfoPlaceLabel
        '
        Me.InfoPlaceLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoPlaceLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPlaceLabel.ForeColor = System.Drawing.Color.Red
        Me.InfoPlaceLabel.Location = New System.Drawing.Point(12, 28)
        Me.InfoPlaceLabel.Name = "InfoPlaceLabel"
        Me.InfoPlaceLabel.Size = New System.Drawing.Size(71, 53)
        Me.InfoPlaceLabel.TabIndex = 13
        Me.InfoPlaceLabel.Text = "Dra rutan till önskad position. Finjustera med piltangenterna. Klicka på OK"
        Me.InfoPlaceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(395, -4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(1, 20)
        Me.TextBox1.TabIndex = 14
        '
        'BreddTextBox
        '
        Me.BreddTextBox.Location = New System.Drawing.Point(44, 282)
        Me.BreddTextBox.Name = "BreddTextBox"
        Me.BreddTextBox.Size = New System.Drawing.Size(39, 20)
        Me.BreddTextBox.TabIndex = 18
        Me.BreddTextBox.Text = "TextBox2"
        Me.BreddTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LängdTextBox
        '
        Me.LängdTextBox.Location = New System.Drawing.Point(125, 282)
        Me.LängdTextBox.Name = "LängdTextBox"
        Me.LängdTextBox.Size = New System.Drawing.Size(39, 20)
        Me.LängdTextBox.TabIndex = 15
        Me.LängdTextBox.Text = "TextBox3"
        Me.LängdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(129, 266)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Höjd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(48, 266)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Bredd"
        '
        'RamCheckBox
        '
        Me.RamCheckBox.AutoSize = True
        Me.RamCheckBox.Enabled = False
        Me.RamCheckBox.Location = New System.Drawing.Point(379, 175)
        Me.RamCheckBox.Name = "RamCheckBox"
        Me.RamCheckBox.Size = New System.Drawing.Size(118, 17)
        Me.RamCheckBox.TabIndex = 21
        Me.RamCheckBox.Text = "Visa ram runt bilden"
        Me.RamCheckBox.UseVisualStyleBackColor = True
        '
        'UpButton
        '
        Me.UpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.UpButton.Location = New System.Drawing.Point(170, 257)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(24, 33)
        Me.UpButton.TabIndex = 24
        Me.UpButton.Text = ChrW(&HF0E1)
        Me.UpButton.UseVisualStyleBackColor = True
        '
        'DownButton
        '
        Me.DownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.DownButton.Location = New System.Drawing.Point(170, 296)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(24, 33)
        Me.DownButton.TabIndex = 25
        Me.DownButton.Text = ChrW(&HF0E2)
        Me.DownButton.UseVisualStyleBackColor = True
        '
        'NumberOfImagesLabel
        '
        Me.NumberOfImagesLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumberOfImagesLabel.Location = New System.Drawing.Point(129, 50)
        Me.NumberOfImagesLabel.Name = "NumberOfImagesLabel"
        Me.NumberOfImagesLabel.Size = New System.Drawing.Size(89, 33)
        Me.NumberOfImagesLabel.TabIndex = 26
        Me.NumberOfImagesLabel.Text = "Antal Bilder"
        Me.NumberOfImagesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(323, 45)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(201, 120)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'FileTextBox
        '
        Me.FileTextBox.Location = New System.Drawing.Point(323, 19)
        Me.FileTextBox.Name = "FileTextBox"
        Me.FileTextBox.Size = New System.Drawing.Size(332, 20)
        Me.FileTextBox.TabIndex = 29
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(334, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Bildfil"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StretchCheckBox
        '
        Me.StretchCheckBox.AutoSize = True
        Me.StretchCheckBox.Enabled = False
        Me.StretchCheckBox.Location = New System.Drawing.Point(379, 198)
        Me.StretchCheckBox.Name = "StretchCheckBox"
        Me.StretchCheckBox.Size = New System.Drawing.Size(245, 17)
        Me.StretchCheckBox.TabIndex = 31
        Me.StretchCheckBox.Text = "Anpassa bildens storlek till bildarean ""Stretch""."
        Me.StretchCheckBox.UseVisualStyleBackColor = True
        '
        'DeleteImageButton
        '
        Me.DeleteImageButton.Location = New System.Drawing.Point(244, 119)
        Me.DeleteImageButton.Name = "DeleteImageButton"
        Me.DeleteImageButton.Size = New System.Drawing.Size(67, 41)
        Me.DeleteImageButton.TabIndex = 32
        Me.DeleteImageButton.Text = "Ta bort bild"
        Me.DeleteImageButton.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(31, 390)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Kommentar"
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Location = New System.Drawing.Point(30, 406)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(608, 20)
        Me.CommentTextBox.TabIndex = 43
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.BildNrHeader, Me.FileNameHeader})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.ListView1.Location = New System.Drawing.Point(227, 252)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(294, 147)
        Me.ListView1.TabIndex = 48
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'BildNrHeader
        '
        Me.BildNrHeader.Text = "Bild Nr"
        '
        'FileNameHeader
        '
        Me.FileNameHeader.Text = "Filnamn"
        Me.FileNameHeader.Width = 160
        '
        'AddImageButton
        '
        Me.AddImageButton.Enabled = False
        Me.AddImageButton.Location = New System.Drawing.Point(243, 42)
        Me.AddImageButton.Name = "AddImageButton"
        Me.AddImageButton.Size = New System.Drawing.Size(67, 48)
        Me.AddImageButton.TabIndex = 49
        Me.AddImageButton.Text = "Addera bilden till listan"
        Me.AddImageButton.UseVisualStyleBackColor = True
        '
        'ImageIndexLabel
        '
        Me.ImageIndexLabel.AutoSize = True
        Me.ImageIndexLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImageIndexLabel.Location = New System.Drawing.Point(227, 95)
        Me.ImageIndexLabel.Name = "ImageIndexLabel"
        Me.ImageIndexLabel.Size = New System.Drawing.Size(90, 15)
        Me.ImageIndexLabel.TabIndex = 50
        Me.ImageIndexLabel.Text = "ImageIndexLabel"
        '
        'RightButton
        '
        Me.RightButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RightButton.Location = New System.Drawing.Point(69, 308)
        Me.RightButton.Name = "RightButton"
        Me.RightButton.Size = New System.Drawing.Size(33, 23)
        Me.RightButton.TabIndex = 52
        Me.RightButton.Text = ChrW(&HF0E0)
        Me.RightButton.UseVisualStyleBackColor = True
        '
        'LeftButton
        '
        Me.LeftButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.LeftButton.Location = New System.Drawing.Point(30, 308)
        Me.LeftButton.Name = "LeftButton"
        Me.LeftButton.Size = New System.Drawing.Size(33, 23)
        Me.LeftButton.TabIndex = 51
        Me.LeftButton.Text = ChrW(&HF0DF)
        Me.LeftButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 33)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "A(..) för val av bilder"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FileDownButton
        '
        Me.FileDownButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.FileDownButton.Location = New System.Drawing.Point(537, 366)
        Me.FileDownButton.Name = "FileDownButton"
        Me.FileDownButton.Size = New System.Drawing.Size(24, 33)
        Me.FileDownButton.TabIndex = 55
        Me.FileDownButton.Text = ChrW(&HF0E2)
        Me.FileDownButton.UseVisualStyleBackColor = True
        '
        'FileUpButton
        '
        Me.FileUpButton.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.FileUpButton.Location = New System.Drawing.Point(537, 327)
        Me.FileUpButton.Name = "FileUpButton"
        Me.FileUpButton.Size = New System.Drawing.Size(24, 33)
        Me.FileUpButton.TabIndex = 54
        Me.FileUpButton.Text = ChrW(&HF0E1)
        Me.FileUpButton.UseVisualStyleBackColor = True
        '
        'CenterCheckBox
        '
        Me.CenterCheckBox.AutoSize = True
        Me.CenterCheckBox.Enabled = False
        Me.CenterCheckBox.Location = New System.Drawing.Point(379, 221)
        Me.CenterCheckBox.Name = "CenterCheckBox"
        Me.CenterCheckBox.Size = New System.Drawing.Size(97, 17)
        Me.CenterCheckBox.TabIndex = 56
        Me.CenterCheckBox.Text = "Centrera bilden"
        Me.CenterCheckBox.UseVisualStyleBackColor = True
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'ToolTipTextBox
        '
        Me.ToolTipTextBox.Location = New System.Drawing.Point(187, 200)
        Me.ToolTipTextBox.Name = "ToolTipTextBox"
        Me.ToolTipTextBox.Size = New System.Drawing.Size(182, 20)
        Me.ToolTipTextBox.TabIndex = 58
        Me.ToolTipTextBox.Text = "ToolTipTextbox"
        Me.ToolTipTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTipTextBox.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(264, 175)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "InfoText"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label13.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OwnTimerUsedCheckBox)
        Me.Panel1.Controls.Add(Me.UpdateRateTextBox)
        Me.Panel1.Location = New System.Drawing.Point(99, 121)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(139, 65)
        Me.Panel1.TabIndex = 87
        '
        'OwnTimerUsedCheckBox
        '
        Me.OwnTimerUsedCheckBox.AutoSize = True
        Me.OwnTimerUsedCheckBox.Location = New System.Drawing.Point(10, 10)
        Me.OwnTimerUsedCheckBox.Name = "OwnTimerUsedCheckBox"
        Me.OwnTimerUsedCheckBox.Size = New System.Drawing.Size(115, 17)
        Me.OwnTimerUsedCheckBox.TabIndex = 57
        Me.OwnTimerUsedCheckBox.Text = "Använd egen timer"
        Me.OwnTimerUsedCheckBox.UseVisualStyleBackColor = True
        '
        'UpdateRateTextBox
        '
        Me.UpdateRateTextBox.Location = New System.Drawing.Point(10, 33)
        Me.UpdateRateTextBox.Name = "UpdateRateTextBox"
        Me.UpdateRateTextBox.Size = New System.Drawing.Size(110, 20)
        Me.UpdateRateTextBox.TabIndex = 58
        Me.UpdateRateTextBox.Text = "UpdateRateTextBox"
        Me.UpdateRateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GrafikBildVisningFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 438)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolTipTextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CenterCheckBox)
        Me.Controls.Add(Me.FileDownButton)
        Me.Controls.Add(Me.FileUpButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AValueTextBox)
        Me.Controls.Add(Me.RightButton)
        Me.Controls.Add(Me.LeftButton)
        Me.Controls.Add(Me.ImageIndexLabel)
        Me.Controls.Add(Me.AddImageButton)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.CommentTextBox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DeleteImageButton)
        Me.Controls.Add(Me.StretchCheckBox)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.FileTextBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.NumberOfImagesLabel)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.RamCheckBox)
        Me.Controls.Add(Me.BreddTextBox)
        Me.Controls.Add(Me.LängdTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.InfoPlaceLabel)
        Me.Controls.Add(Me.XPosTextBox)
        Me.Controls.Add(Me.YPosTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.AvbrytButton)
        Me.Controls.Add(Me.OKButton)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrafikBildVisningFormulär"
        Me.Text = "GrafikBildVisningFormulär"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AvbrytButton As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents YPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents XPosTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BlinkTimer As System.Windows.Forms.Timer
    Friend WithEvents InfoPlaceLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BreddTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LängdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpButton As System.Windows.Forms.Button
    Friend WithEvents DownButton As System.Windows.Forms.Button
    Friend WithEvents NumberOfImagesLabel As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StretchCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DeleteImageButton As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents AddImageButton As System.Windows.Forms.Button
    Friend WithEvents BildNrHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileNameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageIndexLabel As System.Windows.Forms.Label
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FileDownButton As System.Windows.Forms.Button
    Friend WithEvents FileUpButton As System.Windows.Forms.Button
    Friend WithEvents CenterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents ToolTipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox
End Class
