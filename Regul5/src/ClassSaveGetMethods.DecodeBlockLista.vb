Option Strict Off
Option Explicit On

Partial Public Class ClassSaveGetMethods

#Region "Decode data from BasicInfo in the new format (and convert to new version 4.07)"

    ''' <summary>
    ''' Reads 20 graphics pages in a fixed layout. All decoders here share one cursor rule: Pos
    ''' points at the last row consumed and each field moves it on by one before reading. Because
    ''' Pos and currentrow are ByRef, the caller's Pos ends on this section's last row and the next
    ''' decoder continues from there. Each page is one object-count row, 50 object records of 30
    ''' rows, one update row and five reserve rows, 1507 rows in all, so the section always spans
    ''' 30140 rows.
    ''' </summary>
    Public Sub DecodeConfigStrings_GrafikLista_v4(ByRef Pos As Integer, ByRef currentrow As String)
        '------------------------------------------------------------------------------
        '               GrafikLista
        '------------------------------------------------------------------------------
        Dim Hjälpsträng As String
        Dim col As System.Drawing.Color
        For k2 = 1 To 20
            Pos = Pos + 1
            currentrow = BasicInfo.Mystrings(Pos)
            ' The count is stored, but all 50 object slots are still read below, because each
            ' saved page has a fixed size whatever the count.
            GrafikLista_v4(k2).AntalObjekt = CInt(currentrow)
            For k3 = 1 To 50
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).ObjektTyp(k3) = CInt(currentrow)
                'read more
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).XOff(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).YOff(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par1(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par2(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par3(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par4(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par5(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par6(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par7(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par8(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par9(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par10(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par11(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par12(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par13(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Par14(k3) = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                ' Par15 is the only fractional object field; the row goes through
                ' ConvertToCorrectDecimalSeparator before CSng, which parses with the current
                ' culture.
                GrafikLista_v4(k2).Par15(k3) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Pos = Pos + 1
                ' The row is passed through BrädgårdKoll before Convert.ToBoolean, which accepts
                ' only the texts True or False in any letter case and throws FormatException for
                ' anything else.
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                GrafikLista_v4(k2).Par16(k3) = Convert.ToBoolean(currentrow)
                Pos = Pos + 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                GrafikLista_v4(k2).Par17(k3) = Convert.ToBoolean(currentrow)
                'read color
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                ' Version 4 saved colours as Win32 COLORREF values laid out 0x00BBGGRR, and
                ' version 5 as ARGB integers with alpha in the high byte, so one number means
                ' different colours in each: 255 becomes opaque red through FromWin32 but fully
                ' transparent blue through FromArgb. Val yields 0 when no number parses, so a
                ' blank version-4 row gives black instead of throwing as CInt alone would.
                If VersionMajor = "4" Then
                    col = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    GrafikLista_v4(k2).GColor1(k3) = col
                Else
                    GrafikLista_v4(k2).GColor1(k3) = Color.FromArgb(CInt(currentrow))
                End If
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                If VersionMajor = "4" Then
                    col = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    GrafikLista_v4(k2).GColor2(k3) = col
                Else
                    GrafikLista_v4(k2).GColor2(k3) = Color.FromArgb(CInt(currentrow))
                End If
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                If VersionMajor = "4" Then
                    col = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    GrafikLista_v4(k2).GColor3(k3) = col
                Else
                    GrafikLista_v4(k2).GColor3(k3) = Color.FromArgb(CInt(currentrow))
                End If
                'read text
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Text1(k3) = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                GrafikLista_v4(k2).Text2(k3) = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                ' GColor4 follows the two text rows, so the texts sit inside the object record
                ' rather than at its end.
                If VersionMajor = "4" Then
                    col = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    GrafikLista_v4(k2).GColor4(k3) = col
                Else
                    GrafikLista_v4(k2).GColor4(k3) = Color.FromArgb(CInt(currentrow))
                End If
                ' These four rows are read and discarded. Without these reads every later field of
                ' this page, and all later pages, would shift by four rows per object.
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Hjälpsträng = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Hjälpsträng = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Hjälpsträng = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Hjälpsträng = currentrow
            Next
            ' Called once per page, after all 50 objects have been filled into GrafikLista_v4 and
            ' before the update row is read, whatever the version.
            Grafik.ConvertGrafik_v4_To_v5(k2)
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            ' The update row means different things. Version 5 stores the rate itself as an
            ' integer. Older files store a time, and the rate is its reciprocal: a time of 0.5
            ' gives a rate of 2.
            If VersionMajor = "5" Then
                Grafik.UpdateRate(k2) = CInt(currentrow)
            Else
                GrafikLista_v4(k2).UpdateTime = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                ' A time of zero or less falls back to a rate of 2 instead of being divided into
                ' 1.
                If GrafikLista_v4(k2).UpdateTime > 0 Then
                    GrafikLista_v4(k2).UpdateRate = 1 / GrafikLista_v4(k2).UpdateTime
                Else
                    GrafikLista_v4(k2).UpdateRate = 2
                End If
                Grafik.UpdateRate(k2) = GrafikLista_v4(k2).UpdateRate
            End If
            ' Five page-level reserve rows close each page record and are discarded.
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Hjälpsträng = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Hjälpsträng = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Hjälpsträng = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Hjälpsträng = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Hjälpsträng = currentrow
        Next
    End Sub

    ''' <summary>
    ''' Reads the main block list. Version 5 starts with a block count row and a subroutine count
    ''' row. Older files have neither and always hold 500 blocks. Each block takes 15 rows, plus a
    ''' RowColor row in version 5 for 16 rows. A version-5 list of 3 blocks therefore consumes 2 + 3
    ''' × 16 = 50 rows, and a version-4 list always consumes 7500.
    ''' </summary>
    Public Sub DecodeConfigStrings_BlockLista(ByRef Pos As Integer, ByRef currentrow As String)
        '------------------------------------------------------------------------------
        '               BlockLista
        '------------------------------------------------------------------------------
        Dim NumberOfBlocks As Integer
        If VersionMajor = "5" Then
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.NumberOfBlocks = CInt(currentrow)
            NumberOfBlocks = BlockLista.NumberOfBlocks
        Else
            ' Only the local count is set here; BlockLista.NumberOfBlocks keeps its previous value
            ' for older files.
            NumberOfBlocks = 500
        End If
        If VersionMajor = "5" Then
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.NumberOfSubs = CInt(currentrow)
            ' ReDim without Preserve discards any earlier subroutines and gives indices 0 to
            ' NumberOfSubs default elements. DecodeConfigStrings_BlockListaSubs fills 1 to
            ' NumberOfSubs, so it must run after this method. For older files neither the count
            ' nor the array is touched here.
            ReDim BlockListaSubs(BlockLista.NumberOfSubs)
        End If
        ' Blocks are filled from index 1 upward; index 0 is never written by this loop.
        For k2 = 1 To NumberOfBlocks
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).Btyp = CInt(currentrow)
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).Ipar1 = CInt(currentrow)
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).Ipar2 = CInt(currentrow)
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).Ipar3 = CInt(currentrow)
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).Ipar4 = CInt(currentrow)
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).FPar1 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).FPar2 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).FPar3 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).FPar4 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockLista.Block(k2).Bkommentar = currentrow
            ' RowColor is an ARGB integer and exists only in version 5. Older blocks keep whatever
            ' colour they already had.
            If VersionMajor = "5" Then
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockLista.Block(k2).RowColor = Color.FromArgb(CInt(currentrow))
            End If
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            ' Five reserve rows per block are read and discarded to keep Pos aligned with the next
            ' block.
            Reserv = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
        Next k2
    End Sub

    ''' <summary>
    ''' Reads the subroutines counted by DecodeConfigStrings_BlockLista into the array it created.
    ''' Each subroutine has a header: a block count row, a row passed to the
    ''' ClassBlocklistaSubroutines constructor with index k3, an optional tooltip row and a debug
    ''' colour row. Its blocks follow in the 16-row layout, RowColor included whatever VersionMajor
    ''' is. A subroutine with a tooltip and two blocks takes 4 + 2 × 16 = 36 rows. With NumberOfSubs
    ''' at zero, nothing is read.
    ''' </summary>
    Public Sub DecodeConfigStrings_BlockListaSubs(ByRef Pos As Integer, ByRef currentrow As String)
        '------------------------------------------------------------------------------
        '               BlockListaSubs
        '------------------------------------------------------------------------------
        Dim NumberOfBlocks As Integer
        For k3 = 1 To BlockLista.NumberOfSubs
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            ' The block count comes before the constructor row, but it is applied only after the
            ' object exists.
            NumberOfBlocks = CInt(currentrow)
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockListaSubs(k3) = New ClassBlocklistaSubroutines(k3, currentrow)
            ' The tooltip row is present only when GammalGrafikTootip is False. When it is True,
            ' the next row is already the debug colour.
            If GammalGrafikTootip = False Then
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).ToolTipText = currentrow
            End If
            Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
            BlockListaSubs(k3).DebugColor = Color.FromArgb(CInt(currentrow))
            ' NumberOfBlocks is assigned before any of the subroutine's blocks are filled.
            BlockListaSubs(k3).SubRoutineBlockList.NumberOfBlocks = NumberOfBlocks
            For k2 = 1 To NumberOfBlocks
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).Btyp = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).Ipar1 = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).Ipar2 = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).Ipar3 = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).Ipar4 = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).FPar1 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).FPar2 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).FPar3 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).FPar4 = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).Bkommentar = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockListaSubs(k3).SubRoutineBlockList.Block(k2).RowColor = Color.FromArgb(CInt(currentrow))
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow
            Next k2
        Next k3
    End Sub

    ''' <summary>
    ''' Reads the A init list: one count row, then three rows per entry (block number, pointer,
    ''' text). Entries are appended to BlockLista.AInitList, which is not cleared here, so running
    ''' this twice keeps the earlier entries. A count of zero or less consumes only the count row.
    ''' </summary>
    Public Sub DecodeConfigStrings_AInitList(ByRef Pos As Integer, ByRef currentrow As String)
        '------------------------------------------------------------------------------
        '               AInitList (DO NOT DELETE!)
        '------------------------------------------------------------------------------
        Dim temp As String
        Dim BlockNummer As Integer
        Dim Pekare As Single
        Dim i As Integer
        Dim NewInitListItem As StructAInitList
        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        BlockLista.AInitListCount = CInt(currentrow)
        If BlockLista.AInitListCount > 0 Then
            For i = 0 To BlockLista.AInitListCount - 1
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockNummer = CInt(currentrow)
                Pos = Pos + 1
                currentrow = BasicMethod.ConvertToCorrectDecimalSeparator(BasicInfo.Mystrings(Pos))
                ' The pointer is parsed as a Single after separator conversion, so fractional text
                ' is accepted. CInt below then rounds half to even, so 2.5 gives 2 and 3.5 gives
                ' 4.
                Pekare = CSng(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                temp = currentrow
                NewInitListItem = New StructAInitList(BlockNummer, CInt(Pekare), temp)
                BlockLista.AInitList.Add(NewInitListItem)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Reads the B init list: one count row, then two rows per entry, a block number and a text,
    ''' appended to BlockLista.BInitList without clearing it.
    ''' </summary>
    Public Sub DecodeConfigStrings_BInitList(ByRef Pos As Integer, ByRef currentrow As String)
        '------------------------------------------------------------------------------
        '               BInitList
        '------------------------------------------------------------------------------
        Dim temp As String
        Dim BlockNummer As Integer
        Dim i As Integer
        Dim NewInitListItem As StructBInitList
        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
        BlockLista.BInitListCount = CInt(currentrow)
        ' Only the count row is consumed when the stored count is zero or less.
        If BlockLista.BInitListCount > 0 Then
            For i = 0 To BlockLista.BInitListCount - 1
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockNummer = CInt(currentrow)
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                temp = currentrow
                NewInitListItem = New StructBInitList(BlockNummer, temp)
                BlockLista.BInitList.Add(NewInitListItem)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Reads the linearisation tables. The flags GammalLintabellDecimalsAndMinScrollbars,
    ''' GammalLinTabell and GammalLintabellEU each mark an older layout in which certain rows are
    ''' absent. Each optional read is therefore guarded by the matching flag as well as by
    ''' VersionMajor. Fifteen tables are always read, whatever AntalLintabeller holds.
    ''' </summary>
    Public Sub DecodeConfigStrings_LinTabeller(ByRef Pos As Integer, ByRef currentrow As String)
        '------------------------------------------------------------------------------
        '               Lin-Tabeller
        '------------------------------------------------------------------------------
        If GammalLintabellDecimalsAndMinScrollbars = False Then
            ' With GammalLintabellDecimalsAndMinScrollbars True the resolution keeps its previous
            ' value. Otherwise version 5 reads it from a row and older files use 1000.
            If VersionMajor = "5" Then
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockLista.LinTableResolution = CInt(currentrow)
            Else
                BlockLista.LinTableResolution = 1000
            End If
        End If
        If GammalLinTabell = False Then
            If VersionMajor = "5" Then
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockLista.AntalLintabeller = CInt(currentrow)
            End If
        End If
        ' Called after AntalLintabeller may have been set and before any table is touched. The
        ' loop below then writes into BlockLista.LinTabell(1) to (15).
        BlockLista.CreateLinTabeller()
        For lin = 1 To 15
            If VersionMajor = "5" Then
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockLista.LinTabell(lin).Namn = currentrow

                If GammalLinTabell = False Then
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    BlockLista.LinTabell(lin).NumberOfBreakPoints = CInt(currentrow)
                End If
            End If
            ' Version 4 and old-layout files carry no breakpoint count and always have 11
            ' breakpoints. For a version-5 file with GammalLinTabell set, this supplies the count
            ' whose row was skipped above.
            If VersionMajor = "4" Or GammalLinTabell = True Then
                BlockLista.LinTabell(lin).NumberOfBreakPoints = 11
            End If
            'reserve memory
            ReDim BlockLista.LinTabell(lin).Offset(BlockLista.LinTabell(lin).NumberOfBreakPoints)
            ' These ReDims, like the one for Offset, clear each array and give it
            ' NumberOfBreakPoints + 1 elements. The loop below fills only indices 0 to
            ' NumberOfBreakPoints - 1, and StartPoint and PointCount are left zeroed here.
            ReDim BlockLista.LinTabell(lin).Slope(BlockLista.LinTabell(lin).NumberOfBreakPoints)
            ReDim BlockLista.LinTabell(lin).XValueInPt(BlockLista.LinTabell(lin).NumberOfBreakPoints)
            ReDim BlockLista.LinTabell(lin).XValueInEU(BlockLista.LinTabell(lin).NumberOfBreakPoints)
            ReDim BlockLista.LinTabell(lin).StartPoint(BlockLista.LinTabell(lin).NumberOfBreakPoints)
            ReDim BlockLista.LinTabell(lin).PointCount(BlockLista.LinTabell(lin).NumberOfBreakPoints)

            'New stuff added after version 4.09p
            If GammalLintabellDecimalsAndMinScrollbars = False Then
                ' Decimals and MinimumValueScrollBars rows exist only in version-5 files written
                ' without the GammalLintabellDecimalsAndMinScrollbars layout.
                If VersionMajor = "5" Then
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    BlockLista.LinTabell(lin).Decimals = CInt(currentrow)
                    Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                    BlockLista.LinTabell(lin).MinimumValueScrollBars = CInt(currentrow)
                End If
            End If
            ' Each breakpoint starts with an Offset row. In version 5 it is followed by an
            ' XValueInPt row unless GammalLinTabell is set, and an XValueInEU row unless
            ' GammalLintabellEU is set.
            For i = 0 To BlockLista.LinTabell(lin).NumberOfBreakPoints - 1
                Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                BlockLista.LinTabell(lin).Offset(i) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                If VersionMajor = "5" Then
                    If GammalLinTabell = False Then
                        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                        BlockLista.LinTabell(lin).XValueInPt(i) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                    End If
                    If GammalLintabellEU = False Then
                        Pos = Pos + 1 : currentrow = BasicInfo.Mystrings(Pos)
                        BlockLista.LinTabell(lin).XValueInEU(i) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
                    End If
                End If
                ' Old layouts place breakpoints at fixed X positions 0, 10 … 100 for both point
                ' and EU values, and store Offset with X included, so X is subtracted. At i = 3
                ' with a stored row of 50, X is 30 and Offset becomes 20. In a version-5 file with
                ' GammalLinTabell set, an EU row read above is overwritten here.
                If VersionMajor = "4" Or GammalLinTabell Then
                    BlockLista.LinTabell(lin).XValueInPt(i) = i * 10
                    BlockLista.LinTabell(lin).XValueInEU(i) = i * 10
                    BlockLista.LinTabell(lin).Offset(i) -= BlockLista.LinTabell(lin).XValueInPt(i)
                End If
            Next i
        Next lin
    End Sub

#End Region

End Class
