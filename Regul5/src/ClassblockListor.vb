<Serializable()>
Partial Public Class ClassblockListor

    'Blocklista for lagring av programmet Regul5

    Public Const AntalBlocktyper As Integer = 88

    ''' <summary>
    ''' GetUpdateInterval turns this rate into a period in milliseconds, falling back to 1000 ms
    ''' when the rate is zero or less.
    ''' </summary>
    Public UpdateRateSetP As Single                      ' Updates per sekund # Lagras i regulator, användes för att räkna ut integraler och derivator när en lista körs
    Public UpdateRateActual As Single                    ' Det faktiska väntetal tex 1000/150 ms = 6,67 ggr/sek när man ändrar ner listan tex 150 ms => ökar på Actual tills Set eller tack
    Public UpdateRateFilter As Single                    ' Filtreringskonstant
    Public UpdateRateTuningConstant As Integer           ' Används för att ändra på tidkonstanten för filtret
    Public StartTime As Long       ' Används för att kolla tiden för denna utvärdering i processen
    Public CurTime As Integer                            ' Används för att kolla tiden för denna utvärdering i processen
    Public LastTime As Long        ' Används för att kolla tiden för denna utvärdering i processen
    Public TickDiff As Long        ' Används för att kolla tiden för denna utvärdering i processen
    Public FirstTimeFlag As Boolean
    ''' <summary>
    ''' The sized constructor copies its Size argument here; nothing else in this file reads it.
    ''' </summary>
    Public MinimumNumberOfBlocks As Integer              ' Används för att beräkna minimumstorleken för listan. Lagrar den initialt angivna storleken
    ''' <summary>
    ''' CalcBlockListsize scans rows 1 through this value, so Block must have at least BlocklistMax
    ''' + 1 entries whenever it runs.
    ''' </summary>
    Public Const BlocklistMax As Integer = 500          ' Absolut maximalt antal rader i blocklistan
    Public Const BlocklistMin As Integer = 10           ' Absolut minsta antal rader i blocklistan

    Public NumberOfDeadtimeBlocks As Integer             ' Används för att räkna ut deadtime och då uppdatera

    Public DebugUpdateTime As Single                      ' Hur ofta debugfönstret uppdateras
    Public DebugNmbrOfDec As Integer
    Public DebugUpdateStatus As Boolean

    ' Lagring till fil

    Public tBkommentar As String  ' Kommet lagrad i blocklistan för varje block
    Public Const maxA As Integer = 500
    ''' <summary>
    ''' This is the only instance field here with an initialiser, so it is 1000 after either
    ''' constructor.
    ''' </summary>
    Public LinTableResolution As Integer = 1000
    Public Const maxB As Integer = 500

    Public Const MaxKonfigItems As Long = 100000   ' Max värde vid konfig


    'Hantering av listan/blockparametrar
    Public Const Blocklista_min_Updtid As Single = 0.01
    ''' <summary>
    ''' Zero after the parameterless constructor; the sized constructor sets it to 15.
    ''' CreateLinTabeller builds tables 0 through this value inclusive, so 15 gives 16 tables.
    ''' </summary>
    Public AntalLintabeller As Integer
    Public Const DefaultAntalPunkterLintabeller As Integer = 11   ' Max :  RegModul.MaxPoints

    Public BlockTypeSelected As Integer
    '3-dimensionell array med x,y 2-koordinater för att spara ner linjärisationstabeller
    Public LinTabell() As Lintabeller


    Public AInitListCount As Integer
    Public BInitListCount As Integer
    Public ARowUsedList As List(Of StructRowABUsed)   ' Används för att hålla reda på vilka block som använder ett A eller ett B
    Public BRowUsedList As List(Of StructRowABUsed)

    ''' <summary>
    ''' A single scratch row created by both constructors, kept apart from the Block array.
    ''' </summary>
    Public TBlockListRad As ClassBlock


    ' Körningsvariabler
    Public LoopCount As UInt64

    ' Variabler för hitta funktioner/block i listan
    Public SelectedLinTable As Integer  ' Vald linjäriseringstabell för editering
    Public ACountSearch As Integer
    Public NästaLediga_A As Integer
    Public BCountSearch As Integer
    Public NästaLediga_B As Integer

    ''' <summary>
    ''' Filled by CreateJMPList with row numbers in ascending order.
    ''' </summary>
    Public JMPList As List(Of Integer)        ' JMP-hoppvektor
    ''' <summary>
    ''' CreateJMPList resets this to zero before scanning and increments it alongside each
    ''' JMPList.Add.
    ''' </summary>
    Public NumberOfJMP As Integer

    Public DebugColor As Color

    ' Variabler för alias

    Public BInitSaveList As List(Of Integer)    ' Vid laddning av blocklista används denna lista för att komma ihåg vilka Bs som blivit fria
    Public AInitSaveList As List(Of AListStruct)      ' Vid laddning av blocklista används denna lista för att komma ihåg vilka As som blivit fria

    ''' <summary>
    ''' Allocates only LinTabell and the scratch row. Block and all lists stay Nothing and the
    ''' timing and debug settings keep their type defaults, unlike the sized constructor. With
    ''' AntalLintabeller still 0 here, LinTabell gets a single slot.
    ''' </summary>
    Public Sub New()

        ReDim LinTabell(AntalLintabeller)
        TBlockListRad = New ClassBlock()

    End Sub

    ''' <summary>
    ''' Builds a ready-to-edit list with Size + 1 rows (indices 0 to Size) and default settings: one
    ''' update per second, filter 0.1, and a debug refresh every second showing two decimals.
    ''' </summary>
    Public Sub New(Size As Integer)

        Dim l As Integer

        ' AntalLintabeller is still 0 at this point, so this gives one slot; CreateLinTabeller
        ' later re-dimensions the array from the table count.
        ReDim LinTabell(AntalLintabeller)
        TBlockListRad = New ClassBlock()

        UpdateRateSetP = 1
        UpdateRateActual = 0
        UpdateRateFilter = 0.1
        UpdateRateTuningConstant = 1
        StartTime = 0
        CurTime = 0
        LastTime = 0
        TickDiff = 0
        FirstTimeFlag = True

        NumberOfDeadtimeBlocks = 0

        DebugUpdateTime = 1
        DebugNmbrOfDec = 2
        DebugUpdateStatus = True

        tBkommentar = ""

        ' The count starts at zero even though Size rows exist; CalcBlockListsize later raises it
        ' to at least BlocklistMin.
        NumberOfBlocks = 0
        NumberOfSubs = 0

        LoopCount = 0

        SelectedLinTable = 0
        ' This is set after LinTabell was dimensioned above, so it affects the table array only
        ' once CreateLinTabeller runs.
        AntalLintabeller = 15

        AFreeList = New List(Of Integer)
        BFreeList = New List(Of Integer)
        AUsedList = New List(Of Integer)
        BUsedList = New List(Of Integer)
        ARowUsedList = New List(Of StructRowABUsed)
        BRowUsedList = New List(Of StructRowABUsed)

        AInitList = New List(Of StructAInitList)
        BInitList = New List(Of StructBInitList)
        AInitListCount = 0
        BInitListCount = 0

        MinimumNumberOfBlocks = Size

        ACountSearch = 0
        NästaLediga_A = 0
        BCountSearch = 0
        NästaLediga_B = 0

        JMPList = New List(Of Integer)()
        NumberOfJMP = 0

        DebugColor = Color.LightGray

        JumpAliasList = New List(Of Integer)
        BInitSaveList = New List(Of Integer)
        AInitSaveList = New List(Of AListStruct)

        ' Each entry gets its own ClassBlock, so no row is Nothing when the grid or the searches
        ' read Btyp. With Size = 500 this yields indices 0 to 500, exactly the range
        ' CalcBlockListsize scans.
        ReDim Block(Size)
        For l = 0 To Size
            Block(l) = New ClassBlock()
        Next

    End Sub

    ''' <summary>
    ''' Replaces every linearisation table with a fresh one. ReDim without Preserve drops the old
    ''' contents, and each new table receives its own index M.
    ''' </summary>
    Public Sub CreateLinTabeller()

        Dim M As Integer

        ReDim LinTabell(BlockLista.AntalLintabeller)
        ' The bound is inclusive: with AntalLintabeller = 15 the loop creates tables 0 through 15.
        For M = 0 To AntalLintabeller
            'Linjäriseringstabell
            LinTabell(M) = New Lintabeller(M)
        Next
    End Sub

    ''' <summary>
    ''' Collects the rows whose type is 49 or 50 and whose FPar1 points to that same row or an
    ''' earlier one; rows pointing forward are left out. For example, row 20 with FPar1 = 5 is
    ''' added, but row 20 with FPar1 = 30 is not. It reads and writes RegModul.BlockLista while
    ''' taking the row limit from this instance's NumberOfBlocks.
    ''' </summary>
    Public Sub CreateJMPList()

        Dim m As Integer

        ' The counter is reset here, and matching rows are appended to JMPList in ascending row
        ' order.
        RegModul.BlockLista.NumberOfJMP = 0
        RegModul.BlockLista.JMPList.Clear()

        For m = 1 To NumberOfBlocks
            If (RegModul.BlockLista.Block(m).Btyp = 49 Or RegModul.BlockLista.Block(m).Btyp = 50) And RegModul.BlockLista.Block(m).FPar1 <= m Then
                RegModul.BlockLista.JMPList.Add(m)
                RegModul.BlockLista.NumberOfJMP += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Converts the set rate in updates per second to a period in milliseconds: a rate of 4 gives 1
    ''' / 4 * 1000 = 250 ms, and 0.5 gives 2000 ms. A rate of zero or less returns 1000 ms instead
    ''' of an infinite or negative period. It reads RegModul.BlockLista rather than this instance.
    ''' </summary>
    Public Function GetUpdateInterval() As Single

        ' Kolla om det finns någon update rate
        'Ta reda på update rate per sekund och med det entalet millisekunder som finns i 1/Update rate
        If RegModul.BlockLista.UpdateRateSetP > 0 Then GetUpdateInterval = 1 / RegModul.BlockLista.UpdateRateSetP * 1000 Else GetUpdateInterval = 1000

    End Function

    ''' <summary>
    ''' Returns, as strings, the numbers of every row whose A-marked parameters hold AIndex. For
    ''' each row, the type's A_mask(1..4) says which of Ipar1 to Ipar4 are A addresses, and only
    ''' those are compared. A row is listed once even when several parameters match, because
    ''' AdressOut is cleared after each hit. Str adds a leading space, so row 7 comes back as " 7".
    ''' </summary>
    Public Function FindAValueInBlockList(AIndex As Integer) As String()

        Dim AdressOut As Boolean = False
        Dim Block As Integer
        Dim BlockIx As Integer
        Dim IOffset As Integer
        Dim AdressCount As Integer = 0
        Dim Result() As String
        ' Allokera altid 1 A
        ReDim Result(0)
        Result(0) = ""

        For BlockIx = 1 To NumberOfBlocks
            Block = Me.Block(BlockIx).Btyp

            For IOffset = 1 To 4
                If (RegModul.BlockTyp(Block).A_mask(IOffset) = True) Then
                    ' Find only references in current Block with current index
                    Select Case (IOffset)
                        Case 1
                            If (Me.Block(BlockIx).Ipar1 = AIndex) Then AdressOut = True
                        Case 2
                            If (Me.Block(BlockIx).Ipar2 = AIndex) Then AdressOut = True
                        Case 3
                            If (Me.Block(BlockIx).Ipar3 = AIndex) Then AdressOut = True
                        Case 4
                            If (Me.Block(BlockIx).Ipar4 = AIndex) Then AdressOut = True
                    End Select
                End If
            Next


            If AdressOut Then
                ' Grows the array by one slot per hit, and the first hit overwrites the empty
                ' placeholder at index 0. For example, matches on rows 3 and 9 give {" 3", " 9"}.
                ReDim Preserve Result(AdressCount)
                Result(AdressCount) = Str(BlockIx)
                AdressCount += 1
                AdressOut = False
            End If

        Next

        Return Result
    End Function

    ''' <summary>
    ''' Runs the same search as FindAValueInBlockList but uses the type's B_mask, so an Ipar value
    ''' is matched only where the block type marks that slot as a B address.
    ''' </summary>
    Public Function FindBValueInBlockList(BIndex As Integer) As String()

        Dim AdressOut As Boolean = False
        Dim Block As Integer
        Dim BlockIx As Integer
        Dim IOffset As Integer
        Dim AdressCount As Integer = 0
        Dim Result() As String
        ' Allokera altid 1 A
        ReDim Result(0)
        Result(0) = ""

        For BlockIx = 1 To NumberOfBlocks
            Block = Me.Block(BlockIx).Btyp

            For IOffset = 1 To 4
                If (RegModul.BlockTyp(Block).B_mask(IOffset) = True) Then
                    ' Find only references in current Block with current index
                    Select Case (IOffset)
                        Case 1
                            If (Me.Block(BlockIx).Ipar1 = BIndex) Then AdressOut = True
                        Case 2
                            If (Me.Block(BlockIx).Ipar2 = BIndex) Then AdressOut = True
                        Case 3
                            If (Me.Block(BlockIx).Ipar3 = BIndex) Then AdressOut = True
                        Case 4
                            If (Me.Block(BlockIx).Ipar4 = BIndex) Then AdressOut = True
                    End Select
                End If
            Next


            If AdressOut Then
                ReDim Preserve Result(AdressCount)
                Result(AdressCount) = Str(BlockIx)
                AdressCount += 1
                AdressOut = False
            End If

        Next

        Return Result
    End Function

    ''' <summary>
    ''' Finds rows referencing BörIndex, but takes slot roles from the block type's PreText instead
    ''' of a mask. PreText is read as four 3-character fields at positions 1, 4, 7 and 10, and field
    ''' n tags Ipar n. A field equal to "bör" after lower-casing marks the slot, so "BÖR" also
    ''' matches. Row numbers are returned as in the other searches.
    ''' </summary>
    Public Function FindBörValueInBlockList(BörIndex As Integer) As String()

        Dim AdressOut As Boolean = False
        Dim BTyp As Integer
        Dim BlockIx As Integer
        Dim IOffset As Integer
        Dim AdressCount As Integer = 0
        Dim Result() As String
        Dim TempString As String
        ' Allokera altid 1 A
        ReDim Result(0)
        Result(0) = ""

        For BlockIx = 1 To NumberOfBlocks
            BTyp = Block(BlockIx).Btyp

            For IOffset = 1 To 4
                Select Case (IOffset)
                    Case 1
                        ' Mid$ returns a shorter or empty string when PreText is too short, and
                        ' that never equals a 3-character tag, so a short PreText simply skips the
                        ' later slots.
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 1, 3)
                        If (TempString.ToLower = "bör") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar1 = BörIndex Then AdressOut = True
                        End If
                    Case 2
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 4, 3)
                        If (TempString.ToLower = "bör") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar2 = BörIndex Then AdressOut = True
                        End If
                    Case 3
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 7, 3)
                        If (TempString.ToLower = "bör") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar3 = BörIndex Then AdressOut = True
                        End If
                    Case 4
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 10, 3)
                        If (TempString.ToLower = "bör") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar4 = BörIndex Then AdressOut = True
                        End If
                End Select

            Next

            If AdressOut Then
                ReDim Preserve Result(AdressCount)
                Result(AdressCount) = Str(BlockIx)
                AdressCount += 1
                AdressOut = False
            End If

        Next

        Return Result
    End Function

    ''' <summary>
    ''' Runs the same scan as FindBörValueInBlockList, but the tag is "är " with a trailing space
    ''' because it must fill the whole 3-character field; "är" followed by another letter does not
    ''' match.
    ''' </summary>
    Public Function FindÄrValueInBlockList(ÄrIndex As Integer) As String()

        Dim AdressOut As Boolean = False
        Dim BTyp As Integer
        Dim BlockIx As Integer
        Dim IOffset As Integer
        Dim AdressCount As Integer = 0
        Dim Result() As String
        Dim TempString As String
        ' Allokera altid 1 A
        ReDim Result(0)
        Result(0) = ""

        For BlockIx = 1 To NumberOfBlocks
            BTyp = Block(BlockIx).Btyp

            For IOffset = 1 To 4
                Select Case (IOffset)
                    Case 1
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 1, 3)
                        If (TempString.ToLower = "är ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar1 = ÄrIndex Then AdressOut = True
                        End If
                    Case 2
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 4, 3)
                        If (TempString.ToLower = "är ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar2 = ÄrIndex Then AdressOut = True
                        End If
                    Case 3
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 7, 3)
                        If (TempString.ToLower = "är ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar3 = ÄrIndex Then AdressOut = True
                        End If
                    Case 4
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 10, 3)
                        If (TempString.ToLower = "är ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar4 = ÄrIndex Then AdressOut = True
                        End If
                End Select

            Next

            If AdressOut Then
                ReDim Preserve Result(AdressCount)
                Result(AdressCount) = Str(BlockIx)
                AdressCount += 1
                AdressOut = False
            End If

        Next

        Return Result
    End Function

    ''' <summary>
    ''' Runs the same PreText scan for the tag "ut " (two letters plus a space), matching Ipar
    ''' values equal to UtIndex.
    ''' </summary>
    Public Function FindUtValueInBlockList(UtIndex As Integer) As String()

        Dim AdressOut As Boolean = False
        Dim BTyp As Integer
        Dim BlockIx As Integer
        Dim IOffset As Integer
        Dim AdressCount As Integer = 0
        Dim Result() As String
        Dim TempString As String
        ' Allokera altid 1 A
        ReDim Result(0)
        Result(0) = ""

        For BlockIx = 1 To NumberOfBlocks
            BTyp = Block(BlockIx).Btyp

            For IOffset = 1 To 4
                Select Case (IOffset)
                    Case 1
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 1, 3)
                        If (TempString.ToLower = "ut ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar1 = UtIndex Then AdressOut = True
                        End If
                    Case 2
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 4, 3)
                        If (TempString.ToLower = "ut ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar2 = UtIndex Then AdressOut = True
                        End If
                    Case 3
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 7, 3)
                        If (TempString.ToLower = "ut ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar3 = UtIndex Then AdressOut = True
                        End If
                    Case 4
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 10, 3)
                        If (TempString.ToLower = "ut ") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar4 = UtIndex Then AdressOut = True
                        End If
                End Select

            Next

            If AdressOut Then
                ReDim Preserve Result(AdressCount)
                Result(AdressCount) = Str(BlockIx)
                AdressCount += 1
                AdressOut = False
            End If

        Next

        Return Result
    End Function

    ''' <summary>
    ''' Runs the same PreText scan for the tag "bel". For example, PreText "ut bel   " makes only
    ''' Ipar2 a candidate, so a row is listed when its Ipar2 equals BelIndex.
    ''' </summary>
    Public Function FindBelValueInBlockList(BelIndex As Integer) As String()

        Dim AdressOut As Boolean = False
        Dim BTyp As Integer
        Dim BlockIx As Integer
        Dim IOffset As Integer
        Dim AdressCount As Integer = 0
        Dim Result() As String
        Dim TempString As String
        ' Allokera altid 1 A
        ReDim Result(0)
        Result(0) = ""

        For BlockIx = 1 To NumberOfBlocks
            BTyp = Block(BlockIx).Btyp

            For IOffset = 1 To 4
                Select Case (IOffset)
                    Case 1
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 1, 3)
                        If (TempString.ToLower = "bel") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar1 = BelIndex Then AdressOut = True
                        End If
                    Case 2
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 4, 3)
                        If (TempString.ToLower = "bel") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar2 = BelIndex Then AdressOut = True
                        End If
                    Case 3
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 7, 3)
                        If (TempString.ToLower = "bel") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar3 = BelIndex Then AdressOut = True
                        End If
                    Case 4
                        TempString = Mid$(RegModul.BlockTyp(BTyp).PreText, 10, 3)
                        If (TempString.ToLower = "bel") Then
                            If RegModul.BlockLista.Block(BlockIx).Ipar4 = BelIndex Then AdressOut = True
                        End If
                End Select

            Next

            If AdressOut Then
                ReDim Preserve Result(AdressCount)
                Result(AdressCount) = Str(BlockIx)
                AdressCount += 1
                AdressOut = False
            End If

        Next

        Return Result
    End Function

    ''' <summary>
    ''' Resets one row of the main list to the defaults of block type BTyp: IParInit and FParInit
    ''' entries 1 to 4 go to Ipar1–4 and FPar1–4, the comment is cleared and the row turns white. It
    ''' always writes RegModul.BlockLista and BlockForm, whichever instance it is called on.
    ''' </summary>
    Public Sub PopulateGridRow(Row As Integer, BTyp As Integer)

        RegModul.BlockLista.Block(Row).Btyp = BTyp
        RegModul.BlockLista.Block(Row).Ipar1 = RegModul.BlockTyp(BTyp).IParInit(1)
        RegModul.BlockLista.Block(Row).Ipar2 = RegModul.BlockTyp(BTyp).IParInit(2)
        RegModul.BlockLista.Block(Row).Ipar3 = RegModul.BlockTyp(BTyp).IParInit(3)
        RegModul.BlockLista.Block(Row).Ipar4 = RegModul.BlockTyp(BTyp).IParInit(4)

        RegModul.BlockLista.Block(Row).FPar1 = RegModul.BlockTyp(BTyp).FParInit(1)
        RegModul.BlockLista.Block(Row).FPar2 = RegModul.BlockTyp(BTyp).FParInit(2)
        RegModul.BlockLista.Block(Row).FPar3 = RegModul.BlockTyp(BTyp).FParInit(3)
        RegModul.BlockLista.Block(Row).FPar4 = RegModul.BlockTyp(BTyp).FParInit(4)

        RegModul.BlockLista.Block(Row).Bkommentar = ""
        RegModul.BlockLista.Block(Row).RowColor = Color.White

        ' Only a row just past the current size extends the list. Btyp is already stored, so for a
        ' BTyp above 0 CalcBlockListsize sees the new row: with NumberOfBlocks = 12 and Row = 13,
        ' the size becomes 13 and the grid gets 14 rows. Rows further out are written but do not
        ' change the size here.
        If Row = RegModul.BlockLista.NumberOfBlocks + 1 Then
            CalcBlockListsize()
            My.Forms.BlockForm.DataGridView1.RowCount = RegModul.BlockLista.NumberOfBlocks + 1
        End If

        ' Redraws the row after its data is set, so the grid shows the new defaults.
        BlockForm.Skrivgridrad(Row)

    End Sub

    ''' <summary>
    ''' Applies the same reset to row Row of subroutine list SubIndex in RegModul.BlockListaSubs,
    ''' then redraws it in the subroutine form.
    ''' </summary>
    Public Sub PopulateGridRowSub(SubIndex As Integer, Row As Integer, BTyp As Integer)

        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp = BTyp
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar1 = RegModul.BlockTyp(BTyp).IParInit(1)
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar2 = RegModul.BlockTyp(BTyp).IParInit(2)
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar3 = RegModul.BlockTyp(BTyp).IParInit(3)
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar4 = RegModul.BlockTyp(BTyp).IParInit(4)

        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar1 = RegModul.BlockTyp(BTyp).FParInit(1)
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar2 = RegModul.BlockTyp(BTyp).FParInit(2)
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar3 = RegModul.BlockTyp(BTyp).FParInit(3)
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar4 = RegModul.BlockTyp(BTyp).FParInit(4)

        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Bkommentar = ""
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).RowColor = Color.White

        ' Extends the subroutine list the same way. For SubIndex 0, CalcBlockListsizeSub returns
        ' at once, so the grid row count is set to the unchanged size plus one.
        If Row = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks + 1 Then
            CalcBlockListsizeSub(SubIndex)
            BlockListaSubrutiner.MySubForm.DataGridView1.RowCount = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks + 1
        End If

        BlockListaSubrutiner.MySubForm.Skrivgridrad(Row)

    End Sub

    ''' <summary>
    ''' Recomputes the main list's display size as the last row with Btyp above 0, never less than
    ''' BlocklistMin, then shows it in the size label. For example, content ending on row 7 gives
    ''' 10, content ending on row 42 gives 42, and an all-empty list gives 10. Gaps are ignored;
    ''' only the last used row counts.
    ''' </summary>
    Public Sub CalcBlockListsize()

        Dim i As Integer
        Dim LastRowWithContent As Integer
        ' Kolla aktuell storlek
        For i = 1 To BlocklistMax
            If RegModul.BlockLista.Block(i).Btyp > 0 Then LastRowWithContent = i
        Next

        If LastRowWithContent < BlocklistMin Then
            RegModul.BlockLista.NumberOfBlocks = BlocklistMin
        Else
            RegModul.BlockLista.NumberOfBlocks = LastRowWithContent
        End If


        SkrivStorlek()
    End Sub

    ''' <summary>
    ''' Performs the same calculation for subroutine list SubIndex; index 0 is rejected at once and
    ''' leaves the size unchanged.
    ''' </summary>
    Public Sub CalcBlockListsizeSub(SubIndex As Integer)

        Dim i As Integer
        Dim LastRowWithContent As Integer


        If SubIndex = 0 Then Exit Sub

        ' Kolla aktuell storlek
        For i = 1 To BlocklistMax
            If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).Btyp > 0 Then LastRowWithContent = i
        Next

        If LastRowWithContent < BlocklistMin Then
            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks = BlocklistMin
        Else
            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks = LastRowWithContent
        End If

        ' The subroutine form may not be open, so its label is updated only when the form exists.
        If Not BlockListaSubrutiner.MySubForm Is Nothing Then BlockListaSubrutiner.MySubForm.SkrivStorlek()

    End Sub

    ''' <summary>
    ''' Str puts a leading space before non-negative numbers, so 42 rows shows as "Storlek  42
    ''' rader". Refresh repaints the label at once instead of waiting for the message loop.
    ''' </summary>
    Public Sub SkrivStorlek()
        BlockForm.StorlekLabel.Text = "Storlek " + Str(RegModul.BlockLista.NumberOfBlocks) + " rader"
        BlockForm.StorlekLabel.Refresh()
    End Sub

End Class
