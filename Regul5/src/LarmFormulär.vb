Option Strict Off
Option Explicit On

''' <summary>
''' The alarm window (Larmfönster). DataGridView1 has one row per Larmlista slot with the columns
''' time, circuit and text, which LarmHantering.SkrivLarmLista writes and colours. Placement, font,
''' colours and row height come from the settings LarmInstForm edits; a window moved or resized by
''' the user stores its area back through StoreLarmArea.
''' </summary>
Public Class LarmFormulär

    ''' <summary>
    ''' Gridhöjd is the space in pixels added to the font height of each row. With auto_size the
    ''' window height is fitted to the header and all NumberOfGridRows rows. The main window owns the
    ''' alarm window, so it stays in front of it.
    ''' </summary>
    Private Sub LarmFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = HuvudFormulär
        LarmHantering.SetSizeAndPosition()
        DataGridView1.Font = LarmHantering.LarmFont
        DataGridView1.ColumnHeadersDefaultCellStyle.Font = LarmHantering.LarmFont
        DataGridView1.DefaultCellStyle.Font = LarmHantering.LarmFont
        DataGridView1.BackgroundColor = LarmHantering.Color_Bg
        DataGridView1.DefaultCellStyle.BackColor = LarmHantering.Color_Bg
        DataGridView1.DefaultCellStyle.SelectionBackColor = LarmHantering.Color_Bg
        DataGridView1.GridColor = LarmHantering.Color_Rn
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView1.RowTemplate.Height = LarmHantering.LarmFont.Height + LarmHantering.Gridhöjd
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add(LarmHantering.NumberOfGridRows)
        If LarmHantering.auto_size Then
            Me.ClientSize = New Size(Me.ClientSize.Width, DataGridView1.ColumnHeadersHeight + _
                LarmHantering.NumberOfGridRows * DataGridView1.RowTemplate.Height + 3)
        End If
    End Sub

    Private Sub LarmFormulär_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        DataGridView1.ClearSelection()
        LarmHantering.SkrivLarmLista()
    End Sub

    Private Sub LarmFormulär_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        LarmHantering.LarmRutaArea.StoreLarmArea(BasicInfo.VBild, Me)
    End Sub

    Private Sub LarmFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        LarmHantering.LarmRutaArea.StoreLarmArea(BasicInfo.VBild, Me)
    End Sub

End Class
