''' <summary>
''' Copies the shared lists BlockLista.AInitList and BlockLista.BInitList into two grids, lets the
''' user edit them, and writes the grid contents back into the lists. Load fills both grids, adds
''' one column per subroutine, and then sets column tooltips. Each add and remove first reads its
''' grid back into the list, then changes the list, then rebuilds the grid from the list; losing
''' focus also reads the grid back. The signal number in the last row pressed is remembered, and the
''' remove buttons use it to find the list entry to delete.
''' </summary>
Public Class InitListFormulär
    ''' <summary>
    ''' Column 0 value of the row last pressed in DataGridView1; RemoveARowButton_Click acts on it
    ''' only when it lies in 1..500.
    ''' </summary>
    Dim AIndexSelected As Integer
    Dim BIndexSelected As Integer

    ''' <summary>
    ''' SetToolTips must run after both Populate calls, because it indexes the subroutine columns
    ''' that those calls add to each grid.
    ''' </summary>
    Private Sub InitListFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        PopulateDataGridView1()
        RemoveARowButton.Enabled = False

        DataGridView2.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        PopulateDataGridView2()
        RemoveBRowButton.Enabled = False

        SetToolTips()

    End Sub

    ''' <summary>
    ''' Sets the count label, appends one column per subroutine, sizes the grid to fit its columns,
    ''' then rebuilds every row from BlockLista.AInitList. Column 3 shows the main-program rows that
    ''' use the signal, and column 3+k shows the rows of subroutine k that use it.
    ''' </summary>
    Sub PopulateDataGridView1()
        Dim I, J As Integer
        ' Slot 0 collects the main-program row numbers, and slot k collects those of subroutine k;
        ' the upper bound NumberOfSubs+1 leaves room for every subroutine index.
        Dim RowsTextStrings(BlockLista.NumberOfSubs + 1) As String
        Dim Subindex As Integer
        Dim DataGridColumn As DataGridViewTextBoxColumn


        Dim NoOfAs As Integer = BlockLista.AInitList.Count

        DataGridView1.RowHeadersWidth = 4
        Dim Width As Integer = DataGridView1.RowHeadersWidth + DataGridView1.Columns(0).Width + DataGridView1.Columns(1).Width + DataGridView1.Columns(2).Width + DataGridView1.Columns(3).Width

        ' An empty list disables the grid, so no cell can be pressed and the remove button stays
        ' off until a row is added.
        If NoOfAs > 0 Then
            NoAItemsLabel.Text = "Antal rader i listan " & Str(NoOfAs)
            DataGridView1.Enabled = True
        Else
            NoAItemsLabel.Text = "Det finns inga rader i listan. Klicka på 'Lägg till rad'"
            DataGridView1.Enabled = False
        End If

        'Add Columns for Subs:
        Do While DataGridView1.Columns.Count > 4
            DataGridView1.Columns.RemoveAt(4)
        Loop
        If BlockLista.NumberOfSubs > 0 Then
            For I = 1 To BlockLista.NumberOfSubs
                DataGridColumn = New DataGridViewTextBoxColumn
                DataGridColumn.Width = 60
                DataGridColumn.HeaderText = BlockListaSubs(I).Name & " Rad"
                DataGridColumn.Name = "Sub" & Str(I)
                DataGridColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView1.Columns.Add(DataGridColumn)
                Width = Width + DataGridColumn.Width
            Next

        End If

        ' Example: row headers 4 + 60 + 60 + 300 + 80 = 504; with two subroutines, 504 + 120 =
        ' 624, so the grid becomes 626 wide.
        DataGridView1.Width = Width + 2

        ' Clear the DataGridView to prevent row duplication.
        DataGridView1.Rows.Clear()

        ' Add rows to DataGridView.

        If NoOfAs > 0 Then
            For I = 0 To NoOfAs - 1

                ' Rows were cleared above and are added one at a time, so the new row's index is
                ' always I.
                DataGridView1.Rows.Add()
                DataGridView1.Rows(I).ReadOnly = False

                DataGridView1.Rows(I).Cells(0).Value = BlockLista.AInitList(I).AIndex
                DataGridView1.Rows(I).Cells(1).Value = BlockLista.AInitList(I).Value
                DataGridView1.Rows(I).Cells(2).Value = BlockLista.AInitList(I).Comment

                'Determine the number of rows A is used in a rowtext string:

                BlockForm.CreateRowsForAUsed(BlockLista.AInitList(I).AIndex, 0)
                ' Reads BlockLista.ARowUsedList as left by the CreateRowsForAUsed call just above.
                ' Each entry's SubIndex chooses the column and its RowIndex is appended. Example:
                ' entries (sub 0, row 5), (0, 12) and (2, 7) give column 3 " 5  12 " and column 5
                ' " 7 ", because Str puts a space before non-negative numbers.
                If BlockLista.ARowUsedList.Count > 0 Then
                    With BlockLista
                        ' Resets every slot to Nothing for each signal, so row numbers from the
                        ' previous signal never carry over; in VB, concatenating Nothing acts as
                        ' an empty string.
                        Array.Clear(RowsTextStrings, 0, RowsTextStrings.Length)
                        RowsTextStrings(0) = ""
                        For J = 0 To .ARowUsedList.Count - 1
                            If BlockLista.ARowUsedList(J).SubIndex = 0 Then
                                RowsTextStrings(0) = RowsTextStrings(0) & Str(BlockLista.ARowUsedList(J).RowIndex) & " "
                                DataGridView1.Rows(I).Cells(3).Value = RowsTextStrings(0)
                            Else
                                Subindex = BlockLista.ARowUsedList(J).SubIndex
                                RowsTextStrings(Subindex) = RowsTextStrings(Subindex) & Str(BlockLista.ARowUsedList(J).RowIndex) & " "
                                DataGridView1.Rows(I).Cells(3 + Subindex).Value = RowsTextStrings(Subindex)
                            End If
                        Next

                    End With
                End If
            Next
        End If
        ' Leaves no cell highlighted after the rebuild.
        DataGridView1.ClearSelection()
    End Sub

    Sub ReadDataFromDataGridView1()
        Dim I As Integer
        Dim NoOfRows As Integer = DataGridView1.RowCount
        Dim ToAInitList As StructAInitList


        BlockLista.AInitList.Clear()

        For I = 0 To NoOfRows - 1
            ToAInitList = New StructAInitList(CInt(DataGridView1.Rows(I).Cells(0).Value), CInt(DataGridView1.Rows(I).Cells(1).Value), CStr(DataGridView1.Rows(I).Cells(2).Value))
            BlockLista.AInitList.Add(ToAInitList)
        Next
        BlockLista.AInitListCount = I
    End Sub

    ''' <summary>
    ''' Works like PopulateDataGridView1, but the B grid has no value column. Its fixed columns are
    ''' number, comment and usage rows (0..2), so subroutine k's rows go in column 2+k.
    ''' </summary>
    Sub PopulateDataGridView2()
        Dim I, J As Integer
        Dim RowsTextStrings(BlockLista.NumberOfSubs + 1) As String
        Dim Subindex As Integer
        Dim DataGridColumn As DataGridViewTextBoxColumn

        Dim NoOfBs As Integer = BlockLista.BInitList.Count

        DataGridView2.RowHeadersWidth = 4
        Dim Width As Integer = DataGridView2.RowHeadersWidth + DataGridView2.Columns(0).Width + DataGridView2.Columns(1).Width + DataGridView2.Columns(2).Width

        If NoOfBs > 0 Then
            NoBItemsLabel.Text = "Antal rader i listan " & Str(NoOfBs)
            DataGridView2.Enabled = True
        Else
            NoBItemsLabel.Text = "Det finns inga rader i listan. Klicka på 'Lägg till rad'"
            DataGridView2.Enabled = False
        End If

        'Add Columns for Subs:
        Do While DataGridView2.Columns.Count > 3
            DataGridView2.Columns.RemoveAt(3)
        Loop
        If BlockLista.NumberOfSubs > 0 Then
            For I = 1 To BlockLista.NumberOfSubs
                DataGridColumn = New DataGridViewTextBoxColumn
                DataGridColumn.Width = 60
                DataGridColumn.HeaderText = BlockListaSubs(I).Name & " Rad"
                DataGridColumn.Name = "Sub" & Str(I)
                DataGridColumn.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                DataGridView2.Columns.Add(DataGridColumn)
                Width = Width + DataGridColumn.Width
            Next

        End If

        DataGridView2.Width = Width + 2

        ' Clear the DataGridView to prevent row duplication.
        DataGridView2.Rows.Clear()

        ' Add rows to DataGridView.

        If NoOfBs > 0 Then
            For I = 0 To NoOfBs - 1

                DataGridView2.Rows.Add()
                DataGridView2.Rows(I).ReadOnly = False

                DataGridView2.Rows(I).Cells(0).Value = BlockLista.BInitList(I).BIndex
                DataGridView2.Rows(I).Cells(1).Value = BlockLista.BInitList(I).Comment


                'Determine the number of rows B is used in a rowtext string:

                BlockForm.CreateRowsForBUsed(BlockLista.BInitList(I).BIndex, 0)
                ' Example: BRowUsedList entries (sub 0, row 3) and (1, 8) put " 3 " in column 2
                ' and " 8 " in column 3.
                If BlockLista.BRowUsedList.Count > 0 Then
                    With BlockLista
                        Array.Clear(RowsTextStrings, 0, RowsTextStrings.Length)
                        RowsTextStrings(0) = ""
                        For J = 0 To .BRowUsedList.Count - 1
                            If BlockLista.BRowUsedList(J).SubIndex = 0 Then
                                RowsTextStrings(0) = RowsTextStrings(0) & Str(BlockLista.BRowUsedList(J).RowIndex) & " "
                                DataGridView2.Rows(I).Cells(2).Value = RowsTextStrings(0)
                            Else
                                Subindex = BlockLista.BRowUsedList(J).SubIndex
                                RowsTextStrings(Subindex) = RowsTextStrings(Subindex) & Str(BlockLista.BRowUsedList(J).RowIndex) & " "
                                DataGridView2.Rows(I).Cells(2 + Subindex).Value = RowsTextStrings(Subindex)
                            End If
                        Next

                    End With
                End If
            Next
        End If
        DataGridView2.ClearSelection()

    End Sub

    ''' <summary>
    ''' Rebuilds BInitList from the number and comment columns only; conversion rules and the final
    ''' count are the same as for ReadDataFromDataGridView1.
    ''' </summary>
    Sub ReadDataFromDataGridView2()
        Dim I As Integer
        Dim NoOfRows As Integer = DataGridView2.RowCount
        Dim ToBInitList As StructBInitList


        BlockLista.BInitList.Clear()

        For I = 0 To NoOfRows - 1
            ToBInitList = New StructBInitList(CInt(DataGridView2.Rows(I).Cells(0).Value), CStr(DataGridView2.Rows(I).Cells(1).Value))
            BlockLista.BInitList.Add(ToBInitList)
        Next
        BlockLista.BInitListCount = I

    End Sub

    Sub SetToolTips()
        Dim I As Integer
        Dim myCollection(BlockLista.NumberOfSubs + 3) As DataGridViewColumn
        Dim NumberOfSubs As Integer = BlockLista.NumberOfSubs

        myCollection(0) = DataGridView1.Columns(0)
        myCollection(0).ToolTipText = "Nummer på den A-signal som skall initieras till ett värde, innan blocklistan startar"
        myCollection(1) = DataGridView1.Columns(1)
        myCollection(1).ToolTipText = "Värde som A-Signalen sätts till, innan blocklistan startar"
        myCollection(2) = DataGridView1.Columns(2)
        myCollection(2).ToolTipText = "Egen kommentar."
        myCollection(3) = DataGridView1.Columns(3)
        myCollection(3).ToolTipText = "De rader i blocklistan som använder A-Signalen."

        If NumberOfSubs > 0 Then
            For I = 1 To NumberOfSubs
                myCollection(3 + I) = DataGridView1.Columns(3 + I)
                myCollection(3 + I).ToolTipText = "De rader i subrutin " & BlockListaSubs(I).Name & " som använder A-signalen"
            Next

        End If

        myCollection(0) = DataGridView2.Columns(0)
        myCollection(0).ToolTipText = "Nummer på den B-signal som skall initieras till 1, innan blocklistan startar"
        myCollection(1) = DataGridView2.Columns(1)
        myCollection(1).ToolTipText = "Egen kommentar."
        myCollection(2) = DataGridView2.Columns(2)
        myCollection(2).ToolTipText = "De rader i blocklistan som använder B-Signalen."

        If NumberOfSubs > 0 Then
            For I = 1 To NumberOfSubs
                myCollection(2 + I) = DataGridView2.Columns(2 + I)
                myCollection(2 + I).ToolTipText = "De rader i subrutin " & BlockListaSubs(I).Name & " som använder B-signalen"
            Next

        End If
    End Sub

    ''' <summary>
    ''' Whichever cell is pressed, the signal number is taken from column 0 of that row. A row still
    ''' holding 0 or a number above 500 leaves the remove button disabled.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.RowIndex < 0 Then Exit Sub
        AIndexSelected = CInt(DataGridView1.Rows(e.RowIndex).Cells(0).Value)


        If AIndexSelected > 0 And AIndexSelected <= ClassblockListor.maxA Then

            RemoveARowButton.Enabled = True
        Else
            RemoveARowButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes edits back as soon as the grid loses focus, so the list already holds them when
    ''' another control is used.
    ''' </summary>
    Private Sub DataGridView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.LostFocus
        ReadDataFromDataGridView1()
    End Sub

    ''' <summary>
    ''' The grid is read back first because PopulateDataGridView1 rebuilds from the list, and any
    ''' unsaved cell edits would otherwise be lost. Only the first entry with the selected number is
    ''' removed, so a duplicate entry stays in the list.
    ''' </summary>
    Private Sub RemoveARowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveARowButton.Click
        Dim I As Integer


        ReadDataFromDataGridView1()

        If AIndexSelected > 0 And AIndexSelected <= ClassblockListor.maxA Then

            For I = 0 To BlockLista.AInitList.Count - 1
                If BlockLista.AInitList(I).AIndex = AIndexSelected Then
                    BlockLista.AInitList.RemoveAt(I)
                    Exit For
                End If
            Next

        End If

        PopulateDataGridView1()
        ' The rebuilt grid has no selection, so removing again needs a new mouse-down on a row.
        RemoveARowButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Saves current edits, appends a default entry, and rebuilds the grid; the rebuild also
    ''' enables the grid if the list was empty before.
    ''' </summary>
    Private Sub AddARowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddARowButton.Click
        Dim A As StructAInitList = New StructAInitList

        ReadDataFromDataGridView1()
        BlockLista.AInitList.Add(A)
        PopulateDataGridView1()
    End Sub

    ''' <summary>
    ''' Same sequence as AddARowButton_Click, applied to BInitList and DataGridView2.
    ''' </summary>
    Private Sub AddBRowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBRowButton.Click
        Dim B As StructBInitList = New StructBInitList

        ReadDataFromDataGridView2()
        BlockLista.BInitList.Add(B)
        PopulateDataGridView2()
    End Sub

    ''' <summary>
    ''' Same save, remove-first-match and rebuild sequence as RemoveARowButton_Click, using
    ''' BIndexSelected.
    ''' </summary>
    Private Sub RemoveBRowButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveBRowButton.Click
        Dim I As Integer


        ReadDataFromDataGridView2()


        If BIndexSelected > 0 And BIndexSelected <= ClassblockListor.maxB Then

            For I = 0 To BlockLista.BInitList.Count - 1
                If BlockLista.BInitList(I).BIndex = BIndexSelected Then
                    BlockLista.BInitList.RemoveAt(I)
                    Exit For
                End If
            Next

        End If

        PopulateDataGridView2()

        RemoveBRowButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Sets BIndexSelected from column 0 of the pressed row and enables removal only for numbers
    ''' 1..500.
    ''' </summary>
    Private Sub DataGridView2_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView2.CellMouseDown
        If e.RowIndex < 0 Then Exit Sub
        BIndexSelected = CInt(DataGridView2.Rows(e.RowIndex).Cells(0).Value)


        If BIndexSelected > 0 And BIndexSelected <= ClassblockListor.maxB Then

            RemoveBRowButton.Enabled = True
        Else
            RemoveBRowButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps BInitList in step with grid edits once the grid loses focus.
    ''' </summary>
    Private Sub DataGridView2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.LostFocus
        ReadDataFromDataGridView2()
    End Sub

    ''' <summary>
    ''' A value the cell can't hold (e.g. "abc" as a start value) is turned away: the cell gets its
    ''' old value back and leaves edit mode, so a later rebuild of the grid finds no open edit.
    ''' </summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError, DataGridView2.DataError
        Beep()
        CType(sender, DataGridView).CancelEdit()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub


End Class
