''' <summary>
''' Editorn för blocklistan (HMeny "Konfigurering Av Blocklista"). En rad i DataGridView1 per
''' blockrad: gridrad r - 1 visar blockrad r, och sista gridraden är den lediga raden efter listan.
''' Kolumn 0 radnummer, 1 blocktyp, 2 till 9 Par1 till Par8, 10 kommentar. Dubbelklick på blocktypen
''' öppnar BlockValForm, på en parameter eller kommentaren BTxtEdit (eller SelectSubroutine för
''' subrutinnamn). ListIndex 0 är huvudlistan; SubBlockFormulär ärver formuläret med sin subrutin.
''' </summary>
Public Class BlockForm

    Protected ListIndex As Integer = 0

    Public SubSToolStripMenuItem As ToolStripMenuItem
    Public SubDeleteMenuItem As ToolStripMenuItem
    Public SubDeleteItem() As ToolStripMenuItem
    Public MenustripSubFolders() As ToolStripMenuItem

    ''' <summary>
    ''' Panelen som bär BlockABUsageFormulär; dess stängknapp tar bort båda.
    ''' </summary>
    Public MyPanel As Panel
    Public MyABInfoForm As BlockABUsageFormulär

    ''' <summary>
    ''' Sökt A- resp B-nummer som Markera_A / Markera_B färgar i listan (sätts av BlockToolsForm).
    ''' </summary>
    Public Sökt_A As Integer
    Public Sökt_B As Integer

    ' Raden och kolumnen som BTxtEdit redigerar
    Private EditRow As Integer
    Private EditCol As Integer

    ''' <summary>
    ''' Den lista formuläret visar: huvudlistan eller subrutinens lista.
    ''' </summary>
    Protected Function Lista() As ClassblockListor
        If ListIndex = 0 Then Return RegModul.BlockLista
        Return RegModul.BlockListaSubs(ListIndex).SubRoutineBlockList
    End Function

    Private Sub BlockForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        DataGridView1.ColumnCount = 11
        DataGridView1.Columns(0).HeaderText = "Rad"
        DataGridView1.Columns(1).HeaderText = "Block"
        For i = 1 To 8
            DataGridView1.Columns(i + 1).HeaderText = "Par" & Trim(Str(i))
            DataGridView1.Columns(i + 1).Width = 80
        Next
        DataGridView1.Columns(10).HeaderText = "Kommentar"
        DataGridView1.Columns(0).Width = 40
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(10).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        For Each col As DataGridViewColumn In DataGridView1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        If ListIndex = 0 Then
            RegModul.BlockLista.CalcBlockListsize()
            CreateSubRoutineFirstMenu()
        Else
            RegModul.BlockLista.CalcBlockListsizeSub(ListIndex)
            Me.Text = "Subrutin " & RegModul.BlockListaSubs(ListIndex).Name
            MenuStripSubRoutines.Visible = False
            BytParametrarToolStripMenuItem.Visible = False
            InitListaToolStripMenuItem.Visible = False
            ABAnvändningToolStripMenuItem.Visible = False
        End If
        RefreshDataGridView()
        RegModul.BlockLista.UpdateAFreeList(ListIndex)
        RegModul.BlockLista.UpdateBFreeList(ListIndex)
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Storleken på listan i StorlekLabel (huvudlistan skriver ClassblockListor.SkrivStorlek).
    ''' </summary>
    Public Sub SkrivStorlek()
        StorlekLabel.Text = "Storlek " + Str(Lista.NumberOfBlocks) + " rader"
        StorlekLabel.Refresh()
    End Sub

    ''' <summary>
    ''' Ritar om hela listan: NumberOfBlocks rader plus en ledig rad.
    ''' </summary>
    Public Sub RefreshDataGridView(Optional ByVal SubIndex As Integer = 0)
        Dim Row As Integer
        Dim Antal As Integer = Lista.NumberOfBlocks + 1
        If Antal > ClassblockListor.BlocklistMax Then Antal = ClassblockListor.BlocklistMax
        DataGridView1.RowCount = Antal
        For Row = 1 To Antal
            Skrivgridrad(Row)
        Next
        If ListIndex = 0 Then RegModul.BlockLista.SkrivStorlek() Else SkrivStorlek()
    End Sub

    ''' <summary>
    ''' Skriver blockrad Row i gridrad Row - 1 med blocktypens texter för varje parameter.
    ''' </summary>
    Public Sub Skrivgridrad(ByVal Row As Integer)
        Dim i As Integer
        Dim BTyp As Integer
        Dim Blk As ClassBlock

        If Row < 1 Or Row > DataGridView1.RowCount Then Exit Sub
        Blk = Lista.Block(Row)
        BTyp = Blk.Btyp
        With DataGridView1.Rows(Row - 1)
            .Cells(0).Value = Str(Row)
            .Cells(0).Style.BackColor = Blk.RowColor
            .Cells(1).Value = Trim(RegModul.BlockTyp(BTyp).Namn)
            .Cells(1).ToolTipText = RegModul.BlockTyp(BTyp).ToolTipText(0)
            For i = 1 To 8
                .Cells(i + 1).Value = ParameterText(Blk, i)
                .Cells(i + 1).ToolTipText = RegModul.BlockTyp(BTyp).ToolTipText(i)
                .Cells(i + 1).Style.BackColor = Color.Empty
            Next
            .Cells(10).Value = RegModul.BasicMethod.RemoveQuotes(Blk.Bkommentar)
        End With
    End Sub

    ''' <summary>
    ''' Texten för parameter i (1-4 Ipar, 5-8 FPar) efter ParameterTypFör: 0 tom, 1 och 2
    ''' PreText + värde + EndText, 3 subrutinens namn.
    ''' </summary>
    Private Function ParameterText(ByVal Blk As ClassBlock, ByVal i As Integer) As String
        Dim Typ As ClassBlockTyper = RegModul.BlockTyp(Blk.Btyp)
        Dim Värde As String = Trim(Str(ParameterVärde(Blk, i)))
        Select Case ParameterTypFör(Blk, i)
            Case "1", "2"
                Return Trim(Trim(Mid(Typ.PreText, (i - 1) * 3 + 1, 3)) & " " & Värde & " " & Mid(Typ.EndText, (i - 1) * 3 + 1, 3))
            Case "3"
                If Blk.Ipar4 > 0 And Blk.Ipar4 <= RegModul.BlockLista.NumberOfSubs Then Return RegModul.BlockListaSubs(Blk.Ipar4).Name
                Return "?????"
            Case Else
                Return Mid(Typ.ParamEmptyText, (i - 1) * 3 + 1, 1)
        End Select
    End Function

    ''' <summary>
    ''' Blocktypens ParameterTyp för parameter i, men Par5 är en konstant (typ 2) när Nollkoll märker
    ''' Par2 och Par2 är 0: då räknar ADD, SUB, MUL och DIV med Par5 i stället för A(Par2).
    ''' </summary>
    Private Function ParameterTypFör(ByVal Blk As ClassBlock, ByVal i As Integer) As String
        If i = 5 And Mid(RegModul.BlockTyp(Blk.Btyp).Nollkoll, 2, 1) = "1" And Blk.Ipar2 = 0 Then Return "2"
        Return Mid(RegModul.BlockTyp(Blk.Btyp).ParameterTyp, i, 1)
    End Function

    Private Function ParameterVärde(ByVal Blk As ClassBlock, ByVal i As Integer) As Single
        Select Case i
            Case 1 : Return Blk.Ipar1
            Case 2 : Return Blk.Ipar2
            Case 3 : Return Blk.Ipar3
            Case 4 : Return Blk.Ipar4
            Case 5 : Return Blk.FPar1
            Case 6 : Return Blk.FPar2
            Case 7 : Return Blk.FPar3
            Case Else : Return Blk.FPar4
        End Select
    End Function

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim Row As Integer = e.RowIndex + 1
        Dim ParTyp As String
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        BTxtEdit.Visible = False

        Select Case e.ColumnIndex
            Case 1
                Dim ValForm As New BlockValForm(ListIndex)
                ValForm.ShowDialog()
                If Lista.BlockTypeSelected >= 0 Then
                    If ListIndex = 0 Then
                        RegModul.BlockLista.PopulateGridRow(Row, Lista.BlockTypeSelected)
                    Else
                        RegModul.BlockLista.PopulateGridRowSub(ListIndex, Row, Lista.BlockTypeSelected)
                    End If
                    UppdateraFriLista()
                End If
            Case 2 To 9
                ParTyp = ParameterTypFör(Lista.Block(Row), e.ColumnIndex - 1)
                If ParTyp = "3" Then
                    RegModul.BlockLista.SelectSubroutine(ListIndex, Row)
                    Skrivgridrad(Row)
                ElseIf ParTyp = "1" Or ParTyp = "2" Then
                    VisaEdit(Row, e.ColumnIndex, Trim(Str(ParameterVärde(Lista.Block(Row), e.ColumnIndex - 1))))
                End If
            Case 10
                If Lista.Block(Row).Btyp > 0 Then VisaEdit(Row, e.ColumnIndex, Lista.Block(Row).Bkommentar)
        End Select
    End Sub

    ''' <summary>
    ''' Lägger BTxtEdit över cellen med dess värde.
    ''' </summary>
    Private Sub VisaEdit(ByVal Row As Integer, ByVal Col As Integer, ByVal Text As String)
        Dim r As Rectangle = DataGridView1.GetCellDisplayRectangle(Col, Row - 1, False)
        EditRow = Row
        EditCol = Col
        BTxtEdit.Left = DataGridView1.Left + r.Left
        BTxtEdit.Top = DataGridView1.Top + r.Top
        BTxtEdit.Width = r.Width
        BTxtEdit.Text = Text
        BTxtEdit.Visible = True
        BTxtEdit.BringToFront()
        BTxtEdit.Focus()
        BTxtEdit.SelectAll()
    End Sub

    Private Sub BTxtEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles BTxtEdit.KeyDown
        If e.KeyCode = Keys.Enter Then
            SparaEdit()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Escape Then
            BTxtEdit.Visible = False
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub BTxtEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTxtEdit.Leave
        SparaEdit()
    End Sub

    ''' <summary>
    ''' Sparar BTxtEdits text i raden: Par1-4 som heltal, Par5-8 som flyttal, annars kommentaren.
    ''' </summary>
    Private Sub SparaEdit()
        Dim Tmp As String
        If Not BTxtEdit.Visible Then Exit Sub
        BTxtEdit.Visible = False
        With Lista.Block(EditRow)
            Select Case EditCol
                Case 2 To 5
                    Tmp = RegModul.BasicMethod.GetNumericInt(BTxtEdit.Text)
                    If Not IsNumeric(Tmp) Then Exit Sub
                    If UtanförAB(CSng(Tmp)) Then Beep() : Exit Sub
                    Select Case EditCol
                        Case 2 : .Ipar1 = CInt(Tmp)
                        Case 3 : .Ipar2 = CInt(Tmp)
                        Case 4 : .Ipar3 = CInt(Tmp)
                        Case 5 : .Ipar4 = CInt(Tmp)
                    End Select
                Case 6 To 9
                    Tmp = RegModul.BasicMethod.GetNumericFloat(BTxtEdit.Text)
                    If Not IsNumeric(Tmp) Then Exit Sub
                    If UtanförAB(CSng(Tmp)) Then Beep() : Exit Sub
                    Select Case EditCol
                        Case 6 : .FPar1 = CSng(Tmp)
                        Case 7 : .FPar2 = CSng(Tmp)
                        Case 8 : .FPar3 = CSng(Tmp)
                        Case 9 : .FPar4 = CSng(Tmp)
                    End Select
                Case 10
                    .Bkommentar = BTxtEdit.Text
            End Select
        End With
        Skrivgridrad(EditRow)
        If EditCol <= 5 Then UppdateraFriLista()
    End Sub

    ''' <summary>
    ''' Sant när den redigerade parametern är ett A- eller B-nummer (PreText "A" eller "B") utanför
    ''' A(0 till maxA) respektive B(0 till maxB), som exekveringen annars skulle läsa utanför.
    ''' </summary>
    Private Function UtanförAB(ByVal Värde As Single) As Boolean
        Select Case Trim(Mid(RegModul.BlockTyp(Lista.Block(EditRow).Btyp).PreText, (EditCol - 2) * 3 + 1, 3))
            Case "A" : Return Värde < 0 Or Värde > ClassblockListor.maxA
            Case "B" : Return Värde < 0 Or Värde > ClassblockListor.maxB
        End Select
        Return False
    End Function

    Private Sub UppdateraFriLista()
        RegModul.BlockLista.UpdateAFreeList(ListIndex)
        RegModul.BlockLista.UpdateBFreeList(ListIndex)
    End Sub

    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DataGridView1.Scroll
        SparaEdit()
    End Sub

    ''' <summary>
    ''' Färgar de parametrar i listan som använder A(Sökt_A).
    ''' </summary>
    Public Sub Markera_A()
        Markera(Sökt_A, True)
    End Sub

    Public Sub Markera_B()
        Markera(Sökt_B, False)
    End Sub

    Private Sub Markera(ByVal Index As Integer, ByVal AVärde As Boolean)
        Dim Row, i As Integer
        Dim Mask() As Boolean
        Dim Första As Integer = 0
        For Row = 1 To Math.Min(Lista.NumberOfBlocks, DataGridView1.RowCount)
            If AVärde Then Mask = RegModul.BlockTyp(Lista.Block(Row).Btyp).A_mask Else Mask = RegModul.BlockTyp(Lista.Block(Row).Btyp).B_mask
            For i = 1 To 4
                If Mask(i) And ParameterVärde(Lista.Block(Row), i) = Index Then
                    DataGridView1.Rows(Row - 1).Cells(i + 1).Style.BackColor = Color.Yellow
                    If Första = 0 Then Första = Row
                Else
                    DataGridView1.Rows(Row - 1).Cells(i + 1).Style.BackColor = Color.Empty
                End If
            Next
        Next
        If Första > 0 Then DataGridView1.FirstDisplayedScrollingRowIndex = Första - 1
    End Sub

    ''' <summary>
    ''' Fyller BlockLista.ARowUsedList med de rader (huvudlistan SubIndex 0 och alla subrutiner)
    ''' där A(AIndex) står i en A-parameter.
    ''' </summary>
    Public Sub CreateRowsForAUsed(ByVal AIndex As Integer, ByVal SubIndex As Integer)
        CreateRowsForUsed(AIndex, True, RegModul.BlockLista.ARowUsedList)
    End Sub

    Public Sub CreateRowsForBUsed(ByVal BIndex As Integer, ByVal SubIndex As Integer)
        CreateRowsForUsed(BIndex, False, RegModul.BlockLista.BRowUsedList)
    End Sub

    Private Sub CreateRowsForUsed(ByVal Index As Integer, ByVal AVärde As Boolean, ByVal UsedList As List(Of StructRowABUsed))
        Dim Sb, Row, i As Integer
        Dim L As ClassblockListor
        Dim Mask() As Boolean
        Dim Used As StructRowABUsed
        UsedList.Clear()
        For Sb = 0 To RegModul.BlockLista.NumberOfSubs
            If Sb = 0 Then L = RegModul.BlockLista Else L = RegModul.BlockListaSubs(Sb).SubRoutineBlockList
            For Row = 1 To L.NumberOfBlocks
                If AVärde Then Mask = RegModul.BlockTyp(L.Block(Row).Btyp).A_mask Else Mask = RegModul.BlockTyp(L.Block(Row).Btyp).B_mask
                For i = 1 To 4
                    If Mask(i) And ParameterVärde(L.Block(Row), i) = Index Then
                        Used = New StructRowABUsed(0)
                        Used.RowIndex = Row
                        Used.SubIndex = Sb
                        UsedList.Add(Used)
                        Exit For
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Subrutinernas namn som förslag när man skriver i BTxtEdit.
    ''' </summary>
    Public Sub SetupAutoCompleteList()
        Dim Namn As New AutoCompleteStringCollection
        For i As Integer = 1 To RegModul.BlockLista.NumberOfSubs
            Namn.Add(RegModul.BlockListaSubs(i).Name)
        Next
        BTxtEdit.AutoCompleteCustomSource = Namn
        BTxtEdit.AutoCompleteSource = AutoCompleteSource.CustomSource
        BTxtEdit.AutoCompleteMode = AutoCompleteMode.SuggestAppend
    End Sub

    Private Sub BytParametrarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BytParametrarToolStripMenuItem.Click
        Dim Tools As New BlockToolsForm
        ' Modal, like the copy and init-list dialogs: under Mono a window shown with Show while
        ' this modal editor is up has its activation handed back to the editor once any dialog
        ' has been opened here, so it gets no keyboard.
        Tools.ShowDialog(Me)
    End Sub

    Private Sub KopieraRaderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopieraRaderToolStripMenuItem.Click
        Dim Row As Integer = 1
        If DataGridView1.CurrentCell IsNot Nothing Then Row = DataGridView1.CurrentCell.RowIndex + 1
        Dim Kopiera As New BlockListCopyFormulär(ListIndex, Row)
        Kopiera.ShowDialog()
        UppdateraFriLista()
    End Sub

    Private Sub InitListaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InitListaToolStripMenuItem.Click
        Dim InitLista As New InitListFormulär
        InitLista.ShowDialog()
    End Sub

    Private Sub ABAnvändningToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABAnvändningToolStripMenuItem.Click
        If MyABInfoForm IsNot Nothing Then Exit Sub
        MyABInfoForm = New BlockABUsageFormulär
        MyABInfoForm.TopLevel = False
        MyPanel = New Panel
        MyPanel.BorderStyle = BorderStyle.FixedSingle
        MyPanel.Location = New Point(DataGridView1.Left + 20, DataGridView1.Top + 20)
        ' Inom formulärets kant, så att dess Stäng syns
        MyABInfoForm.Height = Math.Min(MyABInfoForm.Height, Me.ClientSize.Height - MyPanel.Top - 2)
        MyPanel.Size = MyABInfoForm.Size
        MyPanel.Controls.Add(MyABInfoForm)
        Me.Controls.Add(MyPanel)
        MyPanel.BringToFront()
        MyABInfoForm.Show()
    End Sub

    Private Sub StängButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StängButton.Click
        SparaEdit()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Huvudlistans formulär tas bort när det stängs, så att nästa öppning läser listan och
    ''' subrutinerna på nytt (en subrutineditor skapas ny varje gång).
    ''' </summary>
    Private Sub BlockForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If ListIndex = 0 Then Me.Dispose()
    End Sub

End Class
