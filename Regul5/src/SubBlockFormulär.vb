''' <summary>
''' Editorn för en subrutins blocklista, öppnas från BlockForms subrutinmeny
''' (BlockListaSubrutiner.MenustripSubFolders_Click). Samma rutnät och redigering som BlockForm,
''' men på RegModul.BlockListaSubs(ThisFormSubIndex).SubRoutineBlockList.
''' </summary>
Public Class SubBlockFormulär
    Inherits BlockForm

    Public ThisFormSubIndex As Integer

    Public Sub New(ByVal MySubIndex As Integer)
        MyBase.New()
        ThisFormSubIndex = MySubIndex
        ListIndex = MySubIndex
    End Sub

End Class
