''' <summary>
''' One subroutine's state; the methods below always read and write the global
''' RegModul.BlockListaSubs entry at SubIndex rather than Me.
''' </summary>
<Serializable()> Public Class ClassBlocklistaSubroutines
    Public SubRoutineBlockList As ClassblockListor
    Public Name As String
    Public ToolTipText As String
    Public StartRow As Integer
    Public SubIndex As Integer
    Public DebugColor As Color
    Public ReturnRow As List(Of Integer)
    Public JMPList As List(Of Integer)
    Public NumberOfJMP As Integer
    Public FirstTimeFlag As Boolean

    ''' <summary>
    ''' Leaves every field at its default, so SubRoutineBlockList, ReturnRow and JMPList stay
    ''' Nothing until assigned.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal MyIndex As Integer, ByVal MyName As String)
        ' Capacity 500 matches the 1 to 500 scan in CheckReturnAtEndOfList.
        Me.SubRoutineBlockList = New ClassblockListor(500)
        Me.SubIndex = MyIndex
        Me.Name = MyName
        Me.ToolTipText = ""
        Me.DebugColor = Color.LightGray
        ReturnRow = New List(Of Integer)
        JMPList = New List(Of Integer)
        NumberOfJMP = 0
        FirstTimeFlag = True
    End Sub


    Public Sub CheckReturnAtEndOfList()
        Dim AddReturn As Boolean = True
        Dim i As Integer
        Dim ReturnFound As Boolean = False
        Dim LastBlock As Integer = 0
        ' A slot counts as used when Btyp > 0, and LastBlock ends as the highest used index; e.g.
        ' blocks at 10, 11 and 12 with no type 53 get a return at 13.
        For i = 1 To 500
            If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).Btyp > 0 Then AddReturn = False
            If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).Btyp = 53 Then ReturnFound = True
            If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).Btyp > 0 Then LastBlock = i
        Next
        ' With no used slot at all, the return goes to slot 10 instead of slot 1.
        If AddReturn Then
            'empty list,add return block as first block
            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(10).Btyp = 53
        ElseIf Not ReturnFound Then
            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(LastBlock + 1).Btyp = 53
        End If
        ' The size is recalculated whether or not a return was written.
        RegModul.BlockLista.CalcBlockListsizeSub(SubIndex)
    End Sub

    Public Sub CreateJMPList()
        Dim i As Integer
        RegModul.BlockListaSubs(SubIndex).NumberOfJMP = 0
        RegModul.BlockListaSubs(SubIndex).JMPList.Clear()
        For i = 1 To RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks
            ' Only backward or self targets are recorded: block 20 with FPar1 15 is added, with
            ' FPar1 25 it is not.
            If ((RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).Btyp = 49) Or (RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).Btyp = 50)) _
            And (RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).FPar1 <= i) Then
                RegModul.BlockListaSubs(SubIndex).JMPList.Add(i)
                RegModul.BlockListaSubs(SubIndex).NumberOfJMP += 1
            End If
        Next i
    End Sub
    Public Sub ResetJMPBlocks()
        Dim Ii As Integer
        ' Clears ITemp1 on the jump rows listed in JMPList.
        For Ii = 0 To RegModul.BlockListaSubs(SubIndex).NumberOfJMP - 1
            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(RegModul.BlockListaSubs(SubIndex).JMPList(Ii)).ITemp1 = 0
        Next
    End Sub

End Class
