Option Strict Off
Option Explicit On
Partial Public Class ClassblockListor

    ''' <summary>
    ''' Rows are read from index 1 to NumberOfBlocks in every loop below, so slot 0 is never visited
    ''' and NumberOfBlocks, not the array length, bounds each walk.
    ''' </summary>
    Public Block() As ClassBlock
    Public NumberOfBlocks As Integer
    ''' <summary>
    ''' Count of subroutines; loops index BlockListaSubs from 1 to this value, and SelectSubroutine
    ''' offers one radio button per subroutine.
    ''' </summary>
    Public NumberOfSubs As Integer
    ''' <summary>
    ''' Cleared by UpdateAFreeList, while the numbers found in use are gathered in AUsedList.
    ''' </summary>
    Public AFreeList As List(Of Integer)
    Public BFreeList As List(Of Integer)
    ''' <summary>
    ''' Collects every A number found in a mask-enabled parameter of the main list and of all
    ''' subroutines; a number may appear many times, which Contains ignores.
    ''' </summary>
    Public AUsedList As List(Of Integer)
    Public BUsedList As List(Of Integer)

    ''' <summary>
    ''' Read by InitializeABValues, which applies the entries in list order, so a later entry for
    ''' the same index wins.
    ''' </summary>
    Public AInitList As List(Of StructAInitList)
    Public BInitList As List(Of StructBInitList)

    ''' <summary>
    ''' These three carry state from SelectSubroutine into its button handlers: TempInteger1 is the
    ''' chosen subroutine number (0 if none), TempInteger2 the list being edited (0 for the main
    ''' list) and TempInteger3 the row whose Ipar4 is written.
    ''' </summary>
    Public TempInteger1 As Integer
    Public TempInteger2 As Integer
    Public TempInteger3 As Integer

    ''' <summary>
    ''' Aliases already handed out by GetFreeJumpAlias for this list; CreateJumpAliasForList clears
    ''' and rebuilds it.
    ''' </summary>
    Public JumpAliasList As List(Of Integer)
    ''' <summary>
    ''' Marks which A numbers from 1 to maxA are in use across the main list and every
    ''' subroutine, whatever SubIndex is; SubIndex only picks which form's ListViewAfree is filled,
    ''' 0 for BlockForm and any other value for MySubForm.
    ''' </summary>
    Sub UpdateAFreeList(ByVal SubIndex As Integer)
        ' Updates the list with free A-variables, if SubIndex is 0 then main block lista, if
        ' SubIndex is 1 then subroutine is index ,....
        ' Initiate variables
        Dim BType As Integer
        ' Indexes 1 to 4 line up with Ipar1 to Ipar4; the assignment from A_mask below replaces
        ' this array with the block type's own mask.
        Dim AMask(5) As Boolean
        Dim Row As Integer
        Dim VariableUsed As Boolean

        BlockLista.AFreeList.Clear()
        BlockLista.AUsedList.Clear()
        ' Go through the block list and find which variables that are used and store them in Used_Avariables
        For Row = 1 To BlockLista.NumberOfBlocks
            ' The block type selects the mask that says which of the four integer parameters hold
            ' A numbers.
            BType = BlockLista.Block(Row).Btyp
            AMask = BlockTyp(BType).A_mask
            ' In the main list Ipar1 counts when it is zero or more, while Ipar2 to Ipar4, and
            ' every parameter of the subroutine rows, count only above zero.
            If BlockLista.Block(Row).Ipar1 >= 0 And AMask(1) = True Then
                BlockLista.AUsedList.Add(BlockLista.Block(Row).Ipar1)
            End If
            If BlockLista.Block(Row).Ipar2 > 0 And AMask(2) = True Then
                BlockLista.AUsedList.Add(BlockLista.Block(Row).Ipar2)
            End If
            If BlockLista.Block(Row).Ipar3 > 0 And AMask(3) = True Then
                BlockLista.AUsedList.Add(BlockLista.Block(Row).Ipar3)
            End If
            If BlockLista.Block(Row).Ipar4 > 0 And AMask(4) = True Then
                BlockLista.AUsedList.Add(BlockLista.Block(Row).Ipar4)
            End If
        Next
        ' Subroutine rows feed the same AUsedList, so a variable used anywhere shows as used in
        ' every view.
        For Suben = 1 To BlockLista.NumberOfSubs
            For Row = 1 To BlockListaSubs(Suben).SubRoutineBlockList.NumberOfBlocks
                BType = BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Btyp
                AMask = BlockTyp(BType).A_mask
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar1 > 0 And AMask(1) = True Then
                    BlockLista.AUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar1)
                End If
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar2 > 0 And AMask(2) = True Then
                    BlockLista.AUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar2)
                End If
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar3 > 0 And AMask(3) = True Then
                    BlockLista.AUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar3)
                End If
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar4 > 0 And AMask(4) = True Then
                    BlockLista.AUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar4)
                End If
            Next
        Next
        ' Clear the listviewafree
        If BlockForm IsNot Nothing Then
            ' Both views are reset here even though only one of them is refilled below, so the
            ' other is left empty.
            BlockForm.ListViewAfree.View = View.Tile
            BlockForm.ListViewAfree.TileSize = New System.Drawing.Size(50, 13)
            BlockForm.ListViewAfree.BeginUpdate()
            BlockForm.ListViewAfree.Items.Clear()
        End If
        If BlockListaSubrutiner.MySubForm IsNot Nothing Then
            BlockListaSubrutiner.MySubForm.ListViewAfree.View = View.Tile
            BlockListaSubrutiner.MySubForm.ListViewAfree.TileSize = New System.Drawing.Size(50, 13)
            BlockListaSubrutiner.MySubForm.ListViewAfree.BeginUpdate()
            BlockListaSubrutiner.MySubForm.ListViewAfree.Items.Clear()

        End If
        ' One tile per A number; since the view was just cleared, item Row - 1 is the tile just
        ' added, e.g. Row 3 is item index 2.
        For Row = 1 To maxA
            ' Check if that variable has been used by any row
            If BlockLista.AUsedList.Contains(Row) = False Then
                VariableUsed = False
            Else
                VariableUsed = True
            End If
            ' Insert row number into listviewa and set color for used variables

            If SubIndex = 0 Then
                If BlockForm IsNot Nothing Then
                    BlockForm.ListViewAfree.Items.Add("A " & Str(Row))
                    If VariableUsed = True Then
                        ' Used numbers are painted red, free ones keep the default color.
                        BlockForm.ListViewAfree.Items(Row - 1).ForeColor = Color.Red
                    End If
                End If
            Else
                If BlockListaSubrutiner.MySubForm IsNot Nothing Then
                    BlockListaSubrutiner.MySubForm.ListViewAfree.Items.Add("A " & Str(Row))
                    If VariableUsed = True Then
                        BlockListaSubrutiner.MySubForm.ListViewAfree.Items(Row - 1).ForeColor = Color.Red
                    End If
                End If
            End If


        Next
        If BlockForm IsNot Nothing Then
            BlockForm.ListViewAfree.EndUpdate()
        End If
        If BlockListaSubrutiner.MySubForm IsNot Nothing Then
            BlockListaSubrutiner.MySubForm.ListViewAfree.EndUpdate()
        End If
    End Sub
    ''' <summary>
    ''' Same scan as UpdateAFreeList but with each block type's B_mask, gathering B numbers into
    ''' BUsedList and filling ListViewBfree on the form chosen by SubIndex.
    ''' </summary>
    Sub UpdateBFreeList(ByVal SubIndex As Integer)
        ' Updates the list with free B-variables
        ' Initiate variables
        Dim BType As Integer
        Dim BMask(5) As Boolean
        Dim Row As Integer
        Dim VariableUsed As Boolean

        BlockLista.BFreeList.Clear()
        BlockLista.BUsedList.Clear()
        ' Go through the block list and find which variables that are used and store them in Used_Bvariables
        For Row = 1 To BlockLista.NumberOfBlocks
            BType = BlockLista.Block(Row).Btyp
            BMask = BlockTyp(BType).B_mask
            ' As for A, Ipar1 in the main list also counts when it is zero.
            If BlockLista.Block(Row).Ipar1 >= 0 And BMask(1) = True Then
                BlockLista.BUsedList.Add(BlockLista.Block(Row).Ipar1)
            End If
            If BlockLista.Block(Row).Ipar2 > 0 And BMask(2) = True Then
                BlockLista.BUsedList.Add(BlockLista.Block(Row).Ipar2)
            End If
            If BlockLista.Block(Row).Ipar3 > 0 And BMask(3) = True Then
                BlockLista.BUsedList.Add(BlockLista.Block(Row).Ipar3)
            End If
            If BlockLista.Block(Row).Ipar4 > 0 And BMask(4) = True Then
                BlockLista.BUsedList.Add(BlockLista.Block(Row).Ipar4)
            End If
        Next
        For Suben = 1 To BlockLista.NumberOfSubs
            For Row = 1 To BlockListaSubs(Suben).SubRoutineBlockList.NumberOfBlocks
                BType = BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Btyp
                BMask = BlockTyp(BType).B_mask
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar1 > 0 And BMask(1) = True Then
                    BlockLista.BUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar1)
                End If
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar2 > 0 And BMask(2) = True Then
                    BlockLista.BUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar2)
                End If
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar3 > 0 And BMask(3) = True Then
                    BlockLista.BUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar3)
                End If
                If BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar4 > 0 And BMask(4) = True Then
                    BlockLista.BUsedList.Add(BlockListaSubs(Suben).SubRoutineBlockList.Block(Row).Ipar4)
                End If
            Next
        Next
        ' Clear the listviewBfree
        If BlockForm IsNot Nothing Then
            BlockForm.ListViewBfree.View = View.Tile
            BlockForm.ListViewBfree.TileSize = New System.Drawing.Size(50, 13)
            BlockForm.ListViewBfree.BeginUpdate()
            BlockForm.ListViewBfree.Items.Clear()
        End If
        If BlockListaSubrutiner.MySubForm IsNot Nothing Then
            BlockListaSubrutiner.MySubForm.ListViewBfree.View = View.Tile
            BlockListaSubrutiner.MySubForm.ListViewBfree.TileSize = New System.Drawing.Size(50, 13)
            BlockListaSubrutiner.MySubForm.ListViewBfree.BeginUpdate()
            BlockListaSubrutiner.MySubForm.ListViewBfree.Items.Clear()

        End If
        ' Tiles run from 1 to maxB, so a used number above that bound gets no tile.
        For Row = 1 To maxB
            ' Check if that variable has been used by any row
            If BlockLista.BUsedList.Contains(Row) = False Then
                VariableUsed = False
            Else
                VariableUsed = True
            End If
            ' Insert row number into listviewa and set color for used variables
            If SubIndex = 0 Then
                If BlockForm IsNot Nothing Then
                    BlockForm.ListViewBfree.Items.Add("B " & Str(Row))
                    If VariableUsed = True Then
                        BlockForm.ListViewBfree.Items(Row - 1).ForeColor = Color.Red
                    End If
                End If
            Else
                If BlockListaSubrutiner.MySubForm IsNot Nothing Then
                    BlockListaSubrutiner.MySubForm.ListViewBfree.Items.Add("B " & Str(Row))
                    If VariableUsed = True Then
                        BlockListaSubrutiner.MySubForm.ListViewBfree.Items(Row - 1).ForeColor = Color.Red
                    End If
                End If
            End If
        Next
        If BlockForm IsNot Nothing Then
            BlockForm.ListViewBfree.EndUpdate()
        End If
        If BlockListaSubrutiner.MySubForm IsNot Nothing Then
            BlockListaSubrutiner.MySubForm.ListViewBfree.EndUpdate()
        End If
    End Sub
    ''' <summary>
    ''' Shows a modal dialog with one radio button per subroutine, so the user can choose which
    ''' subroutine row Row of list SubIndex calls; the choice reaches that row's Ipar4 only through
    ''' OKButton_Clicked.
    ''' </summary>
    Sub SelectSubroutine(ByVal SubIndex As Integer, ByVal Row As Integer)
        Dim Index As Integer
        Dim rb() As RadioButton
        Dim CancelButton As Button
        Dim SubABN As Integer
        Dim SubRoutineNumber As Integer
        Dim F As New Form()
        Dim font As New Font("Sans Serif", 11, FontStyle.Regular)

        SubABN = BlockLista.NumberOfSubs
        ' Index 0 stays unused so that a button's index equals its subroutine number.
        ReDim rb(SubABN)

        F.MinimizeBox = False
        F.MaximizeBox = False
        F.ControlBox = False
        F.Text = "Välj subrutin att hoppa till."
        ' Reset to 0 so that OK with nothing selected writes 0, unless a current subroutine is
        ' preselected below.
        TempInteger1 = 0
        TempInteger2 = SubIndex
        TempInteger3 = Row

        ' With no subroutines the dialog is never shown and Ipar4 stays as it was.
        If SubABN = 0 Then
            Exit Sub    ' No subs to chose from
        End If

        For Index = 1 To SubABN
            rb(Index) = New RadioButton
            ' Str gives the number with a leading space; rb_checkedChanged relies on Option Strict
            ' Off to turn that text back into an integer.
            rb(Index).Tag = Str(Index)
            rb(Index).Text = BlockListaSubs(Index).Name
            ' Buttons stack 20 pixels apart starting at 20, e.g. the third one at Top 60.
            rb(Index).Top = 20 * Index
            rb(Index).Width = 135
            rb(Index).Font = font
            rb(Index).Left = 12
            AddHandler rb(Index).CheckedChanged, AddressOf rb_checkedChanged
            F.Controls.Add(rb(Index))
        Next Index

        ' Find out what subroutine is used now
        If SubIndex = 0 Then
            ' Preselecting raises CheckedChanged, which loads the current subroutine into
            ' TempInteger1, so OK without a change keeps it.
            SubRoutineNumber = BlockLista.Block(Row).Ipar4
            If SubRoutineNumber > 0 Then
                ' An Ipar4 larger than NumberOfSubs is caught here and leaves no button checked.
                Try
                    rb(SubRoutineNumber).Checked = True
                Catch ex As IndexOutOfRangeException
                End Try
            End If
        Else
            SubRoutineNumber = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar4
            If SubRoutineNumber > 0 Then
                Try
                    rb(SubRoutineNumber).Checked = True
                Catch ex As IndexOutOfRangeException
                End Try
            End If
        End If
        Dim OKButton As New Button
        OKButton.Text = "OK"
        AddHandler OKButton.Click, AddressOf OKButton_Clicked
        F.Controls.Add(OKButton)
        OKButton.Left = rb(1).Left
        ' OK sits 15 pixels below the last radio button.
        OKButton.Top = rb(SubABN).Bottom + 15

        CancelButton = New Button
        CancelButton.Text = "Avbryt"
        AddHandler CancelButton.Click, AddressOf CancelButton_Clicked
        F.Controls.Add(CancelButton)
        CancelButton.Left = OKButton.Right + 15
        CancelButton.Top = OKButton.Top

        F.Width = 210
        If SubABN > 0 Then
            ' The height adds the first button's top margin of 20 plus 25 below the Cancel button.
            F.Height = CancelButton.Bottom + rb(1).Top + 25
        End If
        ' Blocks until the OK or Cancel handler closes or disposes the form.
        F.ShowDialog()
        F.Dispose()
        font.Dispose()
    End Sub
    ''' <summary>
    ''' Returns the smallest positive integer not yet in the list's JumpAliasList and adds it there,
    ''' so repeated calls never hand out the same alias; for a list holding 1, 2 and 4 it tries 1
    ''' and 2 (found), then 3 (absent), returns 3 and appends it.
    ''' </summary>
    Function GetFreeJumpAlias(ByVal SubIndex As Integer) As Integer
        Dim Found As Boolean
        Dim SearchValue As Integer
        Dim Result As Integer = 0
        Found = False
        SearchValue = 1
        If SubIndex = 0 Then
            ' Each try rescans the whole list, so the cost grows with the square of the number of
            ' aliases.
            Do
                Found = False
                Result = Result + 1
                For SearchValue = 1 To BlockLista.JumpAliasList.Count
                    If BlockLista.JumpAliasList(SearchValue - 1) = Result Then
                        Found = True
                    End If
                Next SearchValue
            Loop While Found = True
            BlockLista.JumpAliasList.Add(Result)
        Else
            Do
                Found = False
                Result = Result + 1
                For SearchValue = 1 To BlockListaSubs(SubIndex).SubRoutineBlockList.JumpAliasList.Count
                    If BlockListaSubs(SubIndex).SubRoutineBlockList.JumpAliasList(SearchValue - 1) = Result Then
                        Found = True
                    End If
                Next SearchValue
            Loop While Found = True
            BlockListaSubs(SubIndex).SubRoutineBlockList.JumpAliasList.Add(Result)
        End If


        Return Result
    End Function
    ''' <summary>
    ''' Gives every jump destination in list SubIndex a unique JumpAlias and copies it into the jump
    ''' row's RowAlias, so the link is held by alias value rather than by row number;
    ''' CreateJumpRowsForList turns it back into a row number.
    ''' </summary>
    Sub CreateJumpAliasForList(ByVal SubIndex As Integer)
        Dim Row As Integer
        Dim DestinationRow As Integer
        If SubIndex = 0 Then
            ' Clear all jump alias values
            BlockLista.JumpAliasList.Clear()

            ' Every JumpAlias must be zero first, because the pass below only assigns an alias to
            ' destinations still at zero.
            For Row = 1 To BlockLista.NumberOfBlocks
                BlockLista.Block(Row).JumpAlias = 0
            Next
            ' Go through all rows and set JumpAlias for all Hoppa ner/upp to KLART that don't have
            For Row = 1 To BlockLista.NumberOfBlocks
                ' Block types 49 and 50 are the jump blocks; their FPar1 holds the destination row
                ' number.
                If BlockLista.Block(Row).Btyp = 49 Or BlockLista.Block(Row).Btyp = 50 Then
                    ' FPar1 is a Single, and Option Strict Off converts it to the integer row
                    ' index.
                    DestinationRow = BlockLista.Block(Row).FPar1
                    ' Only the first jump seen for a destination gets a fresh alias; every jump
                    ' to that row then copies the alias into its RowAlias.
                    If BlockLista.Block(DestinationRow).JumpAlias = 0 Then
                        ' Find a free alias and set it for destination row and JumpFromAlias for the HOPPA
                        BlockLista.Block(DestinationRow).JumpAlias = GetFreeJumpAlias(SubIndex)
                    End If
                    BlockLista.Block(Row).RowAlias = BlockLista.Block(DestinationRow).JumpAlias
                End If
            Next
        Else    ' Loop through all the rows in the subroutine instead
            ' Same steps on the subroutine's own rows and JumpAliasList, so alias numbers are
            ' unique within one list, not across lists.
            BlockListaSubs(SubIndex).SubRoutineBlockList.JumpAliasList.Clear()
            For Row = 1 To BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks
                BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).JumpAlias = 0
            Next
            ' Go through all rows and set JumpAlias for all Hoppa ner/upp to KLART that don't have
            For Row = 1 To BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks
                If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp = 49 Or BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp = 50 Then
                    DestinationRow = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar1
                    If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(DestinationRow).JumpAlias = 0 Then
                        ' Find a free alias and set it for destination row and JumpFromAlias for the HOPPA
                        BlockListaSubs(SubIndex).SubRoutineBlockList.Block(DestinationRow).JumpAlias = GetFreeJumpAlias(SubIndex)
                    End If
                    BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).RowAlias = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(DestinationRow).JumpAlias
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Reverses CreateJumpAliasForList: for each jump block it looks up the row whose JumpAlias
    ''' equals the jump's RowAlias and stores that row number in FPar1.
    ''' </summary>
    Sub CreateJumpRowsForList(ByVal SubIndex As Integer)
        Dim Row As Integer
        Dim RowAlias As Integer
        Dim DestinationRow As Integer

        If SubIndex = 0 Then
            ' Go through all rows and set DestinationRow in all Hoppa ner/upp to KLART
            For Row = 1 To BlockLista.NumberOfBlocks
                If BlockLista.Block(Row).Btyp = 49 Or BlockLista.Block(Row).Btyp = 50 Then
                    RowAlias = BlockLista.Block(Row).RowAlias
                    DestinationRow = GetRowForJumpAlias(SubIndex, RowAlias) 'Alias to RowNumber
                    ' Zero means no row carries the alias; FPar1 is then left unchanged and the
                    ' user is told which row to check.
                    If DestinationRow > 0 Then
                        BlockLista.Block(Row).FPar1 = DestinationRow
                    Else
                        MsgBox("Problem med hoppadress. Kontrollera rad" & Str(Row) & " i blocklistan !", MsgBoxStyle.OkOnly, "Problem med hoppadress")
                    End If
                End If
            Next
        Else    ' Do the same thing for the subroutines
            ' Go through all rows and set DestinationRow in all Hoppa ner/upp to KLART
            For Row = 1 To BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks
                If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp = 49 Or BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp = 50 Then
                    RowAlias = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).RowAlias
                    DestinationRow = GetRowForJumpAlias(SubIndex, RowAlias) 'Alias to RowNumber
                    If DestinationRow > 0 Then
                        BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar1 = DestinationRow
                    Else
                        MsgBox("Problem med hoppadress. Kontrollera rad" & Str(Row) & " i subrutin " & BlockListaSubs(SubIndex).Name, MsgBoxStyle.OkOnly, "Problem med hoppadress")
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Linear search returning the first row of list SubIndex whose JumpAlias equals RowAlias, or 0
    ''' if none; a RowAlias of 0 matches the first row that has no alias.
    ''' </summary>
    Function GetRowForJumpAlias(ByVal SubIndex As Integer, ByVal RowAlias As Integer) As Integer
        Dim Result As Integer = 0
        Dim Found As Boolean
        Found = False
        If SubIndex = 0 Then
            For Result = 1 To BlockLista.NumberOfBlocks
                If BlockLista.Block(Result).JumpAlias = RowAlias Then
                    Found = True
                    Exit For
                End If
            Next Result
        Else
            For Result = 1 To BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks
                If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Result).JumpAlias = RowAlias Then
                    Found = True
                    Exit For
                End If
            Next Result
        End If

        ' After a loop that runs to its end, Result holds NumberOfBlocks + 1, so it is reset to 0
        ' to signal not found.
        If Found = False Then
            Result = 0
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Applies this object's init lists: each AInitList entry writes its Value into A at AIndex,
    ''' and each BInitList entry sets B at BIndex to True; indexes that are not listed are left
    ''' untouched.
    ''' </summary>
    Sub InitializeABValues()
        Dim Index As Integer
        Dim AIndex As Integer
        Dim BIndex As Integer
        Dim Value As Single
        Dim Amax As Integer
        Dim Bmax As Integer

        Amax = AInitList.Count  ' The number of A values to set
        If Amax > 0 Then
            For Index = 0 To Amax - 1
                AIndex = AInitList(Index).AIndex
                Value = AInitList(Index).Value
                A(AIndex) = Value
            Next
        End If
        Bmax = BInitList.Count
        If Bmax > 0 Then
            For Index = 0 To Bmax - 1
                BIndex = BInitList(Index).BIndex
                B(BIndex) = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes TempInteger1 into Ipar4 of row TempInteger3 in list TempInteger2 and closes the
    ''' dialog; when a subroutine would call itself it asks first, and No restores the row's old
    ''' Ipar4 and keeps the dialog open.
    ''' </summary>
    Private Sub OKButton_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim Answer As MsgBoxResult
        Dim Go_Ahead As Boolean
        Go_Ahead = True
        ' Answer keeps its default value when no question is asked, and that value is not No, so
        ' the write goes ahead.
        If TempInteger2 <> 0 AndAlso TempInteger1 = TempInteger2 Then ' Same sub trying to call itself
            Answer = MsgBox("Det kan bli problem att låta subrutinen " & BlockListaSubs(TempInteger2).Name & " anropa sig själv. Vill du göra det ?", MsgBoxStyle.YesNo, "Subrutinen anropar sig själv !")
        End If
        If TempInteger2 = 0 Then
            ' For the main list the answer is not consulted and the choice is written at once.
            BlockLista.Block(TempInteger3).Ipar4 = TempInteger1
        Else
            If Answer = MsgBoxResult.No Then
                TempInteger1 = BlockListaSubs(TempInteger2).SubRoutineBlockList.Block(TempInteger3).Ipar4
                Go_Ahead = False
            Else
                Go_Ahead = True
            End If
            BlockListaSubs(TempInteger2).SubRoutineBlockList.Block(TempInteger3).Ipar4 = TempInteger1
        End If
        If Go_Ahead = True Then
            ' sender is late-bound under Option Strict Off; its parent is the dialog form.
            sender.parent.close()
        End If
    End Sub
    ''' <summary>
    ''' Disposing the form ends ShowDialog without touching any row, so Ipar4 keeps its old value.
    ''' </summary>
    Private Sub CancelButton_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        sender.parent.Close()
        sender.parent.Dispose()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on any change of Checked, and each time TempInteger1 takes the sender's
    ''' Tag, converted from its Str text.
    ''' </summary>
    Private Sub rb_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As RadioButton
        i = DirectCast(sender, RadioButton)
        TempInteger1 = i.Tag
    End Sub


End Class
''' <summary>
''' Pairs a row number with a subroutine index, where SubIndex 0 stands for the main list in the
''' methods above.
''' </summary>
<Serializable()>
Public Structure StructRowABUsed
    ' Structure used for the pointers for A or B variables telling in which row they are used
    Dim RowIndex As Integer
    Dim SubIndex As Integer
    ''' <summary>
    ''' VB structures cannot declare a parameterless Sub New, so a dummy argument is taken; both
    ''' fields are zero by default anyway.
    ''' </summary>
    Sub New(ByVal Dummy As Integer)
        RowIndex = 0
        SubIndex = 0
    End Sub

End Structure
<Serializable()>
Public Structure StructAInitList
    Dim AIndex As Integer
    Dim Value As Single
    Dim Comment As String
    ''' <summary>
    ''' V is an Integer, so a value built through this constructor is always a whole number before
    ''' it is stored in the Single field.
    ''' </summary>
    Sub New(ByVal A As Integer, ByVal V As Integer, ByVal C As String)
        AIndex = A
        Value = V
        Comment = C
    End Sub

End Structure
<Serializable()>
Public Structure StructBInitList
    Dim BIndex As Integer
    Dim Comment As String
    Sub New(ByVal B As Integer, ByVal C As String)
        BIndex = B
        Comment = C
    End Sub

End Structure
''' <summary>
''' One row of a block list: Btyp selects the block type whose masks say which Ipar fields name A or
''' B variables, and the other fields hold that type's parameters.
''' </summary>
<Serializable()>
Public Class ClassBlock
    ' this class is used for block information
    Public Btyp As Integer
    Public Ipar1 As Integer ' Used in all blocks, integer parameter Used mostly for variables or Source or destination
    Public Ipar2 As Integer ' Used in some blocks, integer parameter, often used as index
    Public Ipar3 As Integer ' Used in varberäkningblocken
    ''' <summary>
    ''' OKButton_Clicked writes the called subroutine number here and SelectSubroutine reads it to
    ''' preselect a button; 0 means none chosen.
    ''' </summary>
    Public Ipar4 As Integer ' Used in Hoppa ner till KLART block
    ''' <summary>
    ''' For jump types 49 and 50 FPar1 instead holds the destination row, rewritten by
    ''' CreateJumpRowsForList.
    ''' </summary>
    Public FPar1 As Single 'Used in some blocks, float parameter, often used as value for integrator
    Public FPar2 As Single 'Used in some blocks, float parameter, often used as gain or decay multiplier
    Public FPar3 As Single 'Used in some blocks, float parameter, often used as max value
    Public FPar4 As Single 'Used in some blocks, float parameter, often used as min value
    Public Bkommentar As String
    Public RowColor As System.Drawing.Color
    Public Initiated As Boolean

    ' These are temporary values and all blocks that use them must init them before use

    Public FTemp1 As Single
    Public FTemp2 As Single
    Public FTemp3 As Single
    Public ITemp1 As Integer
    Public ITemp2 As Integer
    Public LTemp1 As ULong
    Public BoolTemp1 As Boolean
    Public BoolTemp2 As Boolean

    ''' <summary>
    ''' JumpAlias marks a row as a jump destination, 0 meaning none; RowAlias on a jump row names
    ''' its destination's alias.
    ''' </summary>
    Public JumpAlias As Integer
    Public RowAlias As Integer

    ''' <summary>
    ''' An upper bound of 14 gives 15 entries, indexes 0 to 14.
    ''' </summary>
    Public DebugTextStatic(14) As String
    Public DebugTextDynamic(14) As String

    Sub New()

        Btyp = 0
        Ipar1 = 0
        Ipar2 = 0
        Ipar3 = 0
        Ipar4 = 0
        FPar1 = 0
        FPar2 = 0
        FPar3 = 0
        FPar4 = 0
        Bkommentar = ""
        RowColor = System.Drawing.Color.White
        Initiated = False
        FTemp1 = 0
        FTemp2 = 0
        FTemp3 = 0

        ITemp1 = 0
        ITemp2 = 0
        LTemp1 = 0

        BoolTemp1 = False
        BoolTemp2 = False

        JumpAlias = 0
        RowAlias = 0
        ' Only indexes 0 to 11 get empty strings; entries 12 to 14 stay Nothing.
        For i = 0 To 11
            DebugTextStatic(i) = ""
            DebugTextDynamic(i) = ""
        Next

    End Sub

End Class
