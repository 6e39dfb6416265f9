Module BlockListaSubrutiner

  ''' <summary>
  ''' Kept at module level so that SubDeleteItem_Click can reach the most recently opened subroutine
  ''' editor and redraw its grid rows after the subroutines are renumbered.
  ''' </summary>
  Public MySubForm As SubBlockFormulär 'Ska vara global, så att den inte öppnas flera gånger

  ''' <summary>
  ''' Builds the top menu with its create and delete entries first. CreateSubRoutineMenus must come
  ''' last because it adds the per-subroutine delete entries under SubDeleteMenuItem, which has to
  ''' exist by then.
  ''' </summary>
  Public Sub CreateSubRoutineFirstMenu()
    With BlockForm
      .SubSToolStripMenuItem = New ToolStripMenuItem("&Subrutiner")
      .MenuStripSubRoutines.Items.Add(.SubSToolStripMenuItem)
      Dim SubNewMenuItem As ToolStripMenuItem = New ToolStripMenuItem("Skapa Ny Subrutin")
      .SubSToolStripMenuItem.DropDownItems.Add(SubNewMenuItem)
      AddHandler SubNewMenuItem.Click, AddressOf SubNewMenuItem_Click
      'Detta gör inte meny hanteraren klar!!!!!!
      BlockForm.SubDeleteMenuItem = New ToolStripMenuItem("Ta bort Subrutin")
      .SubSToolStripMenuItem.DropDownItems.Add(BlockForm.SubDeleteMenuItem)

      CreateSubRoutineMenus()
    End With 'BlockForm
  End Sub

  ''' <summary>
  ''' Takes the previously built delete entries out of the drop-down so that a rebuild does not pile
  ''' them up. On the first build the array is Nothing and nothing is removed.
  ''' </summary>
  Private Sub RemoveSubDeleteItems()
    If BlockForm.SubDeleteItem IsNot Nothing Then
      For Each SubDeleteItem As ToolStripMenuItem In BlockForm.SubDeleteItem
        BlockForm.SubDeleteMenuItem.DropDownItems.Remove(SubDeleteItem)
      Next SubDeleteItem
    End If
  End Sub

  Private Sub CreateSubDeleteItems()
    Dim sc As Integer
    sc = BlockLista.NumberOfSubs
    ' Slot 0 stays unused so that array index and subroutine number match. The Tag keeps the
    ' number as text, and SubDeleteItem_Click converts it back to pick the subroutine.
    ReDim BlockForm.SubDeleteItem(sc)
    For i As Integer = 1 To sc
      BlockForm.SubDeleteItem(i) = New ToolStripMenuItem("&" & BlockListaSubs(i).Name)
      BlockForm.SubDeleteItem(i).Tag = Str(i)
      BlockForm.SubDeleteMenuItem.DropDownItems.Add(BlockForm.SubDeleteItem(i))
      AddHandler BlockForm.SubDeleteItem(i).Click, AddressOf SubDeleteItem_Click
    Next i

  End Sub

  ''' <summary>
  ''' Cancelling changes nothing. On OK the trimmed name becomes a new last subroutine: with 2
  ''' subroutines the count becomes 3, the array grows to 3 keeping slots 1 and 2, and the new
  ''' object takes number 3.
  ''' </summary>
  Private Sub SubNewMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim NewName As String
    NewName = SuggestSubRoutineName()
    Dim SuggestionForm As New SuggestionFormulär(NewName)
    If SuggestionForm.ShowDialog = DialogResult.OK Then
      NewName = Trim(SuggestionForm.TextBox1.Text)
      BlockLista.NumberOfSubs += 1
      ReDim Preserve BlockListaSubs(BlockLista.NumberOfSubs)
      BlockListaSubs(BlockLista.NumberOfSubs) = New ClassBlocklistaSubroutines(BlockLista.NumberOfSubs, NewName)
      CreateSubRoutineMenus()
    End If
    SuggestionForm.Dispose()
  End Sub

  ''' <summary>
  ''' Removes the old subroutine buttons from the strip before adding one per subroutine. With zero
  ''' subroutines the strip is left alone, but the delete entries and the autocomplete list are
  ''' still rebuilt.
  ''' </summary>
  Public Sub CreateSubRoutineMenus()
    If BlockLista.NumberOfSubs > 0 Then
      If BlockForm.MenustripSubFolders IsNot Nothing Then
        For Each SubFolders As ToolStripMenuItem In BlockForm.MenustripSubFolders
          BlockForm.MenuStripSubRoutines.Items.Remove(SubFolders)
        Next
      End If
      'Alla under-subroutiner med namn, i meny nivån Subrutiner
      For SubIndex As Integer = 1 To BlockLista.NumberOfSubs
        AddSubMenuItemToMenuStrip(SubIndex, BlockListaSubs(SubIndex).Name, BlockListaSubs(SubIndex).ToolTipText)
      Next SubIndex
    End If

    RemoveSubDeleteItems()
    CreateSubDeleteItems()
    BlockForm.SetupAutoCompleteList()
  End Sub


  Private Sub AddSubMenuItemToMenuStrip(ByVal Index As Integer, ByVal Name As String, ByVal ToolTipText As String)
    'Ett pushbutton-menuitem för varje delblock- a-? med namnet Name och index Index
    ReDim Preserve BlockForm.MenustripSubFolders(Index)
    BlockForm.MenustripSubFolders(Index) = New ToolStripMenuItem("&" & Name)
    ' The Tag holds the subroutine number that MenustripSubFolders_Click reads back to know which
    ' subroutine to open.
    BlockForm.MenustripSubFolders(Index).Tag = Str(Index)
    BlockForm.MenuStripSubRoutines.ShowItemToolTips = True
    BlockForm.MenustripSubFolders(Index).ToolTipText = ToolTipText
    BlockForm.MenustripSubFolders(Index).ForeColor = BlockListaSubs(Index).DebugColor

    BlockForm.MenuStripSubRoutines.Items.Add(BlockForm.MenustripSubFolders(Index))
    AddHandler BlockForm.MenustripSubFolders(Index).Click, AddressOf MenustripSubFolders_Click
    BlockForm.SetupAutoCompleteList()
  End Sub

  Private Sub MenustripSubFolders_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim ClickedMenuStripItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
    ' The Tag text converts implicitly to Integer. The editor is shown modally, so the main form
    ' waits until it closes.
    Dim FolderNumber As Integer = ClickedMenuStripItem.Tag
    MySubForm = New SubBlockFormulär(FolderNumber)
    MySubForm.ShowDialog()
    ' The editor's free lists replaced the main form's; show the main list's again.
    BlockLista.UpdateAFreeList(0) : BlockLista.UpdateBFreeList(0)
  End Sub

  ''' <summary>
  ''' References are cleared first, and only then are later subroutines shifted down. Example with 4
  ''' subroutines, deleting 2: references to 2 become 0; 3 is copied into slot 2 and references to 3
  ''' become 2; 4 moves to slot 3 and references to 4 become 3; the count drops to 3.
  ''' </summary>
  Private Sub SubDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim ClickedMenuStripItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
    Dim NumberOfSubsAtStart As Integer = BlockLista.NumberOfSubs
    Dim SubIndex As Integer = ClickedMenuStripItem.Tag

    Dim BlockNo As Integer, SubRoutineBlockNo As Integer, SubRoutineNo As Integer
    Dim Index As Integer

    CheckIfCallsOKAfterSubDelete(SubIndex)
    ' Deleting the last subroutine needs no shifting; the ReDim below drops its slot.
    If SubIndex = NumberOfSubsAtStart Then
      BlockLista.NumberOfSubs -= 1
    Else
      For SubIndex = SubIndex To NumberOfSubsAtStart - 1
        ' A serialized copy is stored, so the two slots do not share one object before the last
        ' slot is trimmed away.
        BlockListaSubs(SubIndex) = BasicMethod.CloneViaSerialization(BlockListaSubs(SubIndex + 1))
        For BlockNo = 1 To BlockLista.NumberOfBlocks
          If (BlockLista.Block(BlockNo).Btyp = 51 Or BlockLista.Block(BlockNo).Btyp = 52) AndAlso
           BlockLista.Block(BlockNo).Ipar4 = SubIndex + 1 Then
            BlockLista.Block(BlockNo).Ipar4 = BlockLista.Block(BlockNo).Ipar4 - 1
          End If
        Next
        For SubRoutineNo = 1 To BlockLista.NumberOfSubs
          For SubRoutineBlockNo = 1 To BlockListaSubs(SubRoutineNo).SubRoutineBlockList.NumberOfBlocks
            If (BlockListaSubs(SubRoutineNo).SubRoutineBlockList.Block(SubRoutineBlockNo).Btyp = 51 Or
                BlockListaSubs(SubRoutineNo).SubRoutineBlockList.Block(SubRoutineBlockNo).Btyp = 52) AndAlso
               BlockListaSubs(SubRoutineNo).SubRoutineBlockList.Block(SubRoutineBlockNo).Ipar4 = SubIndex + 1 Then
              BlockListaSubs(SubRoutineNo).SubRoutineBlockList.Block(SubRoutineBlockNo).Ipar4 = BlockListaSubs(SubRoutineNo).SubRoutineBlockList.Block(SubRoutineBlockNo).Ipar4 - 1
            End If
          Next
        Next
      Next SubIndex
      BlockLista.NumberOfSubs -= 1
    End If
    ' Trims the array to the new count, discarding the now duplicated last slot.
    ReDim Preserve BlockListaSubs(BlockLista.NumberOfSubs)
    ' Writes each subroutine's current number back into it after the shift.
    For i As Integer = 1 To BlockLista.NumberOfSubs
      BlockListaSubs(i).SubIndex = Str(i)
    Next i
    If BlockLista.NumberOfSubs > 0 Then
      CreateSubRoutineMenus()
    Else
      ' CreateSubRoutineMenus is not called when no subroutines remain, so the strip buttons are
      ' removed here instead.
      If BlockForm.MenustripSubFolders IsNot Nothing Then
        For Each MenuStripSubDeleteItem As ToolStripMenuItem In BlockForm.MenustripSubFolders
          BlockForm.MenuStripSubRoutines.Items.Remove(MenuStripSubDeleteItem)
        Next MenuStripSubDeleteItem
      End If
      RemoveSubDeleteItems()
      CreateSubDeleteItems()
    End If

    ' Rewrites every main grid row so that cleared and renumbered references appear.
    For n As Integer = 1 To BlockLista.NumberOfBlocks
      BlockForm.Skrivgridrad(n)
    Next n
    BlockForm.DataGridView1.Refresh()
    If MySubForm IsNot Nothing Then
      Index = MySubForm.ThisFormSubIndex
      ' Count is NumberOfSubs plus one because of slot 0, so an editor whose subroutine number no
      ' longer exists is dropped.
      If BlockListaSubs.Count > Index Then
        For n As Integer = 1 To BlockListaSubs(Index).SubRoutineBlockList.NumberOfBlocks
          MySubForm.Skrivgridrad(n)
        Next n
      Else
        ' Its subroutine is gone: let the editor go, so that nothing reads the deleted list through it
        MySubForm = Nothing
      End If
    End If
    BlockForm.SetupAutoCompleteList()
  End Sub

  ''' <summary>
  ''' Tries "Subrutin 1", "Subrutin 2" and so on. Str puts a space before a positive number. NamnUpptaget
  ''' is set when the candidate is already taken. With "Subrutin 1" and "Subrutin 2" present, two
  ''' passes match and "Subrutin 3" is returned; with no subroutines, "Subrutin 1" is returned at
  ''' once.
  ''' </summary>
  Private Function SuggestSubRoutineName() As String
    Dim NbrOfSubs As Integer
    SuggestSubRoutineName = ""
    Dim NamnUpptaget As Boolean
    Dim i As Integer, Index As Integer = 1
    NamnUpptaget = False

    NbrOfSubs = BlockLista.NumberOfSubs
    Do
      NamnUpptaget = False
      SuggestSubRoutineName = "Subrutin" & Str(Index)
      If NbrOfSubs > 0 Then
        For i = 1 To NbrOfSubs
          If BlockListaSubs(i).Name = SuggestSubRoutineName Then
            NamnUpptaget = True
            Index = Index + 1
          End If
        Next i
      End If
    Loop Until Not NamnUpptaget

  End Function

  ''' <summary>
  ''' Sets Ipar4 to 0 on every type 51 or 52 block that holds SubIndex, in the main list and in
  ''' every subroutine, including the one being deleted. This runs before the shift, so later
  ''' numbers moving into SubIndex are not cleared.
  ''' </summary>
  Private Sub CheckIfCallsOKAfterSubDelete(ByVal SubIndex As Integer)
    Dim SubRoutineNumber As Integer, SubBlockNumber As Integer
    For SubBlockNumber = 1 To BlockLista.NumberOfBlocks
      If (BlockLista.Block(SubBlockNumber).Btyp = 51 Or BlockLista.Block(SubBlockNumber).Btyp = 52) AndAlso
         BlockLista.Block(SubBlockNumber).Ipar4 = SubIndex Then
        BlockLista.Block(SubBlockNumber).Ipar4 = 0
      End If
    Next SubBlockNumber

    For SubRoutineNumber = 1 To BlockLista.NumberOfSubs
      For SubBlockNumber = 1 To BlockListaSubs(SubRoutineNumber).SubRoutineBlockList.NumberOfBlocks
        If (BlockListaSubs(SubRoutineNumber).SubRoutineBlockList.Block(SubBlockNumber).Btyp = 51 Or
            BlockListaSubs(SubRoutineNumber).SubRoutineBlockList.Block(SubBlockNumber).Btyp = 52) AndAlso
           BlockListaSubs(SubRoutineNumber).SubRoutineBlockList.Block(SubBlockNumber).Ipar4 = SubIndex Then
          BlockListaSubs(SubRoutineNumber).SubRoutineBlockList.Block(SubBlockNumber).Ipar4 = 0
        End If
      Next SubBlockNumber
    Next SubRoutineNumber
  End Sub

End Module
