' Function-block programming: the block-list editor, the subroutine editor and the block rules
' that a run of the list rests on (ClassBlockExecute / ClassBlockSubExecute on RegModul.A/B).
Imports System.Reflection

Public Class BlocksTests

    ' A fresh main list with its block types, one empty subroutine, rate 1 update/s.
    Private Shared Sub NyLista()
        RegulatorObjekt.CreateBlockLista()
        RegulatorObjekt.CreateBlockTyper()
        RegModul.BlockLista.NumberOfSubs = 1
        ReDim RegModul.BlockListaSubs(1)
        RegModul.BlockListaSubs(1) = New ClassBlocklistaSubroutines(1, "Sub1")
        RegModul.BlockLista.UpdateRateSetP = 1
        RegModul.BlockLista.FirstTimeFlag = False
        Array.Clear(RegModul.A, 0, RegModul.A.Length)
    End Sub

    Private Shared Sub Rad(L As ClassblockListor, Row As Integer, BTyp As Integer, I1 As Integer, I2 As Integer, I3 As Integer, Optional F1 As Single = 0, Optional F2 As Single = 0)
        L.Block(Row).Btyp = BTyp
        L.Block(Row).Ipar1 = I1 : L.Block(Row).Ipar2 = I2 : L.Block(Row).Ipar3 = I3
        L.Block(Row).FPar1 = F1 : L.Block(Row).FPar2 = F2
        If Row > L.NumberOfBlocks Then L.NumberOfBlocks = Row
    End Sub

    Private Shared Sub Anropa(o As Object, Metod As String, Arg As EventArgs)
        Dim m As MethodInfo = o.GetType().GetMethod(Metod, BindingFlags.NonPublic Or BindingFlags.Instance)
        m.Invoke(o, If(m.GetParameters().Length = 2, New Object() {Nothing, Arg}, New Object() {Arg}))
    End Sub

    <Fact>
    Public Sub EditorShowsRowsAndChangesTypeAndParameter()
        NyLista()
        Rad(RegModul.BlockLista, 1, 12, 1, 2, 3)
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        Assert.Equal(RegModul.BlockLista.NumberOfBlocks + 1, f.DataGridView1.RowCount)
        Assert.Equal("ADD", f.DataGridView1.Rows(0).Cells(1).Value)
        Assert.Equal("A 2", f.DataGridView1.Rows(0).Cells(3).Value)
        ' A 3 is used (red tile), A 4 is free
        Assert.Equal(Color.Red, f.ListViewAfree.Items(2).ForeColor)
        Assert.NotEqual(Color.Red, f.ListViewAfree.Items(3).ForeColor)
        ' New block type on row 2 (what BlockValForm's choice leads to)
        RegModul.BlockLista.PopulateGridRow(2, 9)
        Assert.Equal("MUL", f.DataGridView1.Rows(1).Cells(1).Value)
        ' Double-click Par2 of row 1, type 7, Enter
        Anropa(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(3, 0))
        Assert.True(f.BTxtEdit.Visible)
        f.BTxtEdit.Text = "7"
        Anropa(f.BTxtEdit, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(7, RegModul.BlockLista.Block(1).Ipar2)
        Assert.Equal("A 7", f.DataGridView1.Rows(0).Cells(3).Value)
        ' The subroutine menu holds the subroutine
        Assert.Equal("&Sub1", f.MenustripSubFolders(1).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SubroutineEditorShowsItsOwnList()
        NyLista()
        Rad(RegModul.BlockListaSubs(1).SubRoutineBlockList, 1, 9, 4, 5, 6)
        Dim f As New SubBlockFormulär(1)
        BlockListaSubrutiner.MySubForm = f
        f.Show()
        Application.DoEvents()
        Assert.Equal("Subrutin Sub1", f.Text)
        Assert.Equal("MUL", f.DataGridView1.Rows(0).Cells(1).Value)
        Assert.Equal("A 6", f.DataGridView1.Rows(0).Cells(4).Value)
        RegModul.BlockLista.PopulateGridRowSub(1, 2, 1)
        Assert.Equal("ACOPYTOA", f.DataGridView1.Rows(1).Cells(1).Value)
        f.Close()
        BlockListaSubrutiner.MySubForm = Nothing
    End Sub

    <Fact>
    Public Sub DebuggerShowsTheValuesOfARunningList()
        NyLista()
        Rad(RegModul.BlockLista, 1, 12, 1, 0, 1, 1)        ' A1 = A1 + 1 each pass
        Dim d As New DebugForm
        d.Show()
        Application.DoEvents()
        RegModul.Blocks.ExecuteBlockList()
        Anropa(d, "DebugTimer_Tick", EventArgs.Empty)
        Assert.Equal(FormatNumber(1, 2), d.DataGridView1.Rows(0).Cells(3).Value)
        RegModul.Blocks.ExecuteBlockList()
        Anropa(d, "DebugTimer_Tick", EventArgs.Empty)
        Assert.Equal(FormatNumber(2, 2), d.DataGridView1.Rows(0).Cells(3).Value)
        d.Dispose()
    End Sub

    <Fact>
    Public Sub AddMulAndLogicBlocksWriteAAndB()
        NyLista()
        RegModul.A(1) = 2 : RegModul.A(2) = 3
        RegModul.B(1) = True : RegModul.B(2) = False
        Rad(RegModul.BlockLista, 1, 12, 1, 2, 3)           ' A3 = A1 + A2
        Rad(RegModul.BlockLista, 2, 12, 1, 0, 4, 10)       ' A4 = A1 + 10 (Par2 = 0)
        Rad(RegModul.BlockLista, 3, 9, 1, 2, 5)            ' A5 = A1 * A2
        Rad(RegModul.BlockLista, 4, 29, 1, 2, 3)           ' B3 = B1 AND B2
        Rad(RegModul.BlockLista, 5, 30, 1, 2, 4)           ' B4 = B1 OR B2
        RegModul.BlockLista.Block(4).Ipar4 = 0 : RegModul.BlockLista.Block(5).Ipar4 = 0
        RegModul.Blocks.ExecuteBlockList()
        Assert.Equal(5.0F, RegModul.A(3))
        Assert.Equal(12.0F, RegModul.A(4))
        Assert.Equal(6.0F, RegModul.A(5))
        Assert.False(RegModul.B(3))
        Assert.True(RegModul.B(4))
    End Sub

    ' DIV by a signal of 0, in the main list and in a subroutine, leaves the output as it was.
    <Fact>
    Public Sub DivisionByAZeroSignalKeepsTheOutput()
        NyLista()
        RegModul.A(1) = 6 : RegModul.A(3) = 9 : RegModul.A(4) = 9
        Rad(RegModul.BlockLista, 1, 16, 1, 2, 3)           ' A3 = A1 / A2, A2 = 0
        Rad(RegModul.BlockLista, 2, 51, 0, 0, 0)
        RegModul.BlockLista.Block(2).Ipar4 = 1             ' CALL Sub1
        Rad(RegModul.BlockListaSubs(1).SubRoutineBlockList, 1, 16, 1, 2, 4)   ' sub: A4 = A1 / A2
        RegModul.Blocks.ExecuteBlockList()
        Assert.Equal({9.0F, 9.0F}, {RegModul.A(3), RegModul.A(4)})
    End Sub

    ' TRÖGHET passes a fall larger than its band, in the main list and in a subroutine.
    <Fact>
    Public Sub InertiaPassesAFallLargerThanItsBand()
        NyLista()
        Rad(RegModul.BlockLista, 1, 18, 1, 2, 0, 1)        ' A2 = A1 once A1 has moved more than 1
        Rad(RegModul.BlockLista, 2, 51, 0, 0, 0)
        RegModul.BlockLista.Block(2).Ipar4 = 1             ' CALL Sub1
        Rad(RegModul.BlockListaSubs(1).SubRoutineBlockList, 1, 18, 1, 3, 0, 1)   ' sub: A3 likewise
        RegModul.A(1) = 10
        RegModul.Blocks.ExecuteBlockList()
        RegModul.A(1) = 5
        RegModul.Blocks.ExecuteBlockList()
        Assert.Equal({5.0F, 5.0F}, {RegModul.A(2), RegModul.A(3)})
    End Sub

    <Fact>
    Public Sub CountedJumpBackRepeatsRowsOnEveryPass()
        NyLista()
        RegModul.A(2) = 1
        Rad(RegModul.BlockLista, 1, 12, 1, 2, 1)           ' A1 = A1 + 1
        Rad(RegModul.BlockLista, 2, 49, 0, 0, 0, 0, 3)     ' JMP to row 0 (runs row 1 again), 3 times
        RegModul.BlockLista.CreateJMPList()
        RegModul.Blocks.ExecuteBlockList()
        Assert.Equal(3.0F, RegModul.A(1))
        RegModul.Blocks.ExecuteBlockList()
        Assert.Equal(6.0F, RegModul.A(1))
    End Sub

    <Fact>
    Public Sub CallRunsTheSubroutineAndReturns()
        NyLista()
        RegModul.A(1) = 4
        Dim S As ClassblockListor = RegModul.BlockListaSubs(1).SubRoutineBlockList
        Rad(S, 1, 1, 1, 2, 0)                              ' sub: A2 = A1
        Rad(S, 2, 53, 0, 0, 0)                             ' RETURN
        Rad(S, 3, 1, 1, 3, 0)                              ' never reached
        Rad(RegModul.BlockLista, 1, 51, 0, 0, 0)
        RegModul.BlockLista.Block(1).Ipar4 = 1             ' CALL Sub1
        Rad(RegModul.BlockLista, 2, 12, 2, 0, 5, 1)        ' A5 = A2 + 1 after the call
        RegModul.Blocks.ExecuteBlockList()
        Assert.Equal(4.0F, RegModul.A(2))
        Assert.Equal(0.0F, RegModul.A(3))
        Assert.Equal(5.0F, RegModul.A(5))
    End Sub

    ' A subroutine that repeats a call of another subroutine 3 times comes to its end.
    <Fact>
    Public Sub CountedLoopAroundACallInASubroutineEnds()
        NyLista()
        RegModul.BlockLista.NumberOfSubs = 2
        ReDim Preserve RegModul.BlockListaSubs(2)
        RegModul.BlockListaSubs(2) = New ClassBlocklistaSubroutines(2, "Sub2")
        Dim S As ClassblockListor = RegModul.BlockListaSubs(1).SubRoutineBlockList
        Rad(S, 1, 51, 0, 0, 0)
        S.Block(1).Ipar4 = 2                               ' sub 1: CALL Sub2
        Rad(S, 2, 49, 0, 0, 0, 0, 3)                       ' JMP to row 0, 3 times
        RegModul.BlockListaSubs(1).CreateJMPList()
        Rad(RegModul.BlockListaSubs(2).SubRoutineBlockList, 1, 12, 1, 0, 1, 1)   ' sub 2: A1 = A1 + 1
        Rad(RegModul.BlockLista, 1, 51, 0, 0, 0)
        RegModul.BlockLista.Block(1).Ipar4 = 1             ' CALL Sub1
        Dim Run As New Threading.Thread(Sub() RegModul.Blocks.ExecuteBlockList())
        Run.Start()
        Dim Ended As Boolean = Run.Join(5000)
        If Not Ended Then Run.Abort()
        Assert.True(Ended)
        Assert.Equal(3.0F, RegModul.A(1))
    End Sub

    <Fact>
    Public Sub DeadTimeDelaysTheInputByItsBufferOfPasses()
        NyLista()
        Rad(RegModul.BlockLista, 1, 6, 1, 2, 0, 2, 7)      ' A2 = A1 after 2 s = a buffer of 2 passes, start 7
        RegModul.Blocks.CreateDödstidsBlockAll()
        RegModul.A(1) = 5
        For i As Integer = 1 To 3
            RegModul.Blocks.ExecuteBlockList()
            Assert.Equal(7.0F, RegModul.A(2))
        Next
        RegModul.Blocks.ExecuteBlockList()
        Assert.Equal(5.0F, RegModul.A(2))
    End Sub

    <Fact>
    Public Sub ChosenBlockTypeFillsTheRowAndLeavesTheEditorUsable()
        NyLista()
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        ' Double-click the type of row 1, pick ADD in BlockValForm, OK
        StartMenuTests.Dialogs(Sub() Anropa(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0)),
                               Sub(v)
                                   v.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = "ADD").Checked = True
                                   CType(v, BlockValForm).OKButton.PerformClick()
                               End Sub)
        Assert.Equal(12, RegModul.BlockLista.Block(1).Btyp)
        Assert.Equal("ADD", f.DataGridView1.Rows(0).Cells(1).Value)
        Assert.True(f.Enabled)
        ' The subroutine editor (modal) leaves the main form's free lists filled when it closes
        StartMenuTests.Dialogs(Sub() f.MenustripSubFolders(1).PerformClick())
        Assert.Equal(ClassblockListor.maxA, f.ListViewAfree.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub CopyDialogListsEveryRow()
        NyLista()
        Rad(RegModul.BlockLista, 1, 12, 1, 2, 3)
        Rad(RegModul.BlockLista, 2, 9, 1, 2, 3)
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        StartMenuTests.Dialogs(Sub() f.KopieraRaderToolStripMenuItem.PerformClick(),
                               Sub(c)
                                   Assert.Equal(2, CType(c, BlockListCopyFormulär).DataGridViewBlockLista.Rows.Count)
                                   Assert.Equal("MUL", CType(c, BlockListCopyFormulär).DataGridViewBlockLista.Rows(1).Cells(1).Value)
                               End Sub)
        f.Close()
    End Sub

    ' Row 3 copied in before row 1 of the same list arrives as itself, though the insert moves it down first.
    <Fact>
    Public Sub CopyDialogInsertsTheSelectedRowAboveItself()
        NyLista()
        Rad(RegModul.BlockLista, 1, 12, 1, 2, 3)
        Rad(RegModul.BlockLista, 2, 9, 1, 2, 3)
        Rad(RegModul.BlockLista, 3, 1, 1, 2, 0)
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        StartMenuTests.Dialogs(Sub() f.KopieraRaderToolStripMenuItem.PerformClick(),
                               Sub(c)
                                   Dim k As BlockListCopyFormulär = CType(c, BlockListCopyFormulär)
                                   k.DataGridViewBlockLista.ClearSelection()
                                   k.DataGridViewBlockLista.Rows(2).Selected = True
                                   k.ApplyButton.PerformClick()
                               End Sub)
        Assert.Equal({1, 12, 9, 1}, {RegModul.BlockLista.Block(1).Btyp, RegModul.BlockLista.Block(2).Btyp, RegModul.BlockLista.Block(3).Btyp, RegModul.BlockLista.Block(4).Btyp})
        f.Close()
    End Sub

    ' Closing the copy dialog without a copy leaves both editors at their 10 rows and the free row.
    <Fact>
    Public Sub CopyDialogClosedKeepsTheEditorsSize()
        NyLista()
        Rad(RegModul.BlockLista, 1, 12, 1, 2, 3)
        Rad(RegModul.BlockListaSubs(1).SubRoutineBlockList, 1, 9, 4, 5, 6)
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        Dim s As New SubBlockFormulär(1)
        BlockListaSubrutiner.MySubForm = s
        f.Show()
        s.Show()
        Application.DoEvents()
        StartMenuTests.Dialogs(Sub() s.KopieraRaderToolStripMenuItem.PerformClick())
        Assert.Equal(11, f.DataGridView1.RowCount)
        Assert.Equal(11, s.DataGridView1.RowCount)
        s.Close()
        BlockListaSubrutiner.MySubForm = Nothing
        f.Close()
    End Sub

    ' Two jumps to one row both keep that row through the copy's alias pass and back.
    <Fact>
    Public Sub CopyKeepsTheDestinationOfTwoJumpsToOneRow()
        NyLista()
        Rad(RegModul.BlockLista, 1, 49, 0, 0, 0, 4)
        Rad(RegModul.BlockLista, 2, 49, 0, 0, 0, 4)
        Rad(RegModul.BlockLista, 4, 9, 1, 2, 3)
        RegModul.BlockLista.CreateJumpAliasForList(0)
        RegModul.BlockLista.CreateJumpRowsForList(0)
        Assert.Equal(4.0F, RegModul.BlockLista.Block(2).FPar1)
    End Sub

    ' The A/B tools open as a dialog of the editor, like the copy dialog (a window shown beside the
    ' modal editor gets no keyboard under Mono and openbox once a dialog has been used there);
    ' Stäng gives the editor back.
    <Fact>
    Public Sub ToolsWindowIsADialogOfTheEditor()
        NyLista()
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        Assert.Equal({"BlockToolsForm:Vertyg För Blocklista"},
                     StartMenuTests.Dialogs(Sub() f.BytParametrarToolStripMenuItem.PerformClick(), Sub(t) CType(t, BlockToolsForm).AvbrytButton.PerformClick()))
        Assert.True(f.Enabled)
        f.Close()
    End Sub

    ' Double-click a parameter cell of row 1, type, Enter (what a user does in the editor).
    Private Shared Sub Skriv(f As BlockForm, Col As Integer, Text As String)
        Anropa(f.DataGridView1, "OnCellDoubleClick", New DataGridViewCellEventArgs(Col, 0))
        f.BTxtEdit.Text = Text
        Anropa(f.BTxtEdit, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub EditorShowsAndTakesTheParametersTheBlocksUse()
        NyLista()
        Rad(RegModul.BlockLista, 1, 28, 0, 0, 0)                      ' ALIMSETB
        Rad(RegModul.BlockLista, 2, 78, 1, 1, 0)                      ' ARDACOPYTODA, its Par5 column tells where servo is chosen
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        Skriv(f, 2, "10") : Skriv(f, 3, "11") : Skriv(f, 6, "5")
        Assert.Equal({"A 10", "A 11", "B 5"}, {f.DataGridView1.Rows(0).Cells(2).Value, f.DataGridView1.Rows(0).Cells(3).Value, f.DataGridView1.Rows(0).Cells(6).Value})
        Assert.NotEqual("-", f.DataGridView1.Rows(1).Cells(6).Value)
        RegModul.A(10) = 30 : RegModul.A(11) = 20 : RegModul.B(5) = False
        RegModul.Blocks.ExecuteBlockList()
        Assert.True(RegModul.B(5))
        f.Close()
    End Sub

    <Fact>
    Public Sub EditorShowsAndEditsTheConstantOfAddWhenPar2IsZero()
        NyLista()
        Rad(RegModul.BlockLista, 1, 12, 1, 0, 3, 5)                   ' A3 = A1 + 5
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        Assert.Equal("5", f.DataGridView1.Rows(0).Cells(6).Value)
        Skriv(f, 6, "7")
        Assert.Equal(7.0F, RegModul.BlockLista.Block(1).FPar1)
        f.Close()
    End Sub

    <Fact>
    Public Sub EditorRefusesAnANumberPastTheArray()
        NyLista()
        Rad(RegModul.BlockLista, 1, 4, 1, 1, 0)                       ' UTCOPYTOA UT 1 -> A 1
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        Skriv(f, 3, "600")
        Assert.Equal(1, RegModul.BlockLista.Block(1).Ipar2)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeletedSubroutineLeavesNoEditorBehind()
        NyLista()
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        StartMenuTests.Dialogs(Sub() f.MenustripSubFolders(1).PerformClick())
        f.SubDeleteItem(1).PerformClick()
        Assert.Null(BlockListaSubrutiner.MySubForm)
        ' The deleted subroutine is gone from the delete menu as well
        Assert.Equal(0, f.SubDeleteMenuItem.DropDownItems.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeletingASubroutineBeforeAnotherKeepsTheOtherWithItsBlocks()
        NyLista()
        RegModul.BlockLista.NumberOfSubs = 2
        ReDim Preserve RegModul.BlockListaSubs(2)
        RegModul.BlockListaSubs(2) = New ClassBlocklistaSubroutines(2, "Larm")
        Rad(RegModul.BlockListaSubs(2).SubRoutineBlockList, 1, 1, 1, 2, 0)
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        Assert.Empty(StartMenuTests.Dialogs(Sub() f.SubDeleteItem(1).PerformClick()))
        Assert.Equal(1, RegModul.BlockLista.NumberOfSubs)
        Assert.Equal("Larm", RegModul.BlockListaSubs(1).Name)
        Assert.Equal(1, RegModul.BlockListaSubs(1).SubRoutineBlockList.Block(1).Btyp)
        f.Close()
    End Sub

    <Fact>
    Public Sub BlockPickerLeavesNopFreeOfItsButtons()
        NyLista()
        StartMenuTests.Dialogs(Sub() Call New BlockValForm(0).ShowDialog(),
                               Sub(v)
                                   Dim Nop As RadioButton = v.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = "NOP")
                                   Assert.False(Nop.Bounds.IntersectsWith(CType(v, BlockValForm).CloseButton.Bounds))
                                   Assert.False(Nop.Bounds.IntersectsWith(CType(v, BlockValForm).OKButton.Bounds))
                               End Sub)
    End Sub

    <Fact>
    Public Sub ABUsageStängLiesInsideTheEditor()
        ConfigTests.LoadShipped()
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        f.ABAnvändningToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.True(f.MyPanel.Top + f.MyABInfoForm.CloseButton.Bottom <= f.ClientSize.Height)
        f.MyABInfoForm.CloseButton.PerformClick()
        f.Close()
    End Sub

    <Fact>
    Public Sub InitListTurnsAwayAValueThatIsNoNumber()
        NyLista()
        RegModul.BlockLista.AInitList.Clear()
        Dim f As BlockForm = Global.Regul5.My.MyProject.Forms.BlockForm
        f.Show()
        Application.DoEvents()
        StartMenuTests.Dialogs(Sub() f.InitListaToolStripMenuItem.PerformClick(),
                               Sub(d)
                                   Dim i As InitListFormulär = CType(d, InitListFormulär)
                                   i.AddARowButton.PerformClick()
                                   i.DataGridView1.CurrentCell = i.DataGridView1.Rows(0).Cells(1)
                                   i.DataGridView1.BeginEdit(True)
                                   i.DataGridView1.EditingControl.Text = "abc"
                                   i.DataGridView1.EndEdit()                   ' the grid commits as it loses focus
                                   i.AddARowButton.PerformClick()
                                   i.DataGridView1.CurrentCell = i.DataGridView1.Rows(1).Cells(2)
                                   Assert.Equal(2, RegModul.BlockLista.AInitList.Count)
                                   Assert.Equal(0.0F, CSng(i.DataGridView1.Rows(0).Cells(1).Value))
                                   ' A press on a column header leaves the dialog working
                                   Anropa(i, "DataGridView1_CellMouseDown", New DataGridViewCellMouseEventArgs(1, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                               End Sub)
        f.Close()
    End Sub

    <Fact>
    Public Sub SettingsNewAndRestoreLoadTheirFiles()
        ConfigTests.LoadShipped()
        RegModul.BasicInfo.WorkingDirectory = IO.Path.GetDirectoryName(GetType(HMeny).Assembly.Location)
        Dim f As InställningarFormulär = Global.Regul5.My.MyProject.Forms.InställningarFormulär
        f.Show()
        Application.DoEvents()
        Dim Ja As Action(Of Form) = Sub(d) d.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Yes")?.PerformClick()
        Assert.Equal({"MessageBoxForm:Ny konfigurering", "ValidationFormulär:Hämta Konfigureringsfil"}, StartMenuTests.Dialogs(Sub() f.Ny_Button.PerformClick(), Ja))
        Assert.Equal(0, RegModul.BlockLista.NumberOfSubs)
        Assert.Equal({"MessageBoxForm:Återställ konfigurering", "ValidationFormulär:Hämta Konfigureringsfil"}, StartMenuTests.Dialogs(Sub() f.Default_återställ_Button.PerformClick(), Ja))
        Assert.Equal("Störning", RegModul.BlockListaSubs(1).Name)
        f.Close()
    End Sub

    ' Storlekar → Grund-Inställningar opens in the middle of the screen each time (Mono moves each new
    ' window further in), so it lies whole on the README's 1920x1080.
    <Fact>
    Public Sub FactorySettingsOpenInTheMiddleOfTheScreen()
        ConfigTests.LoadShipped()
        Dim Centres As New List(Of Point)
        Dim f As StorlekForm = Global.Regul5.My.MyProject.Forms.StorlekForm
        f.Show()
        For n As Integer = 1 To 11
            StartMenuTests.Dialogs(Sub() f.FactoryButton.PerformClick(), Sub(d) Centres.Add(New Point(d.Left + d.Width \ 2, d.Top + d.Height \ 2)))
        Next
        f.Close()
        Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Assert.All(Centres, Sub(c) Assert.True(Math.Abs(c.X - Area.X - Area.Width \ 2) <= 1 And Math.Abs(c.Y - Area.Y - Area.Height \ 2) <= 1, c.ToString()))
    End Sub

    ' Grund-Inställningar: after the loads' position (all objects) the PID boxes' and the buttons'
    ' position buttons still apply theirs (no mere beep).
    <Fact>
    Public Sub FactorySettingsApplyAfterTheLoadsPosition()
        ConfigTests.LoadShipped()
        Dim f As New FactorySettingsFormulär
        f.Show()
        Assert.Equal({"MessageBoxForm:Lastrutor Position ändrad.", "MessageBoxForm:PID-rutor Position ändrad.", "MessageBoxForm:Knappar Position ändrad."},
                     StartMenuTests.Dialogs(Sub()
                                                StartMenuTests.Raise(f.LastPosButton, "OnClick", EventArgs.Empty)
                                                StartMenuTests.Raise(f.PIDRutaPosButton, "OnClick", EventArgs.Empty)
                                                StartMenuTests.Raise(f.KnappPosButton, "OnClick", EventArgs.Empty)
                                            End Sub))
        f.Close()
        ConfigTests.LoadShipped()
    End Sub

    ' Inställningar → Tider: the table shows regulator 2's rate; a rate typed there reaches it on OK;
    ' "abc" typed in a rate cell ends its edit and the cell shows its number again.
    <Fact>
    Public Sub TimesTableShowsAndTakesTheUpdateRates()
        ConfigTests.LoadShipped()
        Dim Rate As Integer = RegModul.Reg.Regulator(2).UpdateRateRegleringSetpoint
        Dim Shown As Object = Nothing
        Dim f As InställningarFormulär = Global.Regul5.My.MyProject.Forms.InställningarFormulär
        f.Show()
        StartMenuTests.Dialogs(Sub() f.Tid_Button.PerformClick(),
                               Sub(d)
                                   Dim t As TidForm = CType(d, TidForm)
                                   Shown = t.DataGridView1.Rows(0).Cells(2).Value
                                   t.DataGridView1.Rows(0).Cells(2).Value = CStr(Rate + 50)
                                   Anropa(t.DataGridView1, "OnCellEndEdit", New DataGridViewCellEventArgs(2, 0))
                                   t.DataGridView1.CurrentCell = t.DataGridView1.Rows(0).Cells(3)
                                   t.DataGridView1.BeginEdit(True)
                                   t.DataGridView1.EditingControl.Text = "abc"
                                   t.DataGridView1.EndEdit()
                                   Assert.False(t.DataGridView1.IsCurrentCellInEditMode)
                                   Assert.True(IsNumeric(t.DataGridView1.Rows(0).Cells(3).Value))
                                   t.OKButton.PerformClick()
                               End Sub)
        Assert.Equal(CSng(Rate), CSng(Shown))
        Assert.Equal(Rate + 50, RegModul.Reg.Regulator(2).UpdateRateRegleringSetpoint)
        f.Close()
    End Sub

    ' Inställningar → Storlekar: "Ställbar storlek" ticked and left with Avbryt shows its setting
    ' (off) when the dialog opens again, in the middle of the screen (not cascaded below it).
    <Fact>
    Public Sub SizesBoxShowsItsSettingAfterAvbryt()
        ConfigTests.LoadShipped()
        RegModul.Storlekar.RutaStällbar = False
        Dim Shown As Boolean = True
        Dim f As InställningarFormulär = Global.Regul5.My.MyProject.Forms.InställningarFormulär
        f.Show()
        StartMenuTests.Dialogs(Sub() f.Storlek_Button.PerformClick(),
                               Sub(d)
                                   CType(d, StorlekForm).Ruta_ställbar_Checkbox.Checked = True
                                   CType(d, StorlekForm).AvbrytButton.PerformClick()
                               End Sub)
        Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
        StartMenuTests.Dialogs(Sub() f.Storlek_Button.PerformClick(),
                               Sub(d)
                                   Shown = CType(d, StorlekForm).Ruta_ställbar_Checkbox.Checked
                                   Assert.Equal(New Point(Area.X + (Area.Width - d.Width) \ 2, Area.Y + (Area.Height - d.Height) \ 2), d.Location)
                               End Sub)
        Assert.False(Shown)
        f.Close()
    End Sub

End Class
