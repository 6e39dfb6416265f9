<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InställningarFormulär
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
        Me.Tid_Button = New System.Windows.Forms.Button()
        Me.PID_Test_Button = New System.Windows.Forms.Button()
        Me.Storlek_Button = New System.Windows.Forms.Button()
        Me.Texter_Button = New System.Windows.Forms.Button()
        Me.IO_Button = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BU_Label = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Default_återställ_Button = New System.Windows.Forms.Button()
        Me.Ny_Button = New System.Windows.Forms.Button()
        Me.Konfig_CheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AskBeforeSaveCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.InfoTimeTextBox = New System.Windows.Forms.TextBox()
        Me.ShowKonfigInfoCheckBox = New System.Windows.Forms.CheckBox()
        Me.ABOffCheckBox = New System.Windows.Forms.CheckBox()
        Me.LinTableResolutionTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StartPageComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tid_Button
        '
        Me.Tid_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tid_Button.Location = New System.Drawing.Point(190, 44)
        Me.Tid_Button.Name = "Tid_Button"
        Me.Tid_Button.Size = New System.Drawing.Size(102, 52)
        Me.Tid_Button.TabIndex = 0
        Me.Tid_Button.Text = "Tider"
        Me.Tid_Button.UseVisualStyleBackColor = True
        '
        'PID_Test_Button
        '
        Me.PID_Test_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PID_Test_Button.Location = New System.Drawing.Point(792, 44)
        Me.PID_Test_Button.Name = "PID_Test_Button"
        Me.PID_Test_Button.Size = New System.Drawing.Size(102, 52)
        Me.PID_Test_Button.TabIndex = 1
        Me.PID_Test_Button.Text = "PID-Test"
        Me.PID_Test_Button.UseVisualStyleBackColor = True
        Me.PID_Test_Button.Visible = False
        '
        'Storlek_Button
        '
        Me.Storlek_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Storlek_Button.Location = New System.Drawing.Point(319, 44)
        Me.Storlek_Button.Name = "Storlek_Button"
        Me.Storlek_Button.Size = New System.Drawing.Size(102, 52)
        Me.Storlek_Button.TabIndex = 2
        Me.Storlek_Button.Text = "Storlekar"
        Me.Storlek_Button.UseVisualStyleBackColor = True
        '
        'Texter_Button
        '
        Me.Texter_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Texter_Button.Location = New System.Drawing.Point(190, 143)
        Me.Texter_Button.Name = "Texter_Button"
        Me.Texter_Button.Size = New System.Drawing.Size(102, 52)
        Me.Texter_Button.TabIndex = 3
        Me.Texter_Button.Text = "Texter"
        Me.Texter_Button.UseVisualStyleBackColor = True
        '
        'IO_Button
        '
        Me.IO_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IO_Button.Location = New System.Drawing.Point(319, 143)
        Me.IO_Button.Name = "IO_Button"
        Me.IO_Button.Size = New System.Drawing.Size(102, 52)
        Me.IO_Button.TabIndex = 4
        Me.IO_Button.Text = "I/O-setup"
        Me.IO_Button.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(46, 98)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(102, 52)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(781, 481)
        Me.ShapeContainer1.TabIndex = 6
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(427, 212)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(334, 165)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(491, 24)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(253, 176)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(519, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 52)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Nuvarande Bildupplösning"
        '
        'BU_Label
        '
        Me.BU_Label.AutoSize = True
        Me.BU_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BU_Label.Location = New System.Drawing.Point(519, 125)
        Me.BU_Label.Name = "BU_Label"
        Me.BU_Label.Size = New System.Drawing.Size(114, 25)
        Me.BU_Label.TabIndex = 8
        Me.BU_Label.Text = "BU_Label"
        Me.BU_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(525, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 25)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Konfigurering"
        '
        'Default_återställ_Button
        '
        Me.Default_återställ_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Default_återställ_Button.Location = New System.Drawing.Point(465, 260)
        Me.Default_återställ_Button.Name = "Default_återställ_Button"
        Me.Default_återställ_Button.Size = New System.Drawing.Size(82, 39)
        Me.Default_återställ_Button.TabIndex = 10
        Me.Default_återställ_Button.Text = "Återställ"
        Me.Default_återställ_Button.UseVisualStyleBackColor = True
        '
        'Ny_Button
        '
        Me.Ny_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ny_Button.Location = New System.Drawing.Point(633, 260)
        Me.Ny_Button.Name = "Ny_Button"
        Me.Ny_Button.Size = New System.Drawing.Size(82, 39)
        Me.Ny_Button.TabIndex = 11
        Me.Ny_Button.Text = "Ny"
        Me.Ny_Button.UseVisualStyleBackColor = True
        '
        'Konfig_CheckBox
        '
        Me.Konfig_CheckBox.AutoSize = True
        Me.Konfig_CheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Konfig_CheckBox.Location = New System.Drawing.Point(461, 339)
        Me.Konfig_CheckBox.Name = "Konfig_CheckBox"
        Me.Konfig_CheckBox.Size = New System.Drawing.Size(250, 22)
        Me.Konfig_CheckBox.TabIndex = 12
        Me.Konfig_CheckBox.Text = "Konfigureringsknappar Öppna"
        Me.Konfig_CheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AskBeforeSaveCheckBox)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.InfoTimeTextBox)
        Me.GroupBox1.Controls.Add(Me.ShowKonfigInfoCheckBox)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 214)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(283, 144)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Hämta/Spara Konfigurering"
        '
        'AskBeforeSaveCheckBox
        '
        Me.AskBeforeSaveCheckBox.AutoSize = True
        Me.AskBeforeSaveCheckBox.Location = New System.Drawing.Point(30, 97)
        Me.AskBeforeSaveCheckBox.Name = "AskBeforeSaveCheckBox"
        Me.AskBeforeSaveCheckBox.Size = New System.Drawing.Size(165, 17)
        Me.AskBeforeSaveCheckBox.TabIndex = 3
        Me.AskBeforeSaveCheckBox.Text = "Ställ fråga när fil skall sparas. "
        Me.AskBeforeSaveCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Visningstid [S] "
        '
        'InfoTimeTextBox
        '
        Me.InfoTimeTextBox.Location = New System.Drawing.Point(113, 46)
        Me.InfoTimeTextBox.Name = "InfoTimeTextBox"
        Me.InfoTimeTextBox.Size = New System.Drawing.Size(41, 20)
        Me.InfoTimeTextBox.TabIndex = 1
        Me.InfoTimeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ShowKonfigInfoCheckBox
        '
        Me.ShowKonfigInfoCheckBox.AutoSize = True
        Me.ShowKonfigInfoCheckBox.Location = New System.Drawing.Point(30, 23)
        Me.ShowKonfigInfoCheckBox.Name = "ShowKonfigInfoCheckBox"
        Me.ShowKonfigInfoCheckBox.Size = New System.Drawing.Size(233, 17)
        Me.ShowKonfigInfoCheckBox.TabIndex = 0
        Me.ShowKonfigInfoCheckBox.Text = "Visa meddelande när man hämtar/sparar fil. "
        Me.ShowKonfigInfoCheckBox.UseVisualStyleBackColor = True
        '
        'ABOffCheckBox
        '
        Me.ABOffCheckBox.AutoSize = True
        Me.ABOffCheckBox.Location = New System.Drawing.Point(4, 380)
        Me.ABOffCheckBox.Name = "ABOffCheckBox"
        Me.ABOffCheckBox.Size = New System.Drawing.Size(417, 17)
        Me.ABOffCheckBox.TabIndex = 23
        Me.ABOffCheckBox.Text = "Nollställ alla A(..) och B(..) när programmet stoppas, eller övergång till konfig" & _
    "urering. "
        Me.ABOffCheckBox.UseVisualStyleBackColor = True
        '
        'LinTableResolutionTextBox
        '
        Me.LinTableResolutionTextBox.Location = New System.Drawing.Point(46, 449)
        Me.LinTableResolutionTextBox.Name = "LinTableResolutionTextBox"
        Me.LinTableResolutionTextBox.Size = New System.Drawing.Size(41, 20)
        Me.LinTableResolutionTextBox.TabIndex = 4
        Me.LinTableResolutionTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(43, 433)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Upplösning Lineariseringtabeller."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(458, 402)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Uppstartsbild"
        '
        'StartPageComboBox
        '
        Me.StartPageComboBox.FormattingEnabled = True
        Me.StartPageComboBox.Location = New System.Drawing.Point(461, 425)
        Me.StartPageComboBox.Name = "StartPageComboBox"
        Me.StartPageComboBox.Size = New System.Drawing.Size(120, 21)
        Me.StartPageComboBox.TabIndex = 27
        '
        'InställningarFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 481)
        Me.Controls.Add(Me.StartPageComboBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LinTableResolutionTextBox)
        Me.Controls.Add(Me.ABOffCheckBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Konfig_CheckBox)
        Me.Controls.Add(Me.Ny_Button)
        Me.Controls.Add(Me.Default_återställ_Button)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BU_Label)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.IO_Button)
        Me.Controls.Add(Me.Texter_Button)
        Me.Controls.Add(Me.Storlek_Button)
        Me.Controls.Add(Me.PID_Test_Button)
        Me.Controls.Add(Me.Tid_Button)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "InställningarFormulär"
        Me.Text = "Inställningar"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tid_Button As System.Windows.Forms.Button
    Friend WithEvents PID_Test_Button As System.Windows.Forms.Button
    Friend WithEvents Storlek_Button As System.Windows.Forms.Button
    Friend WithEvents Texter_Button As System.Windows.Forms.Button
    Friend WithEvents IO_Button As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BU_Label As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Default_återställ_Button As System.Windows.Forms.Button
    Friend WithEvents Ny_Button As System.Windows.Forms.Button
    Friend WithEvents Konfig_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents InfoTimeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowKonfigInfoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AskBeforeSaveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ABOffCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LinTableResolutionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents StartPageComboBox As System.Windows.Forms.ComboBox
End Class
