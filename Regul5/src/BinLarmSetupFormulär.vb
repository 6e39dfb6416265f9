Public Class BinLarmSetupFormulär
    ''' <summary>
    ''' One-based number of the row last clicked (e.RowIndex + 1), used as the index into BinLarm; a
    ''' click on the header row gives 0, which disables the delete button.
    ''' </summary>
    Dim CurrentIndex As Integer
    ''' <summary>
    ''' Working copy of the alarm setup that all edits go to; the shared LarmHantering is replaced
    ''' only when OK passes the check. BinLarm is used from index 1 to NumberOfBinAlarms, so grid
    ''' row r maps to BinLarm(r + 1).
    ''' </summary>
    Dim TempLarmHantering As New ClassLarmHantering
    Dim NormalFont As New System.Drawing.Font("Arial", 10, FontStyle.Bold)

    ''' <summary>
    ''' Closing without copying back leaves LarmHantering unchanged, so every edit made in this form
    ''' is dropped.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim StrIndex As Integer
        ' Grid text is pulled into the working copy first, so the check below sees what the
        ' operator typed and not the values from when the form opened.
        StoreAlarmList()
        StrIndex = BinLarmCheck()
        ' BinLarmCheck returns 0 when every row passes, otherwise the number of the failing row to
        ' show in the message.
        If StrIndex > 0 Then
            MsgBox("Rad " & Str(StrIndex) & " felaktig")
        Else
            ' A serialized clone is stored rather than the working copy itself, so LarmHantering
            ' shares no alarm objects with this form once it is disposed.
            LarmHantering = DirectCast(BasicMethod.CloneViaSerialization(TempLarmHantering), ClassLarmHantering)
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub StoreAlarmList()
        Dim BIndexstr As String

        For i As Integer = 1 To TempLarmHantering.NumberOfBinAlarms
            ' The number is taken from the column 1 text, such as "B(12)". When no digits come
            ' back, the existing BIndex is kept, so a row still showing "B(..)" stays at 0.
            BIndexstr = BasicMethod.GetNumericInt(DataGridView1.Rows(i - 1).Cells(1).Value.ToString)
            If Len(BIndexstr) > 0 Then TempLarmHantering.BinLarm(i).BIndex = BIndexstr
            ' Column 0 holds only the row number and is never read back.
            TempLarmHantering.BinLarm(i).LarmText = DataGridView1.Rows(i - 1).Cells(2).Value
            TempLarmHantering.BinLarm(i).Kommentar = DataGridView1.Rows(i - 1).Cells(3).Value
        Next
    End Sub

    Private Sub BinLarmSetupFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form edits a clone, so nothing reaches LarmHantering until OK.
        TempLarmHantering = DirectCast(BasicMethod.CloneViaSerialization(LarmHantering), ClassLarmHantering)
        If TempLarmHantering.NumberOfBinAlarms > 0 Then
        End If
        TxtEdit.SelectionAlignment = HorizontalAlignment.Center
        SetupDataGridView(TempLarmHantering.NumberOfBinAlarms)
    End Sub

    Private Sub SetupDataGridView(ByVal NumberOfAlarms As Integer)
        Dim CellStyle As New DataGridViewCellStyle
        'Add the rows.
        DataGridView1.RowCount = NumberOfAlarms
        DataGridView1.ColumnCount = 4
        DataGridView1.Columns(0).Width = 30
        DataGridView1.Columns(1).Width = 60
        ' The four widths add up to 30 + 60 + 193 + 183 = 466 pixels, which fits inside the
        ' 471-pixel grid.
        DataGridView1.Columns(2).Width = 193
        DataGridView1.Columns(3).Width = 183

        CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns(1).DefaultCellStyle = CellStyle

        ' Sorting is turned off because rows must stay in BinLarm order; StoreAlarmList and
        ' DeleteLineButton_Click map row r to alarm r + 1.
        For Each col In DataGridView1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridView1.Columns(0).HeaderText = ""
        DataGridView1.Columns(1).HeaderText = "B(..)"
        DataGridView1.Columns(2).HeaderText = "Larmtext"
        DataGridView1.Columns(3).HeaderText = "Kommentar"
        TxtEdit.Font = NormalFont
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        For Each col As DataGridViewColumn In DataGridView1.Columns
            ' Column 0 is read-only because PopulateForm writes the row numbers into it.
            If col.Index = 0 Then col.ReadOnly = True
        Next
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Rewrites every row from TempLarmHantering, so any grid text that has not been stored yet is
    ''' overwritten. The grid must already have NumberOfBinAlarms rows.
    ''' </summary>
    Private Sub PopulateForm()
        If TempLarmHantering.NumberOfBinAlarms = 0 Then
            NoAlarmsLabel.Text = "Inga Binära larm konfigurerade." & vbNewLine & _
                                 "Klicka på Lägg till för att skapa ett nytt larm."
            NoAlarmsLabel.Visible = True
            SetDeleteButtonStatus(0)
        Else
            NoAlarmsLabel.Visible = False
        End If
        For i As Integer = 1 To TempLarmHantering.NumberOfBinAlarms
            Dim BI As Integer
            DataGridView1.Rows(i - 1).Cells(0).Value = Str(i)
            BI = TempLarmHantering.BinLarm(i).BIndex
            ' A BIndex of 0 means no flag is chosen yet and is shown as the "B(..)" placeholder.
            If BI = 0 Then
                DataGridView1.Rows(i - 1).Cells(1).Value = "B(..)"
            Else
                ' Str puts a leading space before positive numbers, and Trim removes it: 12
                ' becomes "B(12)".
                DataGridView1.Rows(i - 1).Cells(1).Value = "B(" & Trim(Str(BI)) & ")"
            End If
            DataGridView1.Rows(i - 1).Cells(2).Value = TempLarmHantering.BinLarm(i).LarmText
            DataGridView1.Rows(i - 1).Cells(3).Value = TempLarmHantering.BinLarm(i).Kommentar
            DataGridView1.Rows(i - 1).DefaultCellStyle.Font = NormalFont

        Next
    End Sub

    ''' <summary>
    ''' Refreshes only the number and B columns, so a value typed in TxtEdit shows in the grid while
    ''' unsaved text in columns 2 and 3 is left alone.
    ''' </summary>
    Private Sub WriteBColumn()
        For i As Integer = 1 To TempLarmHantering.NumberOfBinAlarms
            Dim BI As Integer
            DataGridView1.Rows(i - 1).Cells(0).Value = Str(i)
            BI = TempLarmHantering.BinLarm(i).BIndex
            If BI = 0 Then
                DataGridView1.Rows(i - 1).Cells(1).Value = "B(..)"
            Else
                DataGridView1.Rows(i - 1).Cells(1).Value = "B(" & Trim(Str(BI)) & ")"
            End If
        Next
    End Sub

    Private Sub AddRowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRowButton.Click
        TxtEdit.Visible = False
        ' Typed text is stored before PopulateForm rewrites all rows from the data.
        StoreAlarmList()
        ' The grid row is added before PopulateForm runs, because PopulateForm writes to row
        ' NumberOfBinAlarms - 1.
        DataGridView1.Rows.Add()
        TempLarmHantering.NumberOfBinAlarms += 1
        ' ReDim Preserve keeps slots 1 to N - 1. The new slot N gets a default ClassBinLarm, so it
        ' shows "B(..)" and "Larmtext".
        ReDim Preserve TempLarmHantering.BinLarm(TempLarmHantering.NumberOfBinAlarms)
        TempLarmHantering.BinLarm(TempLarmHantering.NumberOfBinAlarms) = New ClassBinLarm
        PopulateForm()
    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Dim CellString As String
        Dim FrameRect As Rectangle
        CurrentIndex = e.RowIndex + 1
        ' Only the B column gets the overlay editor; the other columns are edited directly in the
        ' grid.
        If e.ColumnIndex = 1 And e.RowIndex >= 0 Then
            CellString = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString()
            FrameRect = DataGridView1.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            PlaceEditTextBox(FrameRect, CellString)
        End If
        SetDeleteButtonStatus(CurrentIndex)
    End Sub

    Private Sub DataGridView1_CellMouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        Dim ColNr As Integer
        Dim TipText As String = ""

        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            ColNr = e.ColumnIndex
            ' Sets a general tip for the whole grid; the per-cell text set below is empty for
            ' column 0.
            ToolTip1.SetToolTip(DataGridView1, "Skriv in numret på ett B-värde")
            If ColNr = 1 Then TipText = "Skriv in B-värde som skall aktivera larmet när värdet = True."
            If ColNr = 2 Then TipText = "Skriv in önskad larmtext"
            If ColNr = 3 Then TipText = "Kommentar som visas i kolumnen TYP i larmlistan "
            DataGridView1.Rows(e.RowIndex).Cells(ColNr).ToolTipText = TipText
        End If
    End Sub

    Private Sub PlaceEditTextBox(ByVal CellRect As Drawing.Rectangle, ByVal MyText As String)
        Dim ParantesPos As Drawing.Point
        Dim LeftOffset As Integer = 2
        Dim TopOffset As Integer = 2
        TxtEdit.Width = CellRect.Width - 1
        TxtEdit.Height = CellRect.Height - 1
        ' The cell rectangle is relative to the grid, while TxtEdit sits on the form, so the
        ' grid's location is added to line the box up over the cell.
        TxtEdit.Left = CellRect.Left + DataGridView1.Location.X
        TxtEdit.Top = CellRect.Top + DataGridView1.Location.Y
        TxtEdit.Text = MyText
        TxtEdit.Visible = True
        ' GetParanthesisPos returns one-based positions that also work as zero-based start
        ' indexes. For "B(12)", X = 2 and Y = 5, so Select(2, 2) marks "12", and typing replaces
        ' the number.
        ParantesPos = GetParanthesisPos(MyText)
        If ParantesPos.X > 0 And ParantesPos.Y > 0 Then
            ' For "B()" the difference is 1 and nothing is selected. For "B(..)" the ".." is
            ' selected.
            If ParantesPos.Y - ParantesPos.X > 1 Then
                TxtEdit.Select(ParantesPos.X, ParantesPos.Y - ParantesPos.X - 1)
            End If
        End If
        TxtEdit.Focus()
    End Sub

    ''' <summary>
    ''' Returns the one-based positions of the first "(" and ")" in X and Y; either is 0 when that
    ''' bracket is missing.
    ''' </summary>
    Private Function GetParanthesisPos(ByVal MyText As String) As Point
        GetParanthesisPos.X = InStr(MyText, "(")
        GetParanthesisPos.Y = InStr(MyText, ")")
    End Function


    ''' <summary>
    ''' When the overlay loses focus, the BIndex that was stored while typing is shown in the grid.
    ''' </summary>
    Private Sub TxtEdit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEdit.LostFocus
        WriteBColumn()
    End Sub

    ''' <summary>
    ''' Runs on every change, including the text set by PlaceEditTextBox, and writes straight into
    ''' BinLarm(CurrentIndex).
    ''' </summary>
    Private Sub TxtEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtEdit.TextChanged
        Dim RetStr As String
        Dim RetInt As Integer
        RetStr = BasicMethod.GetNumericInt(TxtEdit.Text)
        If Len(RetStr) > 0 Then
            RetInt = RetStr
            ' Text with no digits, or a value of 0, leaves the earlier BIndex in place.
            If RetInt > 0 Then TempLarmHantering.BinLarm(CurrentIndex).BIndex = RetInt
        End If
    End Sub

    Private Sub DataGridView1_ColumnRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnRemoved
        SetDeleteButtonStatus(0)
    End Sub

    Private Sub DeleteLineButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLineButton.Click
        Dim i As Integer
        ' Typed text is stored before PopulateForm rewrites all rows from the data.
        StoreAlarmList()
        If CurrentIndex < TempLarmHantering.NumberOfBinAlarms Then
            ' Moves each later alarm down one slot using a clone. For N = 4 and row 2: slot 2 gets
            ' 3, slot 3 gets 4, and the array is cut to 3.
            For i = CurrentIndex To TempLarmHantering.NumberOfBinAlarms - 1
                TempLarmHantering.BinLarm(i) = DirectCast(BasicMethod.CloneViaSerialization(TempLarmHantering.BinLarm(i + 1)), ClassBinLarm)
            Next
            TempLarmHantering.NumberOfBinAlarms -= 1
            ReDim Preserve TempLarmHantering.BinLarm(TempLarmHantering.NumberOfBinAlarms)

        Else 'sista raden
            TempLarmHantering.NumberOfBinAlarms -= 1
            ReDim Preserve TempLarmHantering.BinLarm(TempLarmHantering.NumberOfBinAlarms)
        End If
        ' Removes the grid's current row, which the earlier click on CurrentIndex made current.
        ' PopulateForm then renumbers column 0.
        DataGridView1.Rows.Remove(DataGridView1.CurrentRow)
        SetDeleteButtonStatus(0)
        PopulateForm()
        TxtEdit.Visible = False
    End Sub

    Sub SetDeleteButtonStatus(ByVal Index As Integer)
        If Index = 0 Then
            DeleteLineButton.Text = "Ta bort rad"
            DeleteLineButton.Enabled = False
        Else
            DeleteLineButton.Text = "Ta bort rad" & Str(CurrentIndex)
            DeleteLineButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Later failures overwrite RetVal, so the highest failing row is returned: if rows 2 and 4
    ''' fail, 4 is reported.
    ''' </summary>
    Private Function BinLarmCheck() As Integer
        Dim RetVal As Integer = 0
        For index As Integer = 1 To TempLarmHantering.NumberOfBinAlarms
            If TempLarmHantering.BinLarm(index).BIndex = 0 Then RetVal = index
            If TempLarmHantering.BinLarm(index).BIndex > RegModul.A.Count Then RetVal = index 'saknar error check för att säkra att BIndex verkligen är flaggvariabel
            ' The "Larmtext" default is not empty, so a new row passes this test; it still fails
            ' the BIndex = 0 test until a flag is entered.
            If TempLarmHantering.BinLarm(index).LarmText = "" Then RetVal = index
        Next
        BinLarmCheck = RetVal
    End Function

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
