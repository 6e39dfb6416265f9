Imports System.Windows.Forms


Public Class BlockListCopyFormulär

    ''' <summary>
    ''' Index of the list the selected rows come from, 0 for the main block list or a subroutine
    ''' number; the selection handlers set it and CopyAndReplace reads it through CInt.
    ''' </summary>
    Public SubSourceIndex
    ''' <summary>
    ''' Index of the list that receives the rows, 0 for the main block list; fixed by the
    ''' constructor and used for the window title, the messages, the edit and the refresh on close.
    ''' </summary>
    Public SubDestinationIndex As Integer
    ''' <summary>
    ''' One-based row in the destination list where the copied rows start; in insert mode they go
    ''' before this row, in replace mode the overwrite starts at it.
    ''' </summary>
    Private BlockRowDestination As Integer     'destination block row
    ''' <summary>
    ''' Grids for the subroutine lists, created at run time. Slots 1 to NumberOfSubs are used and
    ''' slot 0 stays empty; the array stays Nothing when there are no subroutines.
    ''' </summary>
    Private DatagridViewSub() As DataGridView
    ''' <summary>
    ''' Number of rows currently selected in the source grid, shared between the selection handlers
    ''' and ApplyButton_Click.
    ''' </summary>
    Private SelectedRowCount As Integer
    ''' <summary>
    ''' One-based list row of the first row to copy; the copy always takes SelectedRowCount
    ''' consecutive rows from here.
    ''' </summary>
    Private SourceStartRow As Integer
    Private Const DGWidth = 170
    ''' <summary>
    ''' False until Load has filled every grid, so the SelectionChanged events raised while the
    ''' grids are built and cleared show no message and leave ApplyButton disabled.
    ''' </summary>
    Private Ready As Boolean = False
    ''' <summary>
    ''' Mirrors the radio buttons: True inserts before the destination row, False overwrites rows
    ''' starting at it.
    ''' </summary>
    Private InsertMode As Boolean = True
    ''' <summary>
    ''' Deep copy of the main list taken before each Apply. Only one level of undo is kept, because
    ''' every Apply replaces it.
    ''' </summary>
    Private BlockListaBackup As ClassblockListor
    ''' <summary>
    ''' Staging list that CopyAndReplace fills with clones of the source rows before anything is
    ''' written to the destination.
    ''' </summary>
    Private BlockListaTemp As ClassblockListor
    Private BlockListaSubroutineTemp As ClassBlocklistaSubroutines
    ''' <summary>
    ''' Per-subroutine deep copies, indexed like BlockListaSubs from 1, taken together with
    ''' BlockListaBackup.
    ''' </summary>
    Private BlockListaSubsBackup() As ClassBlocklistaSubroutines

    ''' <summary>
    ''' On close, the main block form is redrawn so that it shows any copied rows, and its edit box
    ''' is hidden.
    ''' </summary>
    Private Sub BlockListCopyFormulär_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' GetListSize left the bare last used row in NumberOfBlocks; the editors show at least BlocklistMin rows
        RegModul.BlockLista.CalcBlockListsize()
        RegModul.BlockLista.CalcBlockListsizeSub(SubDestinationIndex)
        BlockForm.RefreshDataGridView()
        BlockForm.BTxtEdit.Visible = False
        If Not BlockListaSubrutiner.MySubForm Is Nothing Then

            ' The subroutine form is redrawn only when a subroutine was the destination, because
            ' the dialog writes only to the destination list.
            If SubDestinationIndex > 0 Then
                BlockListaSubrutiner.MySubForm.RefreshDataGridView(SubDestinationIndex)
                BlockListaSubrutiner.MySubForm.BTxtEdit.Visible = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the dialog. List sizes are recalculated first, then the main grid is sized and
    ''' filled, then one grid is created per subroutine. Ready is set last, so that selections
    ''' become active only after everything exists.
    ''' </summary>
    Private Sub BlockListCopyFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SubIndex As Integer

        Dim MyDestination As String, column As Object
        ' Each list's size is recalculated before any grid is sized, because the grid row counts
        ' are taken from the lists.
        RegModul.BlockLista.CalcBlockListsize()
        For SubIndex = 1 To RegModul.BlockLista.NumberOfSubs
            RegModul.BlockLista.CalcBlockListsizeSub(SubIndex)
        Next SubIndex
        ' GetListSize(0) also stores the scanned size in BlockLista.NumberOfBlocks, which the
        ' later loops rely on.
        DataGridViewBlockLista.RowCount = GetListSize(0)
        DataGridViewBlockLista.ColumnCount = 2
        DataGridViewBlockLista.Width = DGWidth
        DataGridViewBlockLista.Columns(0).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewBlockLista.Columns(1).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewBlockLista.MultiSelect = True

        ' Sorting is switched off because grid row N must always stand for list row N; a sorted
        ' grid would make the selected indexes point at the wrong blocks.
        For Each column In Me.DataGridViewBlockLista.Columns
            column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        DataGridViewBlockLista.Columns(0).HeaderText = ""
        DataGridViewBlockLista.Columns(1).HeaderText = "Blocklista"
        DataGridViewBlockLista.ClearSelection()

        ' Index 0 selects the main block list branch of the fill routine.
        PopulateDatagridViewBlocklista(0)
        ' With zero subroutines this returns at once, and every loop that runs 1 To NumberOfSubs
        ' does nothing.
        CreateDatagridViewsSubs(RegModul.BlockLista.NumberOfSubs)
        InsertRadioButton.Checked = True
        ' The window title names the destination, so the user knows where the selected rows will
        ' go.
        If SubDestinationIndex = 0 Then
            MyDestination = "Blocklistan"
        Else
            MyDestination = "Subrutin " & RegModul.BlockListaSubs(SubDestinationIndex).Name
        End If
        Text = "Kopiering av rader. Markera de rader som skall kopieras till " & MyDestination
        ' From here on, the SelectionChanged handlers react to the user's selections.
        Ready = True
        ApplyButton.Enabled = False
    End Sub
    ''' <summary>
    ''' Writes the row number, the row colour and the block type name into each grid row for list
    ''' MySubIndex. It only ever adds rows when the grid is too short and never removes any, so a
    ''' grid that is longer keeps its extra rows.
    ''' </summary>
    Private Sub PopulateDatagridViewBlocklista(ByVal MySubIndex As Integer)            'populates datagridview with values in SubIndex 0 means blocklista
        Dim MyRow As Integer, ListSize As Integer
        ' The scan also writes the list's NumberOfBlocks as a side effect.
        ListSize = GetListSize(MySubIndex)     'this gives number of rows in list
        If MySubIndex = 0 Then
            ' Rows are added one at a time until the grid count equals the list size; the loop is
            ' skipped when the grid already has enough rows.
            If DataGridViewBlockLista.RowCount < ListSize Then
                Do
                    DataGridViewBlockLista.Rows.Add()
                Loop Until DataGridViewBlockLista.RowCount = ListSize
            End If
            ' List rows are one-based and grid rows zero-based, so list row MyRow is shown in grid
            ' row MyRow - 1. Str puts a leading space before a positive number.
            For MyRow = 1 To GetListSize(0)
                DataGridViewBlockLista.Rows(MyRow - 1).Cells(0).Value = Str(MyRow)
                ' Column 0 takes the block's own RowColor, so the grid keeps the colour coding of
                ' the editor.
                DataGridViewBlockLista.Rows(MyRow - 1).Cells(0).Style.BackColor = RegModul.BlockLista.Block(MyRow).RowColor
                DataGridViewBlockLista.Rows(MyRow - 1).Cells(1).Value = RegModul.BlockTyp(RegModul.BlockLista.Block(MyRow).Btyp).Namn
            Next MyRow
        Else
            If DatagridViewSub(MySubIndex).RowCount < ListSize Then
                Do
                    DatagridViewSub(MySubIndex).Rows.Add()
                Loop Until DatagridViewSub(MySubIndex).RowCount = ListSize
            End If
            For MyRow = 1 To GetListSize(MySubIndex)
                DatagridViewSub(MySubIndex).Rows(MyRow - 1).Cells(0).Value = Str(MyRow)
                DatagridViewSub(MySubIndex).Rows(MyRow - 1).Cells(0).Style.BackColor = RegModul.BlockListaSubs(MySubIndex).SubRoutineBlockList.Block(MyRow).RowColor
                DatagridViewSub(MySubIndex).Rows(MyRow - 1).Cells(1).Value = RegModul.BlockTyp(RegModul.BlockListaSubs(MySubIndex).SubRoutineBlockList.Block(MyRow).Btyp).Namn
            Next MyRow
        End If

    End Sub
    ''' <summary>
    ''' Creates one grid per subroutine and lays them out left to right, each one DGWidth wide and
    ''' 10 pixels to the right of the previous grid, with the same top and height as the main grid.
    ''' Each new grid is then hooked to the shared focus and selection handlers.
    ''' </summary>
    Private Sub CreateDatagridViewsSubs(ByVal Size As Integer)
        Dim SubIndex As Integer, ListSize As Integer
        ' Without subroutines no array is allocated; the focus handler checks for Nothing for this
        ' reason.
        If Size = 0 Then Exit Sub
        ' ReDim to Size gives slots 0 to Size, and the loop fills 1 to Size, so array indexes
        ' match the subroutine numbers.
        ReDim DatagridViewSub(Size)
        For SubIndex = 1 To Size
            DatagridViewSub(SubIndex) = New DataGridView
            DatagridViewSub(SubIndex).ColumnCount = 2
            ' The shared handlers read this tag back with CInt to learn which subroutine grid
            ' raised the event; CInt accepts the leading space that Str adds.
            DatagridViewSub(SubIndex).Tag = Str(SubIndex)  'the index of the block list is stored in the tag of the datagrid
            DatagridViewSub(SubIndex).SelectionMode = DataGridViewSelectionMode.FullRowSelect        ' select the entire row on a single click.
            ' The grid is added to the form before its columns and rows are configured.
            Me.Controls.Add(DatagridViewSub(SubIndex))                                  'add the datagridview to the form
            DatagridViewSub(SubIndex).Columns(0).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells          'resize the column width to the contents
            DatagridViewSub(SubIndex).AllowUserToAddRows = False
            DatagridViewSub(SubIndex).AllowUserToResizeRows = False
            DatagridViewSub(SubIndex).RowHeadersVisible = False
            DatagridViewSub(SubIndex).Width = DGWidth
            DatagridViewSub(SubIndex).Columns(1).AutoSizeMode = Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            DatagridViewSub(SubIndex).MultiSelect = True
            ListSize = GetListSize(SubIndex)
            If ListSize > 0 Then
                DatagridViewSub(SubIndex).RowCount = ListSize
            End If
            DatagridViewSub(SubIndex).Columns(0).HeaderText = ""
            DatagridViewSub(SubIndex).Columns(1).HeaderText = RegModul.BlockListaSubs(SubIndex).Name
            For Each column As DataGridViewColumn In DatagridViewSub(SubIndex).Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Position example: the main grid sits at left 13 with width 170, so subroutine 1
            ' starts at 193 and subroutine 2 starts 10 pixels after the right edge of subroutine
            ' 1.
            DatagridViewSub(SubIndex).Top = DataGridViewBlockLista.Top
            DatagridViewSub(SubIndex).Height = DataGridViewBlockLista.Height
            ' Focusing a subroutine grid clears every other grid's selection, so rows can be
            ' selected in only one list at a time.
            AddHandler DatagridViewSub(SubIndex).GotFocus, AddressOf ClearOtherSubDataGridViewSelections
            AddHandler DatagridViewSub(SubIndex).SelectionChanged, AddressOf DataGridViewSub_SelectionChanged
            ' The first subroutine grid is placed relative to the main grid, and every later one
            ' relative to the grid before it.
            If SubIndex = 1 Then
                DatagridViewSub(SubIndex).Left = DataGridViewBlockLista.Right + 10
            Else
                DatagridViewSub(SubIndex).Left = DatagridViewSub(SubIndex - 1).Right + 10
            End If
            DatagridViewSub(SubIndex).ClearSelection()
            PopulateDatagridViewSub(SubIndex)
        Next SubIndex
    End Sub
    ''' <summary>
    ''' Same fill as the subroutine branch of PopulateDatagridViewBlocklista. It also only adds rows
    ''' and never removes them.
    ''' </summary>
    Private Sub PopulateDatagridViewSub(ByVal MySubIndex As Integer)            'populates the subroutine datagridview with values in SubIndex
        Dim MyRow As Integer, ListSize As Integer
        ListSize = GetListSize(MySubIndex)     'this gives number of rows in list

        ' When the grid already holds as many rows as the list, or more, no rows are added.
        If DatagridViewSub(MySubIndex).RowCount < ListSize Then
            Do
                DatagridViewSub(MySubIndex).Rows.Add()
            Loop Until DatagridViewSub(MySubIndex).RowCount = ListSize
        End If
        For MyRow = 1 To ListSize
            DatagridViewSub(MySubIndex).Rows(MyRow - 1).Cells(0).Value = Str(MyRow)
            DatagridViewSub(MySubIndex).Rows(MyRow - 1).Cells(0).Style.BackColor = RegModul.BlockListaSubs(MySubIndex).SubRoutineBlockList.Block(MyRow).RowColor
            DatagridViewSub(MySubIndex).Rows(MyRow - 1).Cells(1).Value = RegModul.BlockTyp(RegModul.BlockListaSubs(MySubIndex).SubRoutineBlockList.Block(MyRow).Btyp).Namn
        Next MyRow

    End Sub
    ''' <summary>
    ''' Returns the highest index whose block has Btyp greater than 0, so empty rows inside the list
    ''' still count. For example, with blocks at 1, 2 and 5 the result is 5, and with no blocks at
    ''' all it is 0. The result is also written to the list's NumberOfBlocks.
    ''' </summary>
    Private Function GetListSize(ByVal MySubIndex As Integer) As Integer
        'determines number of blocks in list or sublist
        Dim ListSize As Integer, Index As Integer

        ListSize = 0
        ' Subroutine lists are scanned from index 0 and the main list from index 1. Either scan
        ' runs to 500, so the block arrays must reach that index.
        If MySubIndex > 0 Then
            ' The scan does not stop at the first empty block; it keeps the last non-empty index
            ' it finds.
            For Index = 0 To 500
                If RegModul.BlockListaSubs(MySubIndex).SubRoutineBlockList.Block(Index).Btyp > 0 Then
                    ListSize = Index
                End If
            Next Index
            ' Later loops such as the backup, restore and insert shift read this stored count.
            RegModul.BlockListaSubs(MySubIndex).SubRoutineBlockList.NumberOfBlocks = ListSize
            Return (ListSize)
        Else
            For Index = 1 To 500
                If RegModul.BlockLista.Block(Index).Btyp > 0 Then
                    ListSize = Index
                End If
            Next Index
            RegModul.BlockLista.NumberOfBlocks = ListSize
            Return (ListSize)

        End If
    End Function
    ''' <summary>
    ''' The caller passes the destination list (0 for the main list) and the one-based destination
    ''' row. Both are stored before Load reads them.
    ''' </summary>
    Public Sub New(ByVal MySubDestination As Integer, ByVal MyBlockRow As Integer)

        ' Detta anrop krävs av Windows Formulärdesigner.
        Ready = False
        InsertMode = True
        InitializeComponent()
        SubDestinationIndex = MySubDestination
        BlockRowDestination = MyBlockRow

    End Sub


    

    Private Sub DataGridViewBlockLista_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewBlockLista.CellContentClick

    End Sub

    ''' <summary>
    ''' GotFocus handler shared by all subroutine grids. It makes the focused grid the source,
    ''' clears the selection in every other grid and in the main grid, and disables Apply until rows
    ''' are selected again.
    ''' </summary>
    Private Sub ClearOtherSubDataGridViewSelections(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim DGVTag As Integer, SubIndex As Integer
        ' The tag holds the subroutine number that CreateDatagridViewsSubs stored in it.
        DGVTag = CInt(dgv.Tag)
        SubSourceIndex = DGVTag
        For SubIndex = 1 To RegModul.BlockLista.NumberOfSubs
            If DGVTag <> SubIndex Then
                DatagridViewSub(SubIndex).ClearSelection()
            End If
        Next SubIndex
        ' The main grid is cleared as well, so SelectedRowCount and SourceStartRow can only come
        ' from the focused grid.
        DataGridViewBlockLista.ClearSelection()
        ApplyButton.Enabled = False

    End Sub
    ''' <summary>
    ''' Clears every selection and disables Apply but keeps the message label.
    ''' HighLightDestinationCells calls it after an Apply, so the user has to select again before
    ''' the next Apply.
    ''' </summary>
    Private Sub ClearAllSubDataGridViewSelections()
        Dim SubIndex As Integer

        For SubIndex = 1 To RegModul.BlockLista.NumberOfSubs
            DatagridViewSub(SubIndex).ClearSelection()
        Next SubIndex
        DataGridViewBlockLista.ClearSelection()
        ApplyButton.Enabled = False

    End Sub
    ''' <summary>
    ''' Selecting in the main grid drops any subroutine selection, which keeps the source to a
    ''' single list.
    ''' </summary>
    Private Sub DataGridViewBlockLista_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewBlockLista.GotFocus
        Dim SubIndex As Integer

        For SubIndex = 1 To RegModul.BlockLista.NumberOfSubs
            If Not DatagridViewSub(SubIndex) Is Nothing Then
                DatagridViewSub(SubIndex).ClearSelection()
            End If
        Next SubIndex

    End Sub

    Private Sub DataGridViewBlockLista_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewBlockLista.LostFocus
    End Sub
    ''' <summary>
    ''' Recomputes the copy range from the main grid's selection and shows the matching message for
    ''' the current mode. Apply is enabled only when at least one row is selected.
    ''' </summary>
    Private Sub DataGridViewBlockLista_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewBlockLista.SelectionChanged
        Dim SubIndex As Integer
        ' The source index is set to the main list before the Ready check, so it is correct even
        ' for events raised while the form loads.
        SubSourceIndex = 0
        ' Events raised before Load finishes only record the source index.
        If Ready = False Then Exit Sub
        SelectedRowCount = DataGridViewBlockLista.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If SelectedRowCount < 1 Then Exit Sub
        ' The start row is the one-based index of the topmost selected row. For example, if that
        ' is grid row 2, the copy starts at list row 3 and covers SelectedRowCount rows from there;
        ' a selection with gaps leaves Apply disabled.
        If Not SetSourceStartRow(DataGridViewBlockLista) Then
            CopyInfoLabel.Text = ""
            ApplyButton.Enabled = False
            Exit Sub
        End If
        CopyInfoLabel.Text = Str(SourceStartRow) & "  " & Str(SelectedRowCount)
        ' The message shows the same range that ApplyButton_Click will use, given the current
        ' mode.
        If InsertMode = True Then
            DisplayCopyInfoInsert(0, SubDestinationIndex, SourceStartRow, BlockRowDestination, SelectedRowCount)
        Else
            DisplayCopyInfoReplace(0, SubDestinationIndex, SourceStartRow, BlockRowDestination, SelectedRowCount)
        End If
        ApplyButton.Enabled = True

    End Sub
    ''' <summary>
    ''' SelectionChanged handler shared by all subroutine grids. It works like the main-grid
    ''' handler, but takes the source list from the grid's tag.
    ''' </summary>
    Private Sub DataGridViewSub_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim DGVTag As Integer
        ' The tag tells which subroutine grid raised the event, and that grid's number becomes the
        ' source index.
        DGVTag = CInt(dgv.Tag)
        SubSourceIndex = DGVTag
        If Ready = False Then Exit Sub
        SelectedRowCount = DatagridViewSub(DGVTag).Rows.GetRowCount(DataGridViewElementStates.Selected)
        If SelectedRowCount < 1 Then Exit Sub
        If Not SetSourceStartRow(DatagridViewSub(DGVTag)) Then
            CopyInfoLabel.Text = ""
            ApplyButton.Enabled = False
            Exit Sub
        End If
        CopyInfoLabel.Text = Str(SourceStartRow) & "  " & Str(SelectedRowCount)
        If InsertMode = True Then
            DisplayCopyInfoInsert(CInt(SubSourceIndex), SubDestinationIndex, SourceStartRow, BlockRowDestination, SelectedRowCount)
        Else
            DisplayCopyInfoReplace(CInt(SubSourceIndex), SubDestinationIndex, SourceStartRow, BlockRowDestination, SelectedRowCount)
        End If
        ApplyButton.Enabled = True
    End Sub
    ''' <summary>
    ''' Sets SourceStartRow to the one-based list row of the topmost selected row of the grid and
    ''' returns True when the selected rows form one unbroken run.
    ''' </summary>
    Private Function SetSourceStartRow(ByVal dgv As DataGridView) As Boolean
        Dim Row As DataGridViewRow, MinIndex As Integer, MaxIndex As Integer
        MinIndex = dgv.RowCount
        MaxIndex = -1
        For Each Row In dgv.SelectedRows
            If Row.Index < MinIndex Then MinIndex = Row.Index
            If Row.Index > MaxIndex Then MaxIndex = Row.Index
        Next Row
        SourceStartRow = MinIndex + 1
        Return MaxIndex - MinIndex + 1 = SelectedRowCount
    End Function
    ''' <summary>
    ''' Builds the insert message from list names and one-based row numbers. For example, source
    ''' rows 3 to 4 of the main list with destination row 7 produce a message with rows 3 - 4
    ''' inserted before row 7; Str adds the leading spaces.
    ''' </summary>
    Private Sub DisplayCopyInfoInsert(ByVal SubSource As Integer, ByVal SubDestination As Integer, ByVal SourceStartRow As Integer, ByVal DestinationStartRow As Integer, ByVal Count As Integer)

        Dim MyMessage As String, MyDestination As String, MySource As String

        If SubSource = 0 Then      '0 means source is the block list
            MySource = "Blocklistan"
        Else
            MySource = "Subrutin " & RegModul.BlockListaSubs(SubSource).Name
        End If

        If SubDestination = 0 Then      '0 means destination is the block list
            MyDestination = "Blocklistan"
        Else
            MyDestination = "Subrutin " & RegModul.BlockListaSubs(SubDestination).Name
        End If
        ' A single row gets the singular wording and no range.
        If Count > 1 Then
            MyMessage = "Kopiera rad " & Str(SourceStartRow) & " -" & Str(SourceStartRow + Count - 1) & " från " & MySource & ". Infoga raderna före rad" & Str(DestinationStartRow) & " i " & MyDestination
        Else
            MyMessage = "Kopiera rad " & Str(SourceStartRow) & " från " & MySource & ". Infoga raden före rad" & Str(DestinationStartRow) & " i " & MyDestination
        End If
        CopyInfoLabel.Text = MyMessage

    End Sub
    ''' <summary>
    ''' Builds the replace message. For example, source 3 with count 2 and destination 7 names rows
    ''' 3 - 4 overwriting rows 7 - 8, since the overwritten range has the same length as the source
    ''' range.
    ''' </summary>
    Private Sub DisplayCopyInfoReplace(ByVal SubSource As Integer, ByVal SubDestination As Integer, ByVal SourceStartRow As Integer, ByVal DestinationStartRow As Integer, ByVal Count As Integer)

        Dim MyMessage As String, MyDestination As String, MySource As String

        If SubSource = 0 Then      '0 means source is the block list
            MySource = "Blocklistan"
        Else
            MySource = "Subrutin " & RegModul.BlockListaSubs(SubSource).Name
        End If

        If SubDestination = 0 Then      '0 means destination is the block list
            MyDestination = "Blocklistan"
        Else
            MyDestination = "Subrutin " & RegModul.BlockListaSubs(SubDestination).Name
        End If
        ' The destination range ends at DestinationStartRow + Count - 1, the same last row that
        ' CopyAndReplace writes.
        If Count > 1 Then
            MyMessage = "Kopiera rad " & Str(SourceStartRow) & " -" & Str(SourceStartRow + Count - 1) & " från " & MySource & ". Skriv över rad" & Str(DestinationStartRow) & " -" & Str(DestinationStartRow + Count - 1) & " i " & MyDestination
        Else
            MyMessage = "Kopiera rad " & Str(SourceStartRow) & " från " & MySource & ". Skriv över rad" & Str(DestinationStartRow) & " i " & MyDestination
        End If
        CopyInfoLabel.Text = MyMessage

    End Sub

    ''' <summary>
    ''' Switching mode clears every selection and the label, so a message for the other mode is
    ''' never left showing with Apply enabled.
    ''' </summary>
    Private Sub InsertRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertRadioButton.CheckedChanged
        If InsertRadioButton.Checked Then
            InsertMode = True
            ReplaceRadioButton.Checked = False
            ' The user must select the source rows again after a mode change.
            ClearAllSelections()
        End If
    End Sub

    ''' <summary>
    ''' Unchecking the insert button sets InsertMode to False; the insert handler runs only on
    ''' checking, so the two handlers do not call each other in a loop.
    ''' </summary>
    Private Sub ReplaceRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplaceRadioButton.CheckedChanged
        If ReplaceRadioButton.Checked Then
            InsertMode = False
            InsertRadioButton.Checked = False
            DataGridViewBlockLista.ClearSelection()
            ClearAllSelections()
        End If
    End Sub
    ''' <summary>
    ''' Resets every grid's selection, empties the message label and disables Apply.
    ''' </summary>
    Private Sub ClearAllSelections()
        Dim SubIndex As Integer
        For SubIndex = 1 To RegModul.BlockLista.NumberOfSubs
            DatagridViewSub(SubIndex).ClearSelection()
        Next SubIndex
        DataGridViewBlockLista.ClearSelection()
        CopyInfoLabel.Text = ""
        ApplyButton.Enabled = False

    End Sub
    ''' <summary>
    ''' Deep-clones every block of the main list and of each subroutine list, up to the
    ''' NumberOfBlocks of each list. Cloning by serialization means later edits to the live blocks
    ''' cannot reach the backup.
    ''' </summary>
    Private Sub CreateBackupsOfLists()
        Dim Index As Integer, Row As Integer, MyIndex As Integer
        ' A new container on every call, so the backup always holds the state from just before the
        ' latest Apply.
        BlockListaBackup = New ClassblockListor(500)
        For Index = 1 To RegModul.BlockLista.NumberOfBlocks
            ' Each block is serialized and rebuilt, so the backup holds its own objects rather
            ' than references to the live blocks.
            BlockListaBackup.Block(Index) = CType(RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockLista.Block(Index)), ClassBlock)
        Next Index
        If RegModul.BlockLista.NumberOfSubs > 0 Then
            ' Index 0 of the subroutine backup array is left unused, to match BlockListaSubs.
            ReDim BlockListaSubsBackup(RegModul.BlockLista.NumberOfSubs)
            For MyIndex = 1 To RegModul.BlockLista.NumberOfSubs
                BlockListaSubsBackup(MyIndex) = New ClassBlocklistaSubroutines(MyIndex, RegModul.BlockListaSubs(MyIndex).Name)
                For Row = 1 To RegModul.BlockListaSubs(MyIndex).SubRoutineBlockList.NumberOfBlocks
                    BlockListaSubsBackup(MyIndex).SubRoutineBlockList.Block(Row) = CType(RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockListaSubs(MyIndex).SubRoutineBlockList.Block(Row)), ClassBlock)
                Next Row
            Next MyIndex
        End If

    End Sub
    ''' <summary>
    ''' Copies the backed-up blocks back into the live lists for rows 1 to each list's current
    ''' NumberOfBlocks, cloning again so the backup remains independent of the restored lists.
    ''' </summary>
    Private Sub RestoreFromBackupsOfLists()
        Dim Index As Integer, Row As Integer, MyIndex As Integer
        ' The loop bound is the live count at the time of restore, which is larger than the
        ' backed-up count after an insert.
        For Index = 1 To RegModul.BlockLista.NumberOfBlocks
            RegModul.BlockLista.Block(Index) = CType(RegModul.BasicMethod.CloneViaSerialization(BlockListaBackup.Block(Index)), ClassBlock)
        Next Index
        If RegModul.BlockLista.NumberOfSubs > 0 Then
            For MyIndex = 1 To RegModul.BlockLista.NumberOfSubs
                For Row = 1 To RegModul.BlockListaSubs(MyIndex).SubRoutineBlockList.NumberOfBlocks
                    RegModul.BlockListaSubs(MyIndex).SubRoutineBlockList.Block(Row) = CType(RegModul.BasicMethod.CloneViaSerialization(BlockListaSubsBackup(MyIndex).SubRoutineBlockList.Block(Row)), ClassBlock)
                Next Row
            Next MyIndex
        End If

    End Sub

    ''' <summary>
    ''' Returns where a source row stands after InsertRows has opened the gap: in insert mode within
    ''' one list, rows at or after BlockRowDestination have moved down by SelectedRowCount.
    ''' </summary>
    Private Function ShiftedSourceRow(ByVal Row As Integer) As Integer
        If InsertMode AndAlso CInt(SubSourceIndex) = SubDestinationIndex AndAlso Row >= BlockRowDestination Then
            Return Row + SelectedRowCount
        End If
        Return Row
    End Function
    ''' <summary>
    ''' Copies SelectedRowCount blocks starting at SourceStartRow in the source list over the
    ''' destination rows starting at BlockRowDestination. It runs in two passes through
    ''' BlockListaTemp, so that rows which overlap within one list are read before anything is
    ''' written.
    ''' </summary>
    Private Sub CopyAndReplace()
        Dim Index As Integer, Indexfrom As Integer, Indexto As Integer, PlacementIndex As Integer
        PlacementIndex = 0
        ' The staging list is filled at rows 1 to SelectedRowCount.
        BlockListaTemp = New ClassblockListor(500)
        If SubSourceIndex = 0 Then
            ' PlacementIndex walks the source rows: for example, with SourceStartRow 3 and a count
            ' of 2, rows 3 and 4 go into temp rows 1 and 2.
            For Indexfrom = 1 To SelectedRowCount
                BlockListaTemp.Block(Indexfrom) = CType(RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockLista.Block(ShiftedSourceRow(SourceStartRow + PlacementIndex))), ClassBlock)
                PlacementIndex += 1
            Next Indexfrom
        Else
            For Indexfrom = 1 To SelectedRowCount
                BlockListaTemp.Block(Indexfrom) = CType(RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockListaSubs(CInt(SubSourceIndex)).SubRoutineBlockList.Block(ShiftedSourceRow(SourceStartRow + PlacementIndex))), ClassBlock)
                PlacementIndex += 1
            Next Indexfrom
        End If
        ' Worked example of why the two passes are needed: with source 3, count 2 and destination
        ' 4 in the same list, the temp list holds the old blocks 3 and 4, then blocks 4 and 5 are
        ' written from it. A direct copy would overwrite block 4 before reading it.
        PlacementIndex = 1
        If SubDestinationIndex = 0 Then
            ' The destination range is BlockRowDestination to BlockRowDestination +
            ' SelectedRowCount - 1; each block is cloned again, so the source and destination rows
            ' are separate objects.
            For Indexto = BlockRowDestination To BlockRowDestination + SelectedRowCount - 1
                RegModul.BlockLista.Block(Indexto) = CType(RegModul.BasicMethod.CloneViaSerialization(BlockListaTemp.Block(PlacementIndex)), ClassBlock)
                PlacementIndex += 1
            Next Indexto
        Else
            For Indexto = BlockRowDestination To BlockRowDestination + SelectedRowCount - 1
                RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.Block(Indexto) = CType(RegModul.BasicMethod.CloneViaSerialization(BlockListaTemp.Block(PlacementIndex)), ClassBlock)
                PlacementIndex += 1
            Next Indexto
        End If
        ' The fill routine takes the destination index and picks the main grid or a subroutine
        ' grid from it. All subroutine grids are refilled afterwards as well.
        PopulateDatagridViewBlocklista(SubDestinationIndex)
        If RegModul.BlockLista.NumberOfSubs > 0 Then
            For Index = 1 To RegModul.BlockLista.NumberOfSubs
                PopulateDatagridViewSub(Index)
            Next Index
        End If

    End Sub
    ''' <summary>
    ''' Opens a gap of SelectedRowCount empty rows at BlockRowDestination by moving every later
    ''' block down. CopyAndReplace then fills the gap.
    ''' </summary>
    Private Sub InsertRows()
        Dim Index As Integer, IndexSub As Integer, Indexto As Integer

        If SubDestinationIndex = 0 Then
            ' The loop walks backwards from the new end so that no block is overwritten before it
            ' has been moved. For example, with 10 blocks, destination 4 and a count of 2, blocks
            ' 10 to 4 move to 12 to 6.
            For Index = RegModul.BlockLista.NumberOfBlocks + SelectedRowCount To BlockRowDestination + SelectedRowCount Step -1
                RegModul.BlockLista.Block(Index) = CType(RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockLista.Block(Index - SelectedRowCount)), ClassBlock)
                ' Each vacated slot is cleared, and a later step of the loop may fill it again. In
                ' the example only rows 4 and 5 stay empty, and the following CopyAndReplace
                ' writes into them.
                RegModul.BlockLista.Block(Index - SelectedRowCount).Btyp = 0 'delete original content of block
            Next Index
            ' The size is rescanned after the shift; in the example it becomes 12.
            RegModul.BlockLista.NumberOfBlocks = GetListSize(0)
 
        Else
            For Index = RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.NumberOfBlocks + SelectedRowCount To BlockRowDestination + SelectedRowCount Step -1
                RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.Block(Index) = CType(RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.Block(Index - SelectedRowCount)), ClassBlock)
                RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.Block(Index - SelectedRowCount).Btyp = 0 'delete original content of block
            Next Index
            RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.NumberOfBlocks = GetListSize(SubDestinationIndex)

        End If
        PopulateDatagridViewBlocklista(SubDestinationIndex)
        If RegModul.BlockLista.NumberOfSubs > 0 Then
            For IndexSub = 1 To RegModul.BlockLista.NumberOfSubs
                PopulateDatagridViewSub(IndexSub)
            Next IndexSub
        End If
    End Sub
    ''' <summary>
    ''' Marks the rows that were just written, on the destination grid. Status True gives them the
    ''' list's DebugColor and a bold font, and False gives black and a regular font. Grid rows are
    ''' zero-based, so destination 4 with a count of 2 marks grid rows 3 and 4.
    ''' </summary>
    Private Sub HighLightDestinationCells(ByVal Status As Boolean)      'if status = true then highlight
        Dim OriginalFont As Font, Index As Integer

        OriginalFont = DataGridViewBlockLista.Font
        If SubDestinationIndex = 0 Then
            For Index = BlockRowDestination To BlockRowDestination + SelectedRowCount - 1
                ' Making each row the current cell moves the grid to it, and the font change below
                ' is applied to that current cell.
                DataGridViewBlockLista.CurrentCell = DataGridViewBlockLista.Rows(Index - 1).Cells(1)
                If Status = True Then
                    DataGridViewBlockLista.Rows(Index - 1).Cells(1).Style.ForeColor = RegModul.BlockLista.DebugColor
                    ' The new font keeps the grid's face and size and changes only the style.
                    DataGridViewBlockLista.CurrentCell.Style.Font = New Font(OriginalFont.Name, OriginalFont.Size, FontStyle.Bold)
                Else
                    DataGridViewBlockLista.Rows(Index - 1).Cells(1).Style.ForeColor = Color.Black
                    DataGridViewBlockLista.CurrentCell.Style.Font = New Font(OriginalFont.Name, OriginalFont.Size, FontStyle.Regular)
                End If
            Next Index
        Else
            For Index = BlockRowDestination To BlockRowDestination + SelectedRowCount - 1
                DatagridViewSub(SubDestinationIndex).CurrentCell = DatagridViewSub(SubDestinationIndex).Rows(Index - 1).Cells(1)
                If Status = True Then
                    DatagridViewSub(SubDestinationIndex).Rows(Index - 1).Cells(1).Style.ForeColor = RegModul.BlockListaSubs(SubDestinationIndex).DebugColor
                    DatagridViewSub(SubDestinationIndex).CurrentCell.Style.Font = New Font(OriginalFont.Name, OriginalFont.Size, FontStyle.Bold)
                Else
                    DatagridViewSub(SubDestinationIndex).Rows(Index - 1).Cells(1).Style.ForeColor = Color.Black
                    DatagridViewSub(SubDestinationIndex).CurrentCell.Style.Font = New Font(OriginalFont.Name, OriginalFont.Size, FontStyle.Regular)


                End If
            Next Index
        End If
        ' The selections are cleared after highlighting, which also disables Apply until the user
        ' picks new rows.
        ClearAllSubDataGridViewSelections()

    End Sub
    ''' <summary>
    ''' Runs one copy: take a backup, call CreateJumpAliasForList on the destination list, insert or
    ''' overwrite the rows, call CreateJumpRowsForList, highlight the result and enable undo.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' The backup must come before any change, because RestoreButton_Click rebuilds the lists
        ' from it.
        CreateBackupsOfLists()
        ' CreateJumpAliasForList is called on the destination before any row moves, and
        ' CreateJumpRowsForList is called on the same list after the rows are written.
        If SubDestinationIndex = 0 Then
            RegModul.BlockLista.CreateJumpAliasForList(0)
        Else
            RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.CreateJumpAliasForList(SubDestinationIndex)
        End If

        ' Replace mode only overwrites. Insert mode first opens a gap of SelectedRowCount rows and
        ' then overwrites that gap.
        If InsertMode = False Then
            CopyAndReplace()
        Else
            ' InsertRows must run first, so that the rows CopyAndReplace writes are the empty ones
            ' and not existing blocks.
            InsertRows()
            CopyAndReplace()
        End If
        ' Called with the same destination index as the alias step above.
        If SubDestinationIndex = 0 Then
            RegModul.BlockLista.CreateJumpRowsForList(0)
        Else
            RegModul.BlockListaSubs(SubDestinationIndex).SubRoutineBlockList.CreateJumpRowsForList(SubDestinationIndex)
        End If

        ' The destination rows are highlighted only after the lists and grids have been updated.
        HighLightDestinationCells(True)
        RestoreButton.Enabled = True
    End Sub

    ''' <summary>
    ''' After the user confirms, every grid is emptied, the lists are restored from the last backup
    ''' and the grids are refilled. Undo is then disabled until the next Apply.
    ''' </summary>
    Private Sub RestoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreButton.Click
        Dim Index As Integer, SubCount As Integer
        SubCount = RegModul.BlockLista.NumberOfSubs
        If MessageBox.Show("Vill du ångra förändringen du just gjorde ?", "Ångra kopieringen ", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The fill routines only ever add rows, so the grids are cleared first; otherwise a
            ' grid that grew during an insert would keep its extra rows after the restore.
            DataGridViewBlockLista.Rows.Clear()
            For Index = 1 To SubCount
                DatagridViewSub(Index).Rows.Clear()
            Next Index
            ' The lists are restored before any grid is refilled, so the grids show the restored
            ' blocks.
            RestoreFromBackupsOfLists()
            ' Index 0 refills the main grid.
            PopulateDatagridViewBlocklista(0)
            For Index = 1 To SubCount
                ' The same routine fills the subroutine grids when the index is greater than 0.
                PopulateDatagridViewBlocklista(Index)
            Next Index
            RestoreButton.Enabled = False
        End If

    End Sub

End Class
