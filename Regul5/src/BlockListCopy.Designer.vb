Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlockListCopyFormulär
    Inherits System.Windows.Forms.Form

    'Dispose åsidosätter Dispose för att rensa komponentlistan.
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

    'OBS: följande procedur krävs av Windows Formulärdesigner
    'Den kan ändras med hjälp av Windows Formulärdesigner.  
    'Ändra den inte i kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridViewBlockLista = New System.Windows.Forms.DataGridView()
        Me.CopyInfoLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.ReplaceRadioButton = New System.Windows.Forms.RadioButton()
        Me.InsertRadioButton = New System.Windows.Forms.RadioButton()
        Me.RestoreButton = New System.Windows.Forms.Button()
        CType(Me.DataGridViewBlockLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridViewBlockLista
        '
        Me.DataGridViewBlockLista.AllowUserToAddRows = False
        Me.DataGridViewBlockLista.AllowUserToResizeRows = False
        Me.DataGridViewBlockLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBlockLista.Location = New System.Drawing.Point(13, 13)
        Me.DataGridViewBlockLista.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridViewBlockLista.Name = "DataGridViewBlockLista"
        Me.DataGridViewBlockLista.RowHeadersVisible = False
        Me.DataGridViewBlockLista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewBlockLista.Size = New System.Drawing.Size(174, 331)
        Me.DataGridViewBlockLista.TabIndex = 37
        '
        'CopyInfoLabel
        '
        Me.CopyInfoLabel.AutoSize = True
        Me.CopyInfoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyInfoLabel.Location = New System.Drawing.Point(313, 378)
        Me.CopyInfoLabel.Name = "CopyInfoLabel"
        Me.CopyInfoLabel.Size = New System.Drawing.Size(108, 16)
        Me.CopyInfoLabel.TabIndex = 38
        Me.CopyInfoLabel.Text = "CopyInfoLabel"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RestoreButton)
        Me.Panel1.Controls.Add(Me.ApplyButton)
        Me.Panel1.Controls.Add(Me.ReplaceRadioButton)
        Me.Panel1.Controls.Add(Me.InsertRadioButton)
        Me.Panel1.Location = New System.Drawing.Point(13, 355)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(284, 57)
        Me.Panel1.TabIndex = 39
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(101, 14)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(72, 32)
        Me.ApplyButton.TabIndex = 42
        Me.ApplyButton.Text = "Verkställ"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'ReplaceRadioButton
        '
        Me.ReplaceRadioButton.AutoSize = True
        Me.ReplaceRadioButton.Location = New System.Drawing.Point(13, 29)
        Me.ReplaceRadioButton.Name = "ReplaceRadioButton"
        Me.ReplaceRadioButton.Size = New System.Drawing.Size(52, 17)
        Me.ReplaceRadioButton.TabIndex = 41
        Me.ReplaceRadioButton.TabStop = True
        Me.ReplaceRadioButton.Text = "Ersätt"
        Me.ReplaceRadioButton.UseVisualStyleBackColor = True
        '
        'InsertRadioButton
        '
        Me.InsertRadioButton.AutoSize = True
        Me.InsertRadioButton.Location = New System.Drawing.Point(13, 3)
        Me.InsertRadioButton.Name = "InsertRadioButton"
        Me.InsertRadioButton.Size = New System.Drawing.Size(55, 17)
        Me.InsertRadioButton.TabIndex = 40
        Me.InsertRadioButton.TabStop = True
        Me.InsertRadioButton.Text = "Infoga"
        Me.InsertRadioButton.UseVisualStyleBackColor = True
        '
        'RestoreButton
        '
        Me.RestoreButton.Enabled = False
        Me.RestoreButton.Location = New System.Drawing.Point(179, 14)
        Me.RestoreButton.Name = "RestoreButton"
        Me.RestoreButton.Size = New System.Drawing.Size(72, 32)
        Me.RestoreButton.TabIndex = 43
        Me.RestoreButton.Text = "Ångra"
        Me.RestoreButton.UseVisualStyleBackColor = True
        '
        'BlockListCopyFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1340, 424)
        Me.Controls.Add(Me.CopyInfoLabel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridViewBlockLista)
        Me.Name = "BlockListCopyFormulär"
        Me.Text = "Kopiering av rader. Markera de rader som skall kopieras till en annan plats."
        CType(Me.DataGridViewBlockLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewBlockLista As System.Windows.Forms.DataGridView
    Friend WithEvents CopyInfoLabel As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ReplaceRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents InsertRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents RestoreButton As System.Windows.Forms.Button
End Class
