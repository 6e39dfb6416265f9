' Builds a fixed-size window that lists graphic objects in a read-only nine-column grid. Around
' the grid sit buttons for closing, editing, deleting, adding and copying objects, plus printing
' and previewing, buttons for images and sounds, and a group box for copying to another picture.
' The constructor runs InitializeComponent, which creates every control, suspends layout, sets
' properties, adds the controls to their containers and then calls EndInit and ResumeLayout.
' ControlBox is off, so the title bar has no close button and CloseButton is the visible way out.
' The fields at the end start at their default values and are not set here.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calling InitializeComponent here means every control, the nine grid columns and the resize
    ''' component exist before any other code in the class uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is still disposed if disposing the component
        ' container throws.
        Try
            ' The container holds only the components created with Me.components: BlinkTimer,
            ' NetResize1 and ToolTip1. It is disposed only on an explicit Dispose call (disposing
            ' True), not from the finalizer. Controls in Me.Controls are disposed by the base
            ' class.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GrafikListaFormulär))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BlinkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.NumberOfGrafikObjectsLabel = New System.Windows.Forms.Label()
        Me.NumberOfSoundObjectsLabel = New System.Windows.Forms.Label()
        Me.NetResize1 = New Softgroup.NetResize.NetResize(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PrintButton = New System.Windows.Forms.Button()
        Me.PreViewButton = New System.Windows.Forms.Button()
        Me.MyPrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.CopyButton = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ImagesButton = New System.Windows.Forms.Button()
        Me.SoundsButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CopyToOtherListButton = New System.Windows.Forms.Button()
        Me.CopyToPageComboBox = New System.Windows.Forms.ComboBox()
        Me.CopyGroupBox = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColumnGrafikTyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnX_Position = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnY_Position = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSignalTyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSignal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdRateCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnFilnamn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnKommentar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.CopyGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlinkTimer
        '
        Me.BlinkTimer.Interval = 400
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 386)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(514, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "label2"
        '
        'DeleteButton
        '
        Me.DeleteButton.Location = New System.Drawing.Point(652, 388)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(68, 24)
        Me.DeleteButton.TabIndex = 5
        Me.DeleteButton.Text = "Ta bort"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Location = New System.Drawing.Point(578, 388)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(68, 24)
        Me.EditButton.TabIndex = 6
        Me.EditButton.Text = "Editera"
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(504, 389)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(68, 24)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Text = "Stäng"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(578, 418)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(142, 24)
        Me.AddButton.TabIndex = 14
        Me.AddButton.Text = "Lägg till objekt"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'NumberOfGrafikObjectsLabel
        '
        Me.NumberOfGrafikObjectsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberOfGrafikObjectsLabel.Location = New System.Drawing.Point(12, 441)
        Me.NumberOfGrafikObjectsLabel.Name = "NumberOfGrafikObjectsLabel"
        Me.NumberOfGrafikObjectsLabel.Size = New System.Drawing.Size(244, 20)
        Me.NumberOfGrafikObjectsLabel.TabIndex = 15
        Me.NumberOfGrafikObjectsLabel.Text = "NumberOfGrafikObjectsLabel"
        '
        'NumberOfSoundObjectsLabel
        '
        Me.NumberOfSoundObjectsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberOfSoundObjectsLabel.Location = New System.Drawing.Point(12, 472)
        Me.NumberOfSoundObjectsLabel.Name = "NumberOfSoundObjectsLabel"
        Me.NumberOfSoundObjectsLabel.Size = New System.Drawing.Size(247, 20)
        Me.NumberOfSoundObjectsLabel.TabIndex = 16
        Me.NumberOfSoundObjectsLabel.Text = "NumberOfSoundObjectsLabel"
        '
        'NetResize1
        '
        Me.NetResize1.ParentControl = Me
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnGrafikTyp, Me.ColumnX_Position, Me.ColumnY_Position, Me.ColumnSignalTyp, Me.ColumnSignal, Me.ColumnTag, Me.UpdRateCol, Me.ColumnFilnamn, Me.ColumnKommentar})
        Me.DataGridView1.Location = New System.Drawing.Point(20, 21)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(975, 349)
        Me.DataGridView1.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(302, 462)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(326, 26)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Label1"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PrintButton)
        Me.Panel1.Controls.Add(Me.PreViewButton)
        Me.Panel1.Location = New System.Drawing.Point(738, 376)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 51)
        Me.Panel1.TabIndex = 19
        '
        'PrintButton
        '
        Me.PrintButton.Location = New System.Drawing.Point(12, 12)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(68, 24)
        Me.PrintButton.TabIndex = 21
        Me.PrintButton.Text = "Skriv Ut"
        Me.PrintButton.UseVisualStyleBackColor = True
        '
        'PreViewButton
        '
        Me.PreViewButton.Location = New System.Drawing.Point(86, 12)
        Me.PreViewButton.Name = "PreViewButton"
        Me.PreViewButton.Size = New System.Drawing.Size(104, 24)
        Me.PreViewButton.TabIndex = 20
        Me.PreViewButton.Text = "Förhandsgranska"
        Me.PreViewButton.UseVisualStyleBackColor = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'CopyButton
        '
        Me.CopyButton.Location = New System.Drawing.Point(578, 448)
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Size = New System.Drawing.Size(142, 24)
        Me.CopyButton.TabIndex = 20
        Me.CopyButton.Text = "Kopiera Objekt"
        Me.CopyButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.ImagesButton)
        Me.Panel2.Controls.Add(Me.SoundsButton)
        Me.Panel2.Location = New System.Drawing.Point(738, 433)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(207, 66)
        Me.Panel2.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(181, 19)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Tillgängliga filer"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImagesButton
        '
        Me.ImagesButton.Location = New System.Drawing.Point(12, 30)
        Me.ImagesButton.Name = "ImagesButton"
        Me.ImagesButton.Size = New System.Drawing.Size(68, 24)
        Me.ImagesButton.TabIndex = 21
        Me.ImagesButton.Text = "Bilder"
        Me.ImagesButton.UseVisualStyleBackColor = True
        '
        'SoundsButton
        '
        Me.SoundsButton.Location = New System.Drawing.Point(122, 28)
        Me.SoundsButton.Name = "SoundsButton"
        Me.SoundsButton.Size = New System.Drawing.Size(68, 24)
        Me.SoundsButton.TabIndex = 20
        Me.SoundsButton.Text = "Ljud"
        Me.SoundsButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 418)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(447, 20)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Högerklicka på en rad för att dölja ett grafikobjekt"
        '
        'CopyToOtherListButton
        '
        Me.CopyToOtherListButton.Location = New System.Drawing.Point(132, 13)
        Me.CopyToOtherListButton.Name = "CopyToOtherListButton"
        Me.CopyToOtherListButton.Size = New System.Drawing.Size(129, 39)
        Me.CopyToOtherListButton.TabIndex = 24
        Me.CopyToOtherListButton.Text = "Kopiera Objekt"
        Me.CopyToOtherListButton.UseVisualStyleBackColor = True
        '
        'CopyToPageComboBox
        '
        Me.CopyToPageComboBox.FormattingEnabled = True
        Me.CopyToPageComboBox.Location = New System.Drawing.Point(6, 19)
        Me.CopyToPageComboBox.Name = "CopyToPageComboBox"
        Me.CopyToPageComboBox.Size = New System.Drawing.Size(120, 21)
        Me.CopyToPageComboBox.TabIndex = 29
        '
        'CopyGroupBox
        '
        Me.CopyGroupBox.Controls.Add(Me.CopyToPageComboBox)
        Me.CopyGroupBox.Controls.Add(Me.CopyToOtherListButton)
        Me.CopyGroupBox.Location = New System.Drawing.Point(453, 478)
        Me.CopyGroupBox.Name = "CopyGroupBox"
        Me.CopyGroupBox.Size = New System.Drawing.Size(267, 58)
        Me.CopyGroupBox.TabIndex = 30
        Me.CopyGroupBox.TabStop = False
        Me.CopyGroupBox.Text = "Kopiera objekt till en annan  bild"
        '
        'ColumnGrafikTyp
        '
        Me.ColumnGrafikTyp.HeaderText = "GrafikTyp"
        Me.ColumnGrafikTyp.Name = "ColumnGrafikTyp"
        Me.ColumnGrafikTyp.ReadOnly = True
        '
        'ColumnX_Position
        '
        Me.ColumnX_Position.HeaderText = "X-Position"
        Me.ColumnX_Position.Name = "ColumnX_Position"
        Me.ColumnX_Position.ReadOnly = True
        '
        'ColumnY_Position
        '
        Me.ColumnY_Position.HeaderText = "Y-Position"
        Me.ColumnY_Position.Name = "ColumnY_Position"
        Me.ColumnY_Position.ReadOnly = True
        '
        'ColumnSignalTyp
        '
        Me.ColumnSignalTyp.HeaderText = "SignalTyp"
        Me.ColumnSignalTyp.Name = "ColumnSignalTyp"
        Me.ColumnSignalTyp.ReadOnly = True
        '
        'ColumnSignal
        '
        Me.ColumnSignal.HeaderText = "Signal"
        Me.ColumnSignal.Name = "ColumnSignal"
        Me.ColumnSignal.ReadOnly = True
        '
        'ColumnTag
        '
        Me.ColumnTag.HeaderText = "Tag"
        Me.ColumnTag.Name = "ColumnTag"
        Me.ColumnTag.ReadOnly = True
        '
        'UpdRateCol
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UpdRateCol.DefaultCellStyle = DataGridViewCellStyle1
        Me.UpdRateCol.HeaderText = "Uppdatering ggr/S"
        Me.UpdRateCol.Name = "UpdRateCol"
        Me.UpdRateCol.ReadOnly = True
        '
        'ColumnFilnamn
        '
        Me.ColumnFilnamn.HeaderText = "Filnamn"
        Me.ColumnFilnamn.Name = "ColumnFilnamn"
        Me.ColumnFilnamn.ReadOnly = True
        '
        'ColumnKommentar
        '
        Me.ColumnKommentar.HeaderText = "Kommentar"
        Me.ColumnKommentar.Name = "ColumnKommentar"
        Me.ColumnKommentar.ReadOnly = True
        '
        'GrafikListaFormulär
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 542)
        Me.ControlBox = False
        Me.Controls.Add(Me.CopyGroupBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.CopyButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.NumberOfSoundObjectsLabel)
        Me.Controls.Add(Me.NumberOfGrafikObjectsLabel)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.EditButton)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.Label2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrafikListaFormulär"
        Me.Text = "GrafikListaFormulär"
        CType(Me.NetResize1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.CopyGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' The 400 ms interval is set, but Enabled is not, so the timer stays stopped until code starts
    ''' it.
    ''' </summary>
    Friend WithEvents BlinkTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Its design-time text is the placeholder "label2", which stays on screen until code assigns
    ''' Text.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    ''' <summary>
    ''' This label and NumberOfSoundObjectsLabel show their own control names as text until code
    ''' replaces it.
    ''' </summary>
    Friend WithEvents NumberOfGrafikObjectsLabel As System.Windows.Forms.Label
    Friend WithEvents NumberOfSoundObjectsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' ParentControl is this form, and the component is created in Me.components, so Dispose
    ''' releases it along with the container.
    ''' </summary>
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    ''' <summary>
    ''' The grid is read-only and users cannot add or delete rows, so rows change only from code.
    ''' Cell indexes 0 to 8 follow the AddRange order: type, X, Y, signal type, signal, tag, update
    ''' rate, file name, comment.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' PrintButton and PreViewButton sit inside this panel, so their locations count from the
    ''' panel's corner, not the form's.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents PreViewButton As System.Windows.Forms.Button
    ''' <summary>
    ''' InitializeComponent does not attach this document to PrintPreviewDialog1, so the dialog's
    ''' Document must be set before a preview can show it.
    ''' </summary>
    Friend WithEvents MyPrintDocument As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' The dialog's icon is read from the form's resource file under the key
    ''' "PrintPreviewDialog1.Icon".
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' This button and CopyToOtherListButton have the same caption, so only their control names
    ''' tell them apart.
    ''' </summary>
    Friend WithEvents CopyButton As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImagesButton As System.Windows.Forms.Button
    Friend WithEvents SoundsButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its TabIndex is 24 and the combo box's is 29, so Tab reaches this button before the combo
    ''' box inside the group.
    ''' </summary>
    Friend WithEvents CopyToOtherListButton As System.Windows.Forms.Button
    ''' <summary>
    ''' TabStop is False, so Tab skips the group box itself while its two child controls still take
    ''' focus.
    ''' </summary>
    Friend WithEvents CopyGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' No items or DropDownStyle are set here, so the box starts empty and accepts typed text.
    ''' </summary>
    Friend WithEvents CopyToPageComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' No tooltip texts are assigned here, and the container disposes the tooltip in Dispose.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColumnGrafikTyp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnX_Position As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnY_Position As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSignalTyp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSignal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTag As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the only column with its own cell style, which centres the values at cell index 6.
    ''' </summary>
    Friend WithEvents UpdRateCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnFilnamn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnKommentar As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This Public field stays Nothing until it is assigned.
    ''' </summary>
    Public MyDataGridViewPrinter As ClassDataGridViewPrinter

    ''' <summary>
    ''' The signal type is held as an Integer, while its display form is kept separately in
    ''' SigTypText.
    ''' </summary>
    Dim SigTyp As Integer
    Dim SigTypText As String
    Dim SigNummerText As String
    Dim UpdRateText As String
    Dim FileNameText As String
    Dim KommentarText As String
    Dim GrafikTyp As String
    ''' <summary>
    ''' The array is declared without bounds and stays Nothing until it is assigned or ReDim'd.
    ''' </summary>
    Dim Index() As Integer
    ''' <summary>
    ''' RowIndex and ItemIndex start at 0, which is also the index of the first grid row.
    ''' </summary>
    Dim RowIndex As Integer
    Dim ItemIndex As Integer
    ''' <summary>
    ''' ObjectTag is the only Public field in this block; the Dim fields around it are private to
    ''' the form.
    ''' </summary>
    Public ObjectTag As Integer
    ''' <summary>
    ''' The field starts False and sits alongside BlinkTimer.
    ''' </summary>
    Dim BlinkStatus As Boolean
    Dim SelectGrafikTypForm As System.Windows.Forms.Form
    ''' <summary>
    ''' The count starts at 0.
    ''' </summary>
    Dim AntalObjekt As Integer
    ''' <summary>
    ''' No font is created here, so MyFont is Nothing until it is assigned.
    ''' </summary>
    Dim MyFont As System.Drawing.Font

End Class
