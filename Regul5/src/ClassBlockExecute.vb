Imports System.Threading
Imports Regul5.Adda_Globals_Module
Imports Regul5.PropellerModule

Partial Public Class ClassBlockExecute

    ''' <summary>
    ''' Runs the user's function-block list once per timer tick and holds the PID step for each
    ''' regulator. ExecuteBlockList walks BlockLista.Block from 1 to NumberOfBlocks and dispatches
    ''' each block's Btyp to a private handler. The handlers read and write the shared analog array
    ''' A and boolean array B, regulator fields in Reg.Regulator, and I/O buffers on IOCommand or
    ''' Arduino. Per-block state lives in each block's ITemp1, FTemp*, LTemp1, BoolTemp* and
    ''' Initiated fields, and BlockLista.TickDiff (milliseconds since the previous tick) drives
    ''' every time-based block. InitBlockList must run before the first tick: it sets FirstTimeFlag,
    ''' fixes NumberOfBlocks and rebuilds the dead-time ring buffers that DÖDTID reaches through
    ''' ITemp1. Reglera computes the P, I, D and feed-forward parts with output clamping, and the
    ''' last subs manage a status item on the main menu strip.
    ''' </summary>
    Private Temp As Single
    Private Rest As Single
    Private L1 As Single
    Private L2 As Single
    ''' <summary>
    ''' L1, L2 and H are scratch values for AHYSTA; Temp is shared scratch for ALIMV, TREPUNKT,
    ''' TREPUNKTPLUS and SINUS, so none of them may keep a value across calls.
    ''' </summary>
    Private H As Single
    Private CTid As Single
    ''' <summary>
    ''' CTid holds the period for ACOPYTOB and PTid the computed run time for the three-point
    ''' blocks; both are overwritten on every call.
    ''' </summary>
    Private PTid As Single
    Private Punkt As Integer
    ''' <summary>
    ''' Class-level V is the bit mask built by BINCOPYTOB and BCOPYTOBIN; the local V in
    ''' ExecuteBlockList shadows it there. Because it is shared, a bit number outside 1..8 leaves
    ''' the mask from the previous call in place.
    ''' </summary>
    Private V As Integer
    ''' <summary>
    ''' Inn holds the input that TIMER and PULS test; in PULS a True boolean becomes -1, so the
    ''' tests only compare it with 0.
    ''' </summary>
    Private Inn As Integer
    ''' <summary>
    ''' Ring buffer for one dead-time block. Pekare is both the read and the write position, and the
    ''' buffer is an array of Buffert values.
    ''' </summary>
    Public Structure Dödtider
        Public BufferSize As Integer
        Public Buffert() As Single
        Public Pekare As Integer
        Public Sub New(ByVal BSize As Integer, ByVal InitValue As Single)
            Me.BufferSize = BSize
            Me.Pekare = 0
            ' ReDim uses BufferSize as the upper bound, so there are BufferSize + 1 slots, indexed
            ' 0..BufferSize; the fill loop and DÖDTID's wrap test both rely on that bound.
            ReDim Me.Buffert(Me.BufferSize)
            For i = 0 To Me.BufferSize Step 1
                Me.Buffert(i) = InitValue
            Next
        End Sub
    End Structure
    ''' <summary>
    ''' One entry per dead-time block; a type-6 block finds its entry through its own ITemp1, which
    ''' CreateDödstidsBlock sets to a zero-based position.
    ''' </summary>
    Public DödtidsFunktion() As Dödtider
    ''' <summary>
    ''' Millisecond tick source used by TIMER and PULS to build and test their deadlines in LTemp1.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As Long

    ''' <summary>
    ''' Runs once per timer tick: first-tick setup, then each block in order by Btyp, then
    ''' jump-counter resets and update-rate bookkeeping. Blocks see values written earlier in the
    ''' same pass, so block order defines data flow.
    ''' </summary>
    Public Sub ExecuteBlockList()
        Dim btyp As Integer
        Dim SubIndex As Integer
        Dim n As Integer
        Dim r As Integer
        Dim s As Integer
        Dim t As Integer
        Dim V As Integer
        Dim UpdateRateNow As Single

        'Time measurement of total time for one execution of a BlockList
        BlockLista.CurTime = Environment.TickCount

        ' TickDiff is the time since the previous pass in milliseconds. A negative difference, as
        ' when the tick counter wraps, is turned into its absolute value so time-based blocks
        ' never step backwards.
        BlockLista.TickDiff = BlockLista.CurTime - BlockLista.LastTime
        If BlockLista.TickDiff < 0 Then
            BlockLista.TickDiff = BlockLista.LastTime - BlockLista.CurTime
        End If
        ' One-time setup, done on the first pass after InitBlockList.
        If BlockLista.FirstTimeFlag = True Then
            ' Scales the DA slopes and, for card types 4 and 5, computes the servo ranges for
            ' servo channels 1 and 2 before any output block runs.
            If BasicInfo.JALVELIN_PC = True Then
                ApplyScaledSlopeOffset()
                If (IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Or
                    IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50) Then
                    Arduino.CalcServoRange(1)
                    Arduino.CalcServoRange(2)
                End If
            End If

            ' Lin tables are filled once here so that ALINA can look up OutValue directly on every
            ' later tick.
            For n = 1 To BlockLista.AntalLintabeller
                BlockLista.LinTabell(n).CalcLinTableOutValues()
            Next

            BlockLista.StartTime = BlockLista.CurTime
            BlockLista.LoopCount = 0
            ' On the first pass LastTime does not belong to this run, so the measured difference
            ' is replaced with the nominal timer interval.
            BlockLista.TickDiff = HuvudFormulär.BlockTimer.Interval
            BlockLista.CreateJMPList()
            ' Subroutine and main-list call blocks (51 and 52) with Ipar4 = 0 name no subroutine.
            ' Setting their Btyp to 0 makes the Select below skip them from now on, because type 0
            ' matches no Case.
            For r = 1 To BlockLista.NumberOfSubs
                BlockListaSubs(r).CheckReturnAtEndOfList()
                BlockListaSubs(r).CreateJMPList()
                For s = 1 To BlockLista.NumberOfSubs
                    For t = 1 To BlockListaSubs(s).SubRoutineBlockList.NumberOfBlocks
                        If (BlockListaSubs(s).SubRoutineBlockList.Block(t).Btyp = 51 Or BlockListaSubs(s).SubRoutineBlockList.Block(t).Btyp = 52) AndAlso BlockListaSubs(s).SubRoutineBlockList.Block(t).Ipar4 = 0 Then
                            BlockListaSubs(s).SubRoutineBlockList.Block(t).Btyp = 0
                        End If
                    Next
                Next
            Next
            For r = 1 To BlockLista.NumberOfBlocks
                If (BlockLista.Block(r).Btyp = 51 Or BlockLista.Block(r).Btyp = 52) AndAlso BlockLista.Block(r).Ipar4 = 0 Then
                    BlockLista.Block(r).Btyp = 0
                End If
            Next
        End If


        'Läs in föregående tick-värde och nuvärde
        BlockLista.LastTime = BlockLista.CurTime

        'Läs inställningar för processvärde
        If Reg.RegInfoSettings.DMeasSinusSelection = True Then
            DSINUS(ARP)
        End If
        ' n is also changed inside the loop by the jump blocks (49, 50) and by SKIPANAUPD, which
        ' takes n ByRef. Next n then resumes at the new n + 1.
        For n = 1 To BlockLista.NumberOfBlocks
            btyp = BlockLista.Block(n).Btyp
            Select Case btyp
                Case 1
                    ACOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 2
                    VCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 3
                    FILTER(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2)
                Case 4
                    UTCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 5
                    ACOPYTOÄR(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 6
                    DÖDTID(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 7
                    ACOPYTOEX(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 8
                    BELCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 9
                    MUL(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).FPar1)
                Case 10
                    SUBB(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).FPar1)
                Case 11
                    ÄRCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 12
                    ADD(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).FPar1)
                Case 13
                    APLUSBRUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 14
                    ALINA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3)
                Case 15
                    AHYSTA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 16
                    DIV(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).FPar1)
                Case 17
                    AINVERTA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 18
                    TRÖGHET(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).FTemp1)
                Case 19
                    BÖRCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 20
                    FFCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 21
                    ALIMV(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2)
                Case 22
                    ACOPYTOFF(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 23
                    AROTA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 24
                    ADCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 25
                    ACOPYTODA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 26
                    BINCOPYTOB(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 27
                    BCOPYTOBIN(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 28
                    ALIMSETB(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 29
                    LOGICAND(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)
                Case 30
                    LOGICOR(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)
                Case 31
                    LOGICNOT(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 32
                    LOGICXOR(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)
                Case 33
                    LOGICNAND(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)
                Case 34
                    TIMER(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).ITemp1, BlockLista.Block(n).LTemp1)
                Case 35
                    PULS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).ITemp1, BlockLista.Block(n).LTemp1)
                Case 36
                    BCOPYTOB(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 38
                    ACOPYTOB(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).FTemp1, BlockLista.Block(n).FTemp2)
                Case 39
                    TREPUNKT(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2, BlockLista.Block(n).FPar3, BlockLista.Block(n).FTemp1, BlockLista.Block(n).FTemp2, BlockLista.Block(n).FTemp3)
                ' Types 39 and 40 both drive a raise/lower pair of B outputs from an error. 39
                ' compares with its own position model in FTemp1, 40 with a measured position in
                ' A(Ipar4).
                Case 40
                    TREPUNKTPLUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2, BlockLista.Block(n).FPar3, BlockLista.Block(n).FTemp1, BlockLista.Block(n).FTemp2, BlockLista.Block(n).FTemp3)
                Case 41
                    BCOPYTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2)
                Case 42
                    SINUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2, BlockLista.Block(n).FTemp1)
                Case 43
                    ABS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                Case 44
                    ADISA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)
                Case 45
                    ACOPYCA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3)
                Case 46
                    SR_VIPPA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3)
                Case 47
                    Pulståg(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Fpar1, BlockLista.Block(n).Fpar2, BlockLista.Block(n).FTemp1, BlockLista.Block(n).FTemp2)
                Case 48
                    AINTEGTOA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                ' Type 49 is a counted jump; FPar1 is the target block number and FPar2 the repeat
                ' count. A backward or same-place target bumps ITemp1 and jumps while the count is
                ' below FPar2, then sets BoolTemp1 and falls through. A forward target always
                ' jumps. Because Next adds 1, execution resumes at FPar1 + 1. Example: at block 10
                ' with FPar1 = 3 and FPar2 = 3, blocks 4..10 run three times in all before the
                ' pass continues at 11.
                Case 49
                    If BlockLista.Block(n).FPar1 <= n Then
                        BlockLista.Block(n).ITemp1 += 1
                        If BlockLista.Block(n).ITemp1 < BlockLista.Block(n).FPar2 Then
                            n = BlockLista.Block(n).FPar1
                        Else
                            BlockLista.Block(n).BoolTemp1 = True
                        End If
                    Else
                        n = BlockLista.Block(n).FPar1
                    End If

                ' Type 50 is the same jump, but only while B(Ipar1) is True; when it is False the
                ' block does nothing and the count does not move.
                Case 50
                    If B(BlockLista.Block(n).Ipar1) Then
                        If BlockLista.Block(n).FPar1 <= n Then
                            BlockLista.Block(n).ITemp1 += 1
                            If BlockLista.Block(n).ITemp1 < BlockLista.Block(n).FPar2 Then
                                n = BlockLista.Block(n).FPar1
                            Else
                                BlockLista.Block(n).BoolTemp1 = True
                            End If
                        Else
                            n = BlockLista.Block(n).FPar1
                        End If
                    End If

                ' Type 51 always runs subroutine list Ipar4.
                Case 51
                    SubIndex = BlockLista.Block(n).Ipar4
                    BlocksSub.ExecuteBlockListSub(SubIndex)

                Case 52
                    'HASBEL
                    SubIndex = BlockLista.Block(n).Ipar4
                    ' FPar1 picks the polarity: 1 runs the subroutine while B(Ipar1) is True, 0
                    ' while it is False, and any other value never runs it.
                    If (B(BlockLista.Block(n).Ipar1) And BlockLista.Block(n).FPar1 = 1) Then
                        BlocksSub.ExecuteBlockListSub(SubIndex)
                    End If
                    If (Not B(BlockLista.Block(n).Ipar1) And BlockLista.Block(n).FPar1 = 0) Then
                        BlocksSub.ExecuteBlockListSub(SubIndex)
                    End If

                Case 55
                    INCA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2)
                Case 56
                    DECA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2)
                Case 57
                    EDGEUP(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 58
                    EDGEDOWN(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)
                Case 59
                    TIMEMEAS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3)
                Case 60
                    TIMEDUR(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3)
                Case 61
                    TIMETOT(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3)
                Case 62
                    PARAMSET(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1, BlockLista.Block(n).FPar2, BlockLista.Block(n).FPar3, BlockLista.Block(n).FPar4)

                Case 63
                    PARAMGET(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).FPar3, BlockLista.Block(n).FPar4)

                Case 64
                    CALCSINUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)

                Case 65
                    CALCTAN(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)

                Case 66
                    CALCASINUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)

                Case 67
                    CALCATAN(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)

                Case 68
                    CALCLOG(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                Case 69
                    ACOPYMAXA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)

                Case 70
                    ACOPYMINA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)

                ' FPar1 is converted here on every tick; AROUNDA writes its clamped digit count
                ' back to FPar1, so the clamp takes effect from the next tick on.
                Case 71
                    AROUNDA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, CInt(BlockLista.Block(n).FPar1))

                Case 72
                    AVG(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)

                Case 73
                    SETAMSTATUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)

                Case 74
                    SETLESTATUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)

                Case 75
                    GETAMSTATUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                Case 76
                    GETLESTATUS(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                Case 77
                    ARDADCOPYTOA(BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                ' Analog output routing. Card type 6 with no start sequence running writes over
                ' the serial port, if it is open. In every other case, including type 6 with a
                ' start sequence running, the Arduino path is taken when connected: the servo
                ' command if that channel is marked as a servo, else the plain analog command.
                Case 78
                    If IOCommand.IO_Korttyp = IOKorttyper.Propeller And PropellerModule.PropellerStartSequenceIndex = -1 Then
                        If PropBGSerialform.SerialPort1.IsOpen Then
                            ARDACOPYTODAPROPELLER(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                        End If
                    ElseIf Arduino.Connected Then
                        If Arduino.ServoUsed(BlockLista.Block(n).Ipar2) Then
                            ARDACOPYTODASERVO(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                        Else
                            ARDACOPYTODA(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                        End If
                    End If
                Case 79
                    ARDBINCOPYTOB(BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                Case 80
                    If Arduino.Connected Then
                        ARDBCOPYTOBIN(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)
                    End If

                Case 81
                    VCOPYTOB(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).FPar1)

                Case 82
                    GETREGDDU(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                Case 83
                    GETREGiDU(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                Case 84
                    GETREGPDU(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2)

                Case 85
                    GETTDIFF(BlockLista.Block(n).Ipar1, BlockLista.Block(n).FPar1)

                ' SKIPANAUPD receives n ByRef and can move it forward, so the blocks after it are
                ' skipped on this pass.
                Case 86
                    SKIPANAUPD(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).FPar1)

                Case 87
                    ACOPYTOUT(n, BlockLista.Block(n).Ipar1, BlockLista.Block(n).Ipar2, BlockLista.Block(n).Ipar3, BlockLista.Block(n).Ipar4)
            End Select
        Next n

        ' Jump counters are cleared after every pass, so each counted jump starts again from 0 on
        ' the next tick.
        If BlockLista.NumberOfJMP > 0 Then
            ResetJMPBlocks()
        End If
        For n = 1 To BlockLista.NumberOfSubs
            If BlockListaSubs(n).NumberOfJMP > 0 Then
                BlockListaSubs(n).ResetJMPBlocks()
            End If
        Next

        BlockLista.LoopCount += 1
        ' LoopCount restarts from 0 at the largest UInt64 value instead of overflowing.
        If BlockLista.LoopCount = System.UInt64.MaxValue Then
            BlockLista.LoopCount = 0
        End If
        ' Measured update rate in Hz, smoothed by UpdateRateFilter. Example: TickDiff = 100 ms
        ' gives 10 Hz; with the filter at 0.1 and the old value at 8 Hz, the new value is 8 + (10
        ' - 8) * 0.1 = 8.2 Hz.
        If BlockLista.TickDiff > 0 Then
            UpdateRateNow = 1 / BlockLista.TickDiff * 1000
            BlockLista.UpdateRateActual = BlockLista.UpdateRateActual + (UpdateRateNow - BlockLista.UpdateRateActual) * BlockLista.UpdateRateFilter
        End If
        BlockLista.FirstTimeFlag = False
    End Sub

    ''' <summary>
    ''' Clears ITemp1 on the jump rows listed in JMPList.
    ''' </summary>
    Private Sub ResetJMPBlocks()
        For nn = 0 To BlockLista.NumberOfJMP - 1 Step 1
            BlockLista.Block(BlockLista.JMPList(nn)).ITemp1 = 0
        Next
    End Sub
    ''' <summary>
    ''' Must run before the block list is executed. It sets the timer period, requests first-pass
    ''' setup and marks every defined block as not initiated, so handlers that check Initiated load
    ''' their start values again.
    ''' </summary>
    Public Sub InitBlockList()
        HuvudFormulär.BlockTimer.Interval = BlockLista.GetUpdateInterval()
        BlockLista.FirstTimeFlag = True
        ' Slots 0..500 are scanned; NumberOfBlocks ends up as the highest index with Btyp > 0, so
        ' empty slots below it stay in the list and are skipped by the Select.
        For n As Integer = 0 To 500 Step 1
            If BlockLista.Block(n).Btyp > 0 Then
                BlockLista.NumberOfBlocks = n
                BlockLista.Block(n).Initiated = False
            End If
        Next
        ' Dead-time buffers are rebuilt after NumberOfBlocks is known, because CreateDödstidsBlock
        ' walks up to that count.
        CreateDödstidsBlockAll()
        BasicInfo.GångTid = 0
    End Sub

    ''' <summary>
    ''' Discards all ring buffers, then builds them again for type-6 blocks in the main list (sub
    ''' index 0) and in every subroutine list. Each call is given the FPar1 and FPar2 of the block
    ''' that triggered it.
    ''' </summary>
    Public Sub CreateDödstidsBlockAll()
        Dim BlockIndex, [iS] As Integer
        DisposeDeadTimeFunctionBlocks()
        For BlockIndex = 1 To BlockLista.NumberOfBlocks
            If BlockLista.Block(BlockIndex).Btyp = 6 Then
                CreateDödstidsBlock(0, BlockLista.Block(BlockIndex).FPar1, BlockLista.Block(BlockIndex).FPar2)
                Exit For
            End If
        Next
        For [iS] = 1 To BlockLista.NumberOfSubs
            For BlockIndex = 1 To BlockListaSubs([iS]).SubRoutineBlockList.NumberOfBlocks
                If BlockListaSubs([iS]).SubRoutineBlockList.Block(BlockIndex).Btyp = 6 Then
                    CreateDödstidsBlock([iS], BlockListaSubs([iS]).SubRoutineBlockList.Block(BlockIndex).FPar1, BlockListaSubs([iS]).SubRoutineBlockList.Block(BlockIndex).FPar2)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Walks every type-6 block in the list chosen by SubIndex (0 = main list). For each one it
    ''' increments the global NumberOfDeadtimeBlocks, adds a buffer built from that block's own
    ''' dead time (FPar1) and start value (FPar2), and stores the zero-based index in that block's ITemp1 for DÖDTID to use.
    ''' </summary>
    Public Sub CreateDödstidsBlock(ByVal SubIndex As Integer, ByVal DeadTime As Single, ByVal InitValue As Single)
        Dim BlockIndex As Integer
        If SubIndex = 0 Then
            For BlockIndex = 1 To BlockLista.NumberOfBlocks
                If BlockLista.Block(BlockIndex).Btyp = 6 Then
                    BlockLista.NumberOfDeadtimeBlocks += 1
                    AddDeadTimeFunctionBlock(BlockLista.NumberOfDeadtimeBlocks, BlockLista.Block(BlockIndex).FPar1, BlockLista.Block(BlockIndex).FPar2)
                    BlockLista.Block(BlockIndex).ITemp1 = BlockLista.NumberOfDeadtimeBlocks - 1
                End If
            Next
        Else
            For BlockIndex = 1 To BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks
                If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Btyp = 6 Then
                    BlockLista.NumberOfDeadtimeBlocks += 1
                    AddDeadTimeFunctionBlock(BlockLista.NumberOfDeadtimeBlocks, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar2)
                    BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = BlockLista.NumberOfDeadtimeBlocks - 1
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shrinks DödtidsFunktion to a single element and resets the count, so new buffers are
    ''' numbered from 1 again; the null check allows a call before BlockLista exists.
    ''' </summary>
    Public Sub DisposeDeadTimeFunctionBlocks()
        ReDim DödtidsFunktion(0)
        If Not IsNothing(BlockLista) Then
            BlockLista.NumberOfDeadtimeBlocks = 0
        End If
    End Sub

    ''' <summary>
    ''' Lägger till buffert nummer Count (index Count - 1) med storleken dödtiden DeadTime [s] räknad
    ''' i blocklistans varv; DÖDTID ger ut ett värde BufferSize + 1 varv senare, storlek 1 går rakt igenom.
    ''' </summary>
    Public Sub AddDeadTimeFunctionBlock(ByVal Count As Integer, ByVal DeadTime As Single, ByVal InitValue As Single)
        Dim BSize As Integer
        BSize = CInt(DeadTime * 1000 / BlockLista.GetUpdateInterval())
        If BSize < 1 Then BSize = 1
        ReDim Preserve DödtidsFunktion(Count - 1)
        DödtidsFunktion(Count - 1) = New Dödtider(BSize, InitValue)
    End Sub

    Private Sub NOP()

    End Sub
    Private Sub ACOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        A(IPar2) = A(IPar1)
    End Sub

    ''' <summary>
    ''' Loads constant FPar1 into A(IPar1). With IPar2 = 1 this happens once after each
    ''' InitBlockList; any other IPar2 rewrites the constant every tick, which overrides any block
    ''' that changed it.
    ''' </summary>
    Private Sub VCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)
        If BlockLista.Block(Index).Initiated = False Then
            A(IPar1) = FPar1
            If IPar2 = 1 Then
                BlockLista.Block(Index).Initiated = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' First-order low-pass with time constant FPar1 in seconds: the output moves a fraction dt /
    ''' (dt + T) toward the input. Example: TickDiff 100 ms and FPar1 = 0.9 s give 0.1 / 1.0 = 10 %
    ''' of the gap per tick. FPar1 = 0 makes the output follow the input directly.
    ''' </summary>
    Private Sub FILTER(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single)
        If BlockLista.TickDiff > 0 Then
            A(IPar2) = A(IPar2) + (BlockLista.TickDiff / 1000) / ((BlockLista.TickDiff / 1000) + FPar1) * (A(IPar1) - A(IPar2))
        End If
        ' On the first tick the output is forced to the start value FPar2, overriding the step
        ' just computed.
        If BlockLista.Block(Index).Initiated = False Then
            A(IPar2) = FPar2
            BlockLista.Block(Index).Initiated = True
        End If
    End Sub

    Private Sub UTCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        ' Regulator output is copied only while it lies in 0..100; outside that range A(IPar2)
        ' keeps its last value.
        If Reg.Regulator(IPar1).Utsignal >= 0 And Reg.Regulator(IPar1).Utsignal <= 100 Then
            A(IPar2) = Reg.Regulator(IPar1).Utsignal
        End If
    End Sub

    ''' <summary>
    ''' Feeds A(IPar1) to regulator IPar2 as its process value and flags it for display.
    ''' </summary>
    Private Sub ACOPYTOÄR(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)
        Reg.Regulator(IPar2).Ärvärde = A(IPar1)
        ' With a D time set, the value also goes into the regulator's D buffer with the current
        ' tick. When the sine test is on for regulator ARP, the test value replaces both the
        ' buffered value and the process value.
        If Reg.Regulator(IPar2).Dtid > 0 AndAlso BlockLista.TickDiff > 0 Then
            If Reg.RegInfoSettings.DMeasSinusSelection = True And IPar2 = ARP Then
                Reg.Regulator(IPar2).SaveToDBuffer(IPar2, Reg.RegInfoSettings.DSinusValue, BlockLista.CurTime)
                Reg.Regulator(IPar2).Ärvärde = Reg.RegInfoSettings.DSinusValue
            Else
                Reg.Regulator(IPar2).SaveToDBuffer(IPar2, A(IPar1), BlockLista.CurTime)
            End If
            Reg.Regulator(IPar2).GÄrvärde = Reg.Regulator(IPar2).Ärvärde
        End If
        ' The process value is clamped to 0..100 after buffering, so the D buffer may hold an
        ' unclamped value.
        If Reg.Regulator(IPar2).Ärvärde > 100 Then
            Reg.Regulator(IPar2).Ärvärde = 100
        End If
        If Reg.Regulator(IPar2).Ärvärde < 0 Then
            Reg.Regulator(IPar2).Ärvärde = 0
        End If
        Reg.Regulator(IPar2).RequestUpdateÄrvärde = True
    End Sub

    ''' <summary>
    ''' Pure dead time. Each tick it outputs the oldest slot, stores the new input there and
    ''' advances the pointer, so a value comes out BufferSize + 1 ticks later. Example: BufferSize 3
    ''' uses slots 0..3, and an input written on tick k appears on tick k + 4.
    ''' </summary>
    Private Sub DÖDTID(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim BufSize As Integer
        Dim BuffIndex As Integer = BlockLista.Block(Index).ITemp1
        Dim Pointer As Integer = DödtidsFunktion(BuffIndex).Pekare
        BufSize = DödtidsFunktion(BuffIndex).BufferSize

        ' A dead time of 0 or a buffer size of 1 passes the input straight through with no delay.
        If (BlockLista.Block(Index).FPar1 = 0 Or BufSize = 1) Then
            A(IPar2) = A(IPar1)
        Else
            A(IPar2) = DödtidsFunktion(BuffIndex).Buffert(Pointer)
            DödtidsFunktion(BuffIndex).Buffert(Pointer) = A(IPar1)
            Pointer = Pointer + 1
            If Pointer > BufSize Then
                Pointer = 0
            End If
            DödtidsFunktion(BuffIndex).Pekare = Pointer
        End If
    End Sub

    Private Sub ACOPYTOEX(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Reg.Regulator(IPar2).Externvärde = A(IPar1)
    End Sub

    ''' <summary>
    ''' Copies the current value of load IPar1 from LastInfo into A(IPar2).
    ''' </summary>
    Private Sub BELCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        A(IPar2) = LastInfo.Last(IPar1).Värde
    End Sub

    ''' <summary>
    ''' MUL, SUBB, ADD and DIV share one form: IPar2 &gt; 0 takes the second operand from A(IPar2),
    ''' otherwise the constant FPar1 is used and the result goes to A(IPar3).
    ''' </summary>
    Private Sub MUL(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)
        If IPar2 > 0 Then
            A(IPar3) = A(IPar1) * A(IPar2)
        Else
            A(IPar3) = A(IPar1) * FPar1
        End If
    End Sub

    Private Sub SUBB(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)
        If IPar2 > 0 Then
            A(IPar3) = A(IPar1) - A(IPar2)
        Else
            A(IPar3) = A(IPar1) - FPar1
        End If

    End Sub

    Private Sub ÄRCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        'Ipar1=regulatornummer
        A(IPar2) = Reg.Regulator(IPar1).Ärvärde
    End Sub

    Private Sub ADD(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)
        If IPar2 > 0 Then
            A(IPar3) = A(IPar1) + A(IPar2)
        Else
            A(IPar3) = A(IPar1) + FPar1
        End If
    End Sub

    ''' <summary>
    ''' Adds random noise of up to ±FPar1 to A(IPar1): one Rnd picks the sign and a second picks the
    ''' size. The result is clamped to 0..100.
    ''' </summary>
    Private Sub APLUSBRUS(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)
        Dim Avar As Single
        If Rnd() > 0.5 Then
            Avar = A(IPar1) + Rnd() * FPar1
        Else
            Avar = A(IPar1) - Rnd() * FPar1
        End If
        If Avar < 0 Then
            Avar = 0
        End If
        If Avar > 100 Then
            Avar = 100
        End If

        ' Avar behöver inte filtreras av t ex ärvärde-noise
        A(IPar2) = Avar
    End Sub

    ''' <summary>
    ''' Looks up lin table IPar3 after clamping the input to 0..100 and scaling it to the table
    ''' resolution. Example: input 37.4 with LinTableResolution 1000 reads OutValue(374).
    ''' </summary>
    Private Sub ALINA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)
        Dim Adda As Integer
        Dim Temp As Single
        Temp = A(IPar1)
        If Temp < 0 Then
            Temp = 0
        End If
        If Temp > 100 Then
            Temp = 100
        End If
        Adda = CInt(Temp * BlockLista.LinTableResolution / 100)
        A(IPar2) = BlockLista.LinTabell(IPar3).OutValue(Adda)
    End Sub

    ''' <summary>
    ''' Backlash: the output moves only when the input is more than H away from it, and then it
    ''' trails the input by exactly H. Example: H = 5 and output 50; input 57 gives 52, input 53
    ''' leaves 50, input 40 gives 45. H arrives from FPar1 converted to Integer.
    ''' </summary>
    Private Sub AHYSTA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Integer)
        L1 = A(IPar1)
        L2 = A(IPar2)
        H = FPar1
        If L1 > L2 Then
            If L1 > (L2 + H) Then
                L2 = L1 - H
            End If
            A(IPar2) = L2
        Else
            If L1 < (L2 - H) Then
                L2 = L1 + H
            End If
            A(IPar2) = L2
        End If
    End Sub

    ''' <summary>
    ''' Division leaves A(IPar3) unchanged when the divisor, the constant or A(IPar2), is not
    ''' positive.
    ''' </summary>
    Private Sub DIV(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)
        If IPar2 > 0 Then
            If A(IPar2) > 0 Then
                A(IPar3) = A(IPar1) / A(IPar2)
            End If
        Else
            If FPar1 > 0 Then
                A(IPar3) = A(IPar1) / FPar1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a 0..100 value: 30 becomes 70.
    ''' </summary>
    Private Sub AINVERTA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        A(IPar2) = 100 - A(IPar1)
    End Sub

    ''' <summary>
    ''' The output takes the input only when the input differs from the stored value FTemp1, up or
    ''' down, by more than FPar1. FTemp1 is the block's own field passed ByRef, so the stored value
    ''' persists between ticks.
    ''' </summary>
    Private Sub TRÖGHET(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef FTemp1 As Single)
        If Math.Abs(A(IPar1) - FTemp1) > FPar1 Then
            A(IPar2) = A(IPar1)
            FTemp1 = A(IPar2)
        End If
    End Sub

    Private Sub BÖRCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        ' Regulator type 3 reports its operator setpoint Börvärde; all other types report the
        ' active setpoint Abörvärde, which Reglera sets from either the external or the operator
        ' value.
        If Reg.Regulator(IPar1).RegTyp = 3 Then
            A(IPar2) = Reg.Regulator(IPar1).Börvärde
        Else
            A(IPar2) = Reg.Regulator(IPar1).Abörvärde
        End If
    End Sub

    Private Sub FFCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        ' Copies the feed-forward contribution that Reglera computed on its last run.
        A(IPar2) = Reg.Regulator(IPar1).FF_du
    End Sub

    ''' <summary>
    ''' Clamps A(IPar1) to the range FPar1..FPar2 in A(IPar2). If FPar1 &gt; FPar2 the upper limit
    ''' is applied last, so the result is FPar2.
    ''' </summary>
    Private Sub ALIMV(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single)
        Temp = A(IPar1)
        If Temp < FPar1 Then
            Temp = FPar1
        End If
        If Temp > FPar2 Then
            Temp = FPar2
        End If
        A(IPar2) = Temp
    End Sub

    ''' <summary>
    ''' Sets the raw feed-forward input; Reglera multiplies it by FFGain while feed-forward is in
    ''' use and switched on.
    ''' </summary>
    Private Sub ACOPYTOFF(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Reg.Regulator(IPar2).FF_value = A(IPar1)
    End Sub

    ''' <summary>
    ''' Square root times FPar1, as for flow from a differential pressure; a negative input gives
    ''' NaN from Math.Sqrt.
    ''' </summary>
    Private Sub AROTA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)
        A(IPar2) = CSng(Math.Sqrt(A(IPar1)) * FPar1)
    End Sub

    ''' <summary>
    ''' Converts the averaged AD reading of channel IPar1 with the channel slope and offset, then
    ''' clamps to 0..100. Example: slope 1, offset 0 and an average of 512 give 50.
    ''' </summary>
    Private Sub ADCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim ADA As Integer = IPar1
        A(IPar2) = CSng((IOCommand.ADDAChannelInfo(ADA).ADslope * IOCommand.ADAverage(ADA) / 10.24) + IOCommand.ADDAChannelInfo(ADA).ADOffset)
        If A(IPar2) < 0 Then
            A(IPar2) = 0
        End If
        If A(IPar2) > 100 Then
            A(IPar2) = 100
        End If
    End Sub

    ''' <summary>
    ''' Converts a 0..100 value to a DA count. Example: A = 50, slope 1 and offset 0 give CInt(128)
    ''' = 128.
    ''' </summary>
    Private Sub ACOPYTODA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        'parametrar ipar1=A-variabel,ipar2=Da0-kanal
        IOCommand.DAValues(IPar2) = CInt((A(IPar1) * 2.56) * IOCommand.ADDAChannelInfo(IPar2).DAslope + IOCommand.ADDAChannelInfo(IPar2).DAOffset)
    End Sub
    ''' <summary>
    ''' Reads input bit IPar1 (1..8 map to bits 0..7) of the card's input byte into B(IPar2).
    ''' Example: IPar1 = 3 tests mask 4.
    ''' </summary>
    Private Sub BINCOPYTOB(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim BinByte As Integer = K8061.BinByteIn
        Select Case IPar1
            Case 1
                V = (BinByte And 1)
            Case 2
                V = (BinByte And 2)
            Case 3
                V = (BinByte And 4)
            Case 4
                V = (BinByte And 8)
            Case 5
                V = (BinByte And 16)
            Case 6
                V = (BinByte And 32)
            Case 7
                V = (BinByte And 64)
            Case 8
                V = (BinByte And 128)
        End Select
        If V > 0 Then
            B(IPar2) = True
        Else
            B(IPar2) = False
        End If
    End Sub
    ''' <summary>
    ''' Sets or clears one bit of the shared output byte, leaving the other seven untouched.
    ''' Example: bit 3 ORs in 4 when B is True and ANDs with 251 (all bits but 4) when it is False.
    ''' </summary>
    Private Sub BCOPYTOBIN(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim Nr As Integer
        Dim BinA As Integer = BlockLista.Block(Index).Ipar2

        Nr = BlockLista.Block(Index).Ipar1
        If B(Nr) Then
            Select Case BinA
                Case 1
                    V = 1
                Case 2
                    V = 2
                Case 3
                    V = 4
                Case 4
                    V = 8
                Case 5
                    V = 16
                Case 6
                    V = 32
                Case 7
                    V = 64
                Case 8
                    V = 128
            End Select
            IOCommand.BinByteOut = IOCommand.BinByteOut Or V
        Else
            Select Case BinA
                Case 1
                    V = 254
                Case 2
                    V = 253
                Case 3
                    V = 251
                Case 4
                    V = 247
                Case 5
                    V = 239
                Case 6
                    V = 223
                Case 7
                    V = 191
                Case 8
                    V = 127
            End Select
            IOCommand.BinByteOut = IOCommand.BinByteOut And V
        End If
    End Sub

    ''' <summary>
    ''' Comparator: B is True only when A(IPar1) is strictly greater than A(IPar2). The B index
    ''' arrives from the block's FPar1 converted to Integer.
    ''' </summary>
    Private Sub ALIMSETB(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)
        If A(IPar1) > A(IPar2) Then
            B(IPar3) = True
        Else
            B(IPar3) = False
        End If
    End Sub

    ''' <summary>
    ''' The logic blocks take IPar4 = 0 to mean two inputs (IPar1, IPar2) with the output at IPar3;
    ''' any other IPar4 means three inputs with the output at IPar4.
    ''' </summary>
    Private Sub LOGICAND(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = B(IPar1) And B(IPar2)
        Else
            B(IPar4) = B(IPar1) And B(IPar2) And B(IPar3)
        End If
    End Sub
    Private Sub LOGICOR(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = B(IPar1) Or B(IPar2)
        Else
            B(IPar4) = B(IPar1) Or B(IPar2) Or B(IPar3)
        End If
    End Sub

    Private Sub LOGICNOT(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        B(IPar2) = Not B(IPar1)
    End Sub

    Private Sub LOGICXOR(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = B(IPar1) Xor B(IPar2)
        Else
            B(IPar4) = B(IPar1) Xor B(IPar2) Xor B(IPar3)
        End If
    End Sub

    Private Sub LOGICNAND(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = (Not (B(IPar1) And B(IPar2)))
        Else
            B(IPar4) = Not (B(IPar1) And B(IPar2) And B(IPar3))
        End If
    End Sub

    ''' <summary>
    ''' On-delay state machine kept in ITemp1 (0 idle, 1 timing) with the deadline in LTemp1, in
    ''' milliseconds. When B(IPar1) arms it, the deadline is set FPar1 seconds ahead;
    ''' B(IPar2) turns True once the tick count passes it. B(IPar1) False drops the output and returns
    ''' to idle.
    ''' </summary>
    Private Sub TIMER(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef Itemp1 As Integer, ByRef Ltemp1 As Long)
        Inn = B(IPar1)
        Select Case Itemp1
            Case 0
                If Inn = 0 Then
                    B(IPar2) = False
                    Itemp1 = 0
                Else
                    Ltemp1 = ((GetTickCount() And &HFFFFFFFFL) + CLng(FPar1 * 1000)) And &HFFFFFFFFL
                    Itemp1 = 1
                End If
            Case 1
                If Inn = 0 Then
                    B(IPar2) = False
                    Itemp1 = 0
                Else
                    If (((GetTickCount() And &HFFFFFFFFL) - Ltemp1 + CLng(FPar1 * 1000) + &H100000000L) And &HFFFFFFFFL) > FPar1 * 1000 Then
                        B(IPar2) = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' One-shot pulse of FPar1 seconds. State 0 waits for B(IPar1) and starts the pulse; state 1
    ''' ends it at the deadline; state 2 waits for the input to go False before a new pulse can
    ''' start. This way a held input gives only one pulse.
    ''' </summary>
    Private Sub PULS(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef Itemp1 As Integer, ByRef Ltemp1 As Long)
        Inn = B(IPar1)
        Select Case Itemp1
            Case 0
                If Inn Then
                    Ltemp1 = ((GetTickCount() And &HFFFFFFFFL) + CLng(FPar1 * 1000)) And &HFFFFFFFFL
                    Itemp1 = 1
                    B(IPar2) = True
                End If
            Case 1
                If (((GetTickCount() And &HFFFFFFFFL) - Ltemp1 + CLng(FPar1 * 1000) + &H100000000L) And &HFFFFFFFFL) > FPar1 * 1000 Then
                    B(IPar2) = False
                    Itemp1 = 2
                End If
            Case 2
                If Inn = 0 Then
                    Itemp1 = 0
                End If
        End Select
    End Sub

    Private Sub BCOPYTOB(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        B(IPar2) = B(IPar1)
    End Sub

    ''' <summary>
    ''' PWM output with period FPar1 seconds. FTemp1 counts time in the period and sets B(IPar2)
    ''' True at each period start. The output turns False once the elapsed fraction exceeds A(IPar1)
    ''' / 100. Example: period 2 s and A = 25 keep it on for about 0.5 s of each period.
    ''' </summary>
    Private Sub ACOPYTOB(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef Ftemp1 As Single, ByRef Ftemp2 As Single)
        CTid = FPar1
        BlockLista.Block(Index).FTemp1 += BlockLista.TickDiff / 1000
        If BlockLista.Block(Index).FTemp1 > CTid Then
            BlockLista.Block(Index).FTemp1 = BlockLista.Block(Index).FTemp1 - CTid
            If Ftemp2 > (BlockLista.TickDiff / 1000) Then
                FPar1 += BlockLista.TickDiff / 1000
                Ftemp2 -= BlockLista.TickDiff / 1000
            End If
            B(IPar2) = True
        End If
        If (BlockLista.Block(Index).FTemp1 / CTid) > (A(IPar1) / 100) Then
            If B(IPar2) = True Then
                B(IPar2) = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Three-point (raise/lower) output against a position model in FTemp1 that moves 100 % in
    ''' FPar1 seconds when raising and in FPar2 seconds when lowering. An error within the dead band
    ''' FPar3 gives no pulse. Otherwise one output is on for a tick if the run time needed exceeds
    ''' one tick. Example: error 10 with FPar1 = 20 s needs 2 s; with a 0.1 s tick the model moves
    ''' up 0.5 % per tick.
    ''' </summary>
    Private Sub TREPUNKT(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single, ByVal FPar3 As Single, ByRef FTemp1 As Single, ByVal FTemp2 As Single, ByVal FTemp3 As Single)
        B(IPar2) = False
        B(IPar3) = False
        Temp = A(IPar1) - FTemp1
        If Math.Abs(Temp) > FPar3 Then
            If Temp > 0 Then
                PTid = Temp / 100 * FPar1
                If PTid > (BlockLista.TickDiff / 1000) Then
                    B(IPar2) = True
                    FTemp1 += 100 * BlockLista.TickDiff / 1000 / FPar1
                End If
            Else
                PTid = Math.Abs(Temp) / 100 * FPar2
                If PTid > (BlockLista.TickDiff / 1000) Then
                    B(IPar3) = True
                    FTemp1 -= 100 * BlockLista.TickDiff / 1000 / FPar2
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same raise/lower decision as TREPUNKT, but the position comes from A(IPar4), so no model is
    ''' kept.
    ''' </summary>
    Private Sub TREPUNKTPLUS(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single, ByVal FPar3 As Single, ByRef FTemp1 As Single, ByVal FTemp2 As Single, ByVal FTemp3 As Single)
        B(IPar2) = False
        B(IPar3) = False
        Temp = A(IPar1) - A(IPar4)
        If Math.Abs(Temp) > FPar3 Then
            If Temp > 0 Then
                PTid = Temp / 100 * FPar1
                If PTid > (BlockLista.TickDiff / 1000) Then
                    B(IPar2) = True
                End If
            Else
                PTid = Math.Abs(Temp) / 100 * FPar2
                If PTid > (BlockLista.TickDiff / 1000) Then
                    B(IPar3) = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks one of two constants by B(IPar1): fPar2 when True, fPar1 when False; both arrive
    ''' converted to Integer.
    ''' </summary>
    Private Sub BCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal fPar1 As Integer, ByVal fPar2 As Integer)
        If B(IPar1) Then
            A(IPar2) = fPar2
        Else
            A(IPar2) = fPar1
        End If
    End Sub

    ''' <summary>
    ''' Sine generator around 50 with period FPar1 seconds and amplitude FPar2; the phase is kept in
    ''' FTemp1 and wrapped after 2π. Example: FPar1 = 10 s and a 100 ms tick advance the phase by
    ''' 0.0628 rad.
    ''' </summary>
    Private Sub SINUS(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single, ByRef FTemp1 As Single)
        Temp = FTemp1
        Temp += (BlockLista.TickDiff / 1000) / FPar1 * 2 * Math.PI
        If Temp > Math.PI * 2 Then
            Temp -= Math.PI * 2
        End If
        A(IPar1) = (FPar2 * Math.Sin(Temp)) + 50
        FTemp1 = Temp
    End Sub

    Private Sub ABS(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        A(IPar2) = Math.Abs(A(IPar1))
    End Sub

    ''' <summary>
    ''' Selector: A(IPar1) when B(IPar4) is True, else A(IPar2).
    ''' </summary>
    Private Sub ADISA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If B(IPar4) Then
            A(IPar3) = A(IPar1)
        Else
            A(IPar3) = A(IPar2)
        End If
    End Sub


    Private Sub ACOPYCA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)
        If B(IPar3) Then
            A(IPar2) = A(IPar1)
        End If
    End Sub

    ''' <summary>
    ''' Set/reset latch: set alone sets, reset alone resets, and both or neither keep the previous
    ''' output.
    ''' </summary>
    Private Sub SR_VIPPA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)
        If B(IPar1) And Not B(IPar2) Then
            B(IPar3) = True
        ElseIf B(IPar2) And Not B(IPar1) Then
            B(IPar3) = False
        End If
    End Sub

    ''' <summary>
    ''' Free-running pulse train on B(Ipar1): on for Fpar1 seconds, off for Fpar2 seconds. Each
    ''' phase keeps its own remainder (Ftemp1, Ftemp2), so excess time carries into the next on or
    ''' off phase.
    ''' </summary>
    Private Sub Pulståg(ByVal Index As Integer, ByVal Ipar1 As Integer, ByVal Fpar1 As Single, ByVal Fpar2 As Single, ByRef Ftemp1 As Single, ByRef Ftemp2 As Single)
        If B(Ipar1) Then
            Ftemp1 += BlockLista.TickDiff / 1000.0F
            If Ftemp1 > Fpar1 Then
                Ftemp1 = Ftemp1 - Fpar1
                B(Ipar1) = False
            End If
        Else
            Ftemp2 += BlockLista.TickDiff / 1000.0F
            If Ftemp2 > Fpar2 Then
                Ftemp2 = Ftemp2 - Fpar2
                B(Ipar1) = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Sub AINTEGTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        A(IPar2) = CInt(A(IPar1))
    End Sub
    ''' <summary>
    ''' Counter. The first tick loads InitValue (FPar2). Later ticks add IncValue (FPar1), gated by
    ''' B(BOnIndex) when that index is above 0. B(BinitIndex) reloads the start value, and going
    ''' above a nonzero limit FPar3 wraps back to it. Example: start 0, step 1, limit 10 counts
    ''' 1..10, then 11 reloads 0.
    ''' </summary>
    Private Sub INCA(ByVal BlockIndex As Integer, ByVal AIndex As Integer, ByVal BOnIndex As Integer, ByVal BinitIndex As Single, ByVal IncValue As Single, ByRef InitValue As Single)
        If Not BlockLista.Block(BlockIndex).Initiated Then
            A(AIndex) = InitValue
            BlockLista.Block(BlockIndex).Initiated = True
        Else
            If BOnIndex > 0 Then
                If B(BOnIndex) Then
                    A(AIndex) += IncValue
                End If
            Else
                A(AIndex) += IncValue
            End If
            If (BinitIndex > 0) Then
                If (B(BinitIndex)) Then
                    A(AIndex) = InitValue
                End If
            End If
            If BlockLista.Block(BlockIndex).FPar3 <> 0 Then
                If A(AIndex) > BlockLista.Block(BlockIndex).FPar3 Then
                    A(AIndex) = InitValue
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of INCA counting down; a nonzero FPar3 acts as the lower limit, and going below it
    ''' reloads the start value.
    ''' </summary>
    Private Sub DECA(ByVal BlockIndex As Integer, ByVal AIndex As Integer, ByVal BOnIndex As Integer, ByVal BinitIndex As Single, ByVal IncValue As Single, ByRef InitValue As Single)
        If Not BlockLista.Block(BlockIndex).Initiated Then
            A(AIndex) = InitValue
            BlockLista.Block(BlockIndex).Initiated = True
        Else
            If BOnIndex > 0 Then
                If B(BOnIndex) Then
                    A(AIndex) -= IncValue
                End If
            Else
                A(AIndex) -= IncValue
            End If
            If (BinitIndex > 0) Then
                If (B(BinitIndex)) Then
                    A(AIndex) = InitValue
                End If
            End If
            If BlockLista.Block(BlockIndex).FPar3 <> 0 Then
                If A(AIndex) < BlockLista.Block(BlockIndex).FPar3 Then
                    A(AIndex) = InitValue
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rising-edge one-shot: a False-to-True change on B(Ipar1) sets B(Ipar2), which stays True
    ''' until ITemp1 passes FPar1. Example: FPar1 = 2 keeps it True on the edge tick and the next,
    ''' and it is cleared on the third. The previous input is saved at the end of every call for the
    ''' next edge test.
    ''' </summary>
    Private Sub EDGEUP(ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByRef CountValue As Single)
        If Not BlockLista.Block(BlockIndex).Initiated Then
            BlockLista.Block(BlockIndex).BoolTemp1 = B(B1Index)
            BlockLista.Block(BlockIndex).ITemp1 = 0
            BlockLista.Block(BlockIndex).Initiated = True
        Else
            If Not BlockLista.Block(BlockIndex).BoolTemp1 And B(BlockLista.Block(BlockIndex).Ipar1) Then
                B(BlockLista.Block(BlockIndex).Ipar2) = True
            End If
            If B(BlockLista.Block(BlockIndex).Ipar2) Then
                BlockLista.Block(BlockIndex).ITemp1 += 1
                If BlockLista.Block(BlockIndex).ITemp1 > CInt(BlockLista.Block(BlockIndex).FPar1) Then
                    B(BlockLista.Block(BlockIndex).Ipar2) = False
                    BlockLista.Block(BlockIndex).ITemp1 = 0
                End If
            End If
        End If
        BlockLista.Block(BlockIndex).BoolTemp1 = B(BlockLista.Block(BlockIndex).Ipar1)
    End Sub
    ''' <summary>
    ''' Falling-edge counterpart of EDGEUP: a True-to-False change on B(Ipar1) starts the same timed
    ''' output.
    ''' </summary>
    Private Sub EDGEDOWN(ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByRef CountValue As Single)
        If Not BlockLista.Block(BlockIndex).Initiated Then
            BlockLista.Block(BlockIndex).BoolTemp1 = B(B1Index)
            BlockLista.Block(BlockIndex).ITemp1 = 0
            BlockLista.Block(BlockIndex).Initiated = True
        Else
            If BlockLista.Block(BlockIndex).BoolTemp1 And Not B(BlockLista.Block(BlockIndex).Ipar1) Then
                B(BlockLista.Block(BlockIndex).Ipar2) = True
            End If
            If B(BlockLista.Block(BlockIndex).Ipar2) Then
                BlockLista.Block(BlockIndex).ITemp1 += 1
                If BlockLista.Block(BlockIndex).ITemp1 > CInt(BlockLista.Block(BlockIndex).FPar1) Then
                    B(BlockLista.Block(BlockIndex).Ipar2) = False
                    BlockLista.Block(BlockIndex).ITemp1 = 0
                End If
            End If
        End If
        BlockLista.Block(BlockIndex).BoolTemp1 = B(BlockLista.Block(BlockIndex).Ipar1)
    End Sub
    ''' <summary>
    ''' Stopwatch in milliseconds. Nothing happens while B(B1Index) is False. The first True tick
    ''' zeroes A(A3Index) and records the start; later ticks update the elapsed time until
    ''' B(B2Index) stops it. Stopping clears both flags, so the last reading stays in A.
    ''' </summary>
    Private Sub TIMEMEAS(ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByVal A3Index As Integer)
        If Not B(B1Index) Then Exit Sub
        If B(B1Index) And Not BlockLista.Block(BlockIndex).BoolTemp1 Then
            A(A3Index) = 0
            BlockLista.Block(BlockIndex).LTemp1 = BlockLista.CurTime
            BlockLista.Block(BlockIndex).BoolTemp1 = True
        Else
            If Not B(B2Index) Then
                A(A3Index) = BlockLista.CurTime - BlockLista.Block(BlockIndex).LTemp1
            Else
                B(B1Index) = False
                B(B2Index) = False
                BlockLista.Block(BlockIndex).BoolTemp1 = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Measures how long B(B1Index) stays True, in milliseconds. With B2Index &gt; 0, a finished
    ''' reading is held: BoolTemp2 blocks a new start until B(B2Index) is seen, and that flag is
    ''' then cleared as an acknowledgement. With B2Index = 0 a new rising input restarts at once.
    ''' </summary>
    Private Sub TIMEDUR(ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByVal A3Index As Integer)

        If BlockLista.Block(BlockIndex).BoolTemp2 And Not BlockLista.Block(BlockIndex).BoolTemp1 Then
            If Not B(B2Index) Then Exit Sub
            BlockLista.Block(BlockIndex).BoolTemp1 = False
            BlockLista.Block(BlockIndex).BoolTemp2 = False
            B(B2Index) = False
        End If
        If B(B1Index) And Not BlockLista.Block(BlockIndex).BoolTemp1 Then
            A(A3Index) = 0
            BlockLista.Block(BlockIndex).LTemp1 = BlockLista.CurTime
            BlockLista.Block(BlockIndex).BoolTemp1 = True
            If B2Index > 0 Then
                BlockLista.Block(BlockIndex).BoolTemp2 = True
                Exit Sub
            End If
        Else
            If B(B1Index) Then
                A(A3Index) = BlockLista.CurTime - BlockLista.Block(BlockIndex).LTemp1
            Else
                BlockLista.Block(BlockIndex).BoolTemp1 = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accumulates into A(A3Index) the milliseconds during which B(B1Index) was True, sampled per
    ''' tick. The first tick only stores the time, and B(B2Index) zeroes the total and clears
    ''' itself.
    ''' </summary>
    Private Sub TIMETOT(ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByVal A3Index As Integer)
        Dim Currtime As ULong
        Currtime = BlockLista.CurTime
        If BlockLista.Block(BlockIndex).Initiated = False Then
            BlockLista.Block(BlockIndex).LTemp1 = Currtime
            BlockLista.Block(BlockIndex).Initiated = True
            Exit Sub
        End If
        If B(B1Index) Then
            A(A3Index) += Currtime - BlockLista.Block(BlockIndex).LTemp1
        End If
        BlockLista.Block(BlockIndex).LTemp1 = Currtime
        If B(B2Index) Then
            A(A3Index) = 0
            B(B2Index) = False
        End If
    End Sub

    ''' <summary>
    ''' Sets or ramps regulator parameter Ipar3Value (1 Gain, 2 PBand, 3 Itid, 4 Bias, 5 Dtid, 6
    ''' FFGain) of regulator Ipar4Value, both taken from FPar3 and FPar4. The target is A(A2Index)
    ''' when positive, else Fpar1Value. Fpar2Value = 0 writes the target every tick while B(B1Index)
    ''' is True. A positive Fpar2Value starts a ramp that BoolTemp1 keeps running until it ends, and
    ''' then B(B1Index) is cleared.
    ''' </summary>
    Private Sub PARAMSET(ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal A2Index As Integer, ByVal Fpar1Value As Single, ByVal Fpar2Value As Single, ByVal Ipar3Value As Integer, ByVal Ipar4Value As Integer)
        Dim Param, Rampvalue As Single
        If Not B(B1Index) And Not BlockLista.Block(BlockIndex).BoolTemp1 Then
            Exit Sub
        End If
        If A(A2Index) > 0 Then
            Param = A(A2Index)
        Else
            Param = Fpar1Value
        End If

        If Fpar2Value = 0 Then
            Select Case Ipar3Value
                Case 1
                    Reg.Regulator(Ipar4Value).Gain = Param
                Case 2
                    Reg.Regulator(Ipar4Value).PBand = Param
                Case 3
                    Reg.Regulator(Ipar4Value).Itid = Param
                Case 4
                    Reg.Regulator(Ipar4Value).Bias = Param
                Case 5
                    Reg.Regulator(Ipar4Value).Dtid = Param
                Case 6
                    Reg.Regulator(Ipar4Value).FFGain = Param
            End Select
        ElseIf BlockLista.Block(BlockIndex).BoolTemp1 = False Then
            ' Ramp steps = ramp seconds / update interval in milliseconds * 1000. Example: 5 s at
            ' 100 ms is 50 steps; ramping gain from 1 to 2 adds 0.02 per tick.
            BlockLista.Block(BlockIndex).ITemp1 = CInt(Fpar2Value / BlockLista.GetUpdateInterval() * 1000)
            If BlockLista.Block(BlockIndex).ITemp1 > 0 Then
                Select Case Ipar3Value
                    Case 1
                        Rampvalue = Reg.Regulator(Ipar4Value).Gain
                    Case 2
                        Rampvalue = Reg.Regulator(Ipar4Value).PBand
                    Case 3
                        Rampvalue = Reg.Regulator(Ipar4Value).Itid
                    Case 4
                        Rampvalue = Reg.Regulator(Ipar4Value).Bias
                    Case 5
                        Rampvalue = Reg.Regulator(Ipar4Value).Dtid
                    Case 6
                        Rampvalue = Reg.Regulator(Ipar4Value).FFGain
                End Select
                BlockLista.Block(BlockIndex).FTemp1 = (Param - Rampvalue) / BlockLista.Block(BlockIndex).ITemp1
            End If
            BlockLista.Block(BlockIndex).BoolTemp1 = True
        End If
        If BlockLista.Block(BlockIndex).BoolTemp1 Then
            Select Case Ipar3Value
                Case 1
                    Reg.Regulator(Ipar4Value).Gain += BlockLista.Block(BlockIndex).FTemp1
                Case 2
                    Reg.Regulator(Ipar4Value).PBand += BlockLista.Block(BlockIndex).FTemp1
                Case 3
                    Reg.Regulator(Ipar4Value).Itid += BlockLista.Block(BlockIndex).FTemp1
                Case 4
                    Reg.Regulator(Ipar4Value).Bias += BlockLista.Block(BlockIndex).FTemp1
                Case 5
                    Reg.Regulator(Ipar4Value).Dtid += BlockLista.Block(BlockIndex).FTemp1
                Case 6
                    Reg.Regulator(Ipar4Value).FFGain += BlockLista.Block(BlockIndex).FTemp1
            End Select

            BlockLista.Block(BlockIndex).ITemp1 -= 1
            If BlockLista.Block(BlockIndex).ITemp1 <= 0 Then
                BlockLista.Block(BlockIndex).BoolTemp1 = False
                B(B1Index) = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected regulator parameter into A(A1Index); a selector outside 1..6 writes 0.
    ''' </summary>
    Private Sub PARAMGET(ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal Ipar3Value As Integer, ByVal Ipar4Value As Integer)
        Dim Param As Single
        Select Case Ipar3Value
            Case 1
                Param = Reg.Regulator(Ipar4Value).Gain
            Case 2
                Param = Reg.Regulator(Ipar4Value).PBand
            Case 3
                Param = Reg.Regulator(Ipar4Value).Itid
            Case 4
                Param = Reg.Regulator(Ipar4Value).Bias
            Case 5
                Param = Reg.Regulator(Ipar4Value).Dtid
            Case 6
                Param = Reg.Regulator(Ipar4Value).FFGain
        End Select
        A(A1Index) = Param
    End Sub
    ''' <summary>
    ''' Sine of A(A1Index); Ipar5Value = 0 reads degrees, any other value radians. Example: 30 in
    ''' degree mode gives 0.5.
    ''' </summary>
    Private Sub CALCSINUS(ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)
        'A2Index=A1Index°
        'Ipar5Value=0, degr, =1 rad
        Dim Tempdata As Single
        Dim AngFactor As Single
        Tempdata = A(A1Index)
        If (Ipar5Value = 0) Then
            AngFactor = Math.PI / 180
        Else
            AngFactor = 1
        End If
        A(A2Index) = CSng(Math.Sin(AngFactor * Tempdata))
    End Sub

    Private Sub CALCTAN(ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)
        'A2Index=A1Index°
        'Ipar5Value=0, degr, =1 rad
        Dim Tempdata As Single
        Dim AngFactor As Single
        Dim Tempvalue As Single = 0
        Dim AngleCount As Integer
        Dim SignPositive As Boolean
        Tempdata = A(A1Index)
        If (Ipar5Value = 0) Then
            ' (Tempdata/360)°-angle > 1.0
            If Tempdata / 360 > 1.0 Then
                AngleCount = CInt(Tempdata / 360)
                Tempdata = Tempdata - AngleCount * 360
            End If
            AngFactor = Math.PI / 180
            If Ipar5Value >= 0 And Ipar5Value <= 180 Then
                SignPositive = True
            Else
                SignPositive = False
            End If
        Else
            If Tempdata / Math.PI * 2 > 1.0 Then
                AngleCount = CInt(Tempdata / Math.PI * 2)
                Tempdata = Tempdata - (AngleCount * Math.PI * 2)
            End If
            AngFactor = 1
            If Ipar5Value >= 0 And Ipar5Value <= Math.PI Then
                SignPositive = True
            Else
                SignPositive = False
            End If
        End If
        ' If the conversion raises an OverflowException, the result is pinned to the largest or
        ' smallest Single according to SignPositive.
        Try
            Tempvalue = CSng(Math.Tan(AngFactor * Tempdata))
        Catch overflowEx As OverflowException
            If SignPositive Then
                Tempvalue = Single.MaxValue
            Else
                Tempvalue = Single.MinValue
            End If
        End Try
        A(A2Index) = Tempvalue
    End Sub

    Private Sub CALCASINUS(ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)
        Dim Tempdata As Single = 0
        Dim Tempvalue As Single = 0
        Tempdata = A(A1Index)
        ' Inputs are clamped to -1..1 because Math.Asin returns NaN outside that range; the result
        ' is in degrees when Ipar5Value = 0.
        If Tempdata > 1.0 Then
            Tempdata = 1
        ElseIf Tempdata < -1.0 Then
            Tempdata = -1
        End If
        Tempvalue = CSng(Math.Asin(Tempdata))
        ' asin-value avaliable from -pi/2 downto pi/2
        If (Ipar5Value = 0) Then
            Tempvalue = Tempvalue * 180 / Math.PI
        End If
        A(A2Index) = Tempvalue
    End Sub

    Private Sub CALCATAN(ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)
        Dim Tempdata As Single = 0
        Dim Tempvalue As Single = 0
        Tempdata = A(A1Index)
        Tempvalue = CSng(Math.Atan(Tempdata))
        ' atan-value avaliable from -pi/2 downto pi/2
        If (Ipar5Value = 0) Then
            Tempvalue = Tempvalue * 180 / Math.PI
        End If
        A(A2Index) = Tempvalue
    End Sub

    Private Sub CALCLOG(ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer)
        Dim Tempdata As Single = 0
        Dim Tempvalue As Single = 0
        Tempdata = A(A1Index)
        ' Natural logarithm; zero or negative input gives 0 instead of the negative infinity or
        ' NaN that Math.Log would return.
        If Tempdata > 0.0 Then
            Tempvalue = CSng(Math.Log(Tempdata))
        Else
            Tempvalue = 0
        End If
        A(A2Index) = Tempvalue
    End Sub

    ''' <summary>
    ''' Copies the larger input to A(A3Index). B(B4Index), when given, is True only when the second
    ''' input is strictly larger, so a tie reports False.
    ''' </summary>
    Private Sub ACOPYMAXA(ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Index As Integer, ByRef B4Index As Integer)
        If B4Index > 0 Then
            If A(A2Index) > A(A1Index) Then
                B(B4Index) = True
            Else
                B(B4Index) = False
            End If
        End If
        A(A3Index) = Math.Max(A(A1Index), A(A2Index))
    End Sub

    ''' <summary>
    ''' Minimum counterpart: B(B4Index), when given, is True only when the second input is strictly
    ''' smaller.
    ''' </summary>
    Private Sub ACOPYMINA(ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Index As Integer, ByRef B4Index As Integer)
        If B4Index > 0 Then
            If A(A2Index) < A(A1Index) Then
                B(B4Index) = True
            Else
                B(B4Index) = False
            End If
        End If

        A(A3Index) = Math.Min(A(A1Index), A(A2Index))
    End Sub

    ''' <summary>
    ''' Rounds to A3Value decimals. The first tick clamps the stored FPar1 to 0..28, and the caller
    ''' rereads FPar1 on later ticks. A digit count that Math.Round rejects raises an
    ''' ArgumentException-derived error, which is caught, leaving A(A2Index) unchanged.
    ''' </summary>
    Private Sub AROUNDA(ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Value As Integer)
        If BlockLista.Block(BlockIndex).Initiated = False Then
            If A3Value < 0 Then
                BlockLista.Block(BlockIndex).FPar1 = 0
            End If
            If A3Value > 28 Then
                BlockLista.Block(BlockIndex).FPar1 = 28
            End If
            BlockLista.Block(BlockIndex).Initiated = True
        End If
        Try
            A(A2Index) = CSng(Math.Round(A(A1Index), A3Value))
        Catch e As ArgumentException

        End Try

    End Sub

    ''' <summary>
    ''' Average of up to three A inputs; an index of 0 leaves that input out. The divisor is counted
    ''' once on the first tick, and an output index of 0 sets it to 0 so the block never writes.
    ''' Example: inputs at 3 and 5 and none third give (A(3) + A(5)) / 2.
    ''' </summary>
    Private Sub AVG(ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Index As Integer, ByRef A4Index As Integer)
        Dim Tempvalue As Single = 0
        If BlockLista.Block(BlockIndex).Initiated = False Then
            Dim Summation As Integer = 0

            If A1Index > 0 Then
                Summation += 1
            End If
            If A2Index > 0 Then
                Summation += 1
            End If
            If A3Index > 0 Then
                Summation += 1
            End If
            If A4Index <= 0 Then
                Summation = 0
            End If
            BlockLista.Block(BlockIndex).ITemp1 = Summation
            BlockLista.Block(BlockIndex).Initiated = True
        End If
        If BlockLista.Block(BlockIndex).ITemp1 = 0 Then
            ' parameter error
            Exit Sub
        End If

        If A1Index > 0 Then
            Tempvalue = A(A1Index)
        End If
        If A2Index > 0 Then
            Tempvalue += A(A2Index)
        End If
        If A3Index > 0 Then
            Tempvalue += A(A3Index)
        End If
        A(A4Index) = Tempvalue / BlockLista.Block(BlockIndex).ITemp1
    End Sub
    ''' <summary>
    ''' Command block: when B(B1Index) is True, it sets the regulator's MA_STATUS from B(B2Index) if
    ''' given, else from AMValue (0 False, nonzero True). It then refreshes the regulator window and
    ''' clears the trigger, so each request acts once.
    ''' </summary>
    Private Sub SETAMSTATUS(ByVal BlockIndex As Integer, ByVal RegIndex As Integer, ByVal B1Index As Integer, ByVal AMValue As Integer, ByVal B2Index As Integer)
        Dim AMFlag As Boolean
        If Not B(B1Index) Then
            Exit Sub
        End If
        If B2Index > 0 Then
            AMFlag = B(B2Index)
        Else
            If AMValue = 0 Then
                AMFlag = False
            Else
                AMFlag = True
            End If
        End If

        Reg.Regulator(RegIndex).MA_STATUS = AMFlag
        RegForm(RegIndex).Show_MA_status()
        B(B1Index) = False
    End Sub

    ''' <summary>
    ''' Same command pattern for LE_Status, but only on regulators whose Lext is True; otherwise the
    ''' trigger stays set.
    ''' </summary>
    Private Sub SETLESTATUS(ByVal BlockIndex As Integer, ByVal RegIndex As Integer, ByVal B1Index As Integer, ByVal LEValue As Integer, ByVal B2Index As Integer)
        Dim LEFlag As Boolean
        If Not B(B1Index) Then
            Exit Sub
        End If
        If Not Reg.Regulator(RegIndex).Lext Then
            Exit Sub
        End If
        If B2Index > 0 Then
            LEFlag = B(B2Index)
        Else
            If LEValue = 0 Then
                LEFlag = False
            Else
                LEFlag = True
            End If
        End If
        Reg.Regulator(RegIndex).LE_Status = LEFlag
        RegForm(RegIndex).ShowLEstatus()
        B(B1Index) = False
    End Sub

    Private Sub GETAMSTATUS(ByVal BlockIndex As Integer, ByVal RegIndex As Integer, ByVal B1Index As Integer)
        B(B1Index) = Reg.Regulator(RegIndex).MA_STATUS
    End Sub

    Private Sub GETLESTATUS(ByVal BlockIndex As Integer, ByVal RegIndex As Integer, ByVal B1Index As Integer)
        B(B1Index) = Reg.Regulator(RegIndex).LE_Status
    End Sub
    ''' <summary>
    ''' Card type 6 readings are divided by 10 (735 becomes 73.5); every result is clamped to
    ''' 0..100.
    ''' </summary>
    Private Sub ARDADCOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        If IOCommand.IO_Korttyp = IOKorttyper.Propeller Then
            A(IPar2) = Arduino.ADValue(IPar1) / 10
        Else
            A(IPar2) = Arduino.ADValue(IPar1)
        End If

        If A(IPar2) < 0 Then
            A(IPar2) = 0
        End If
        If A(IPar2) > 100 Then
            A(IPar2) = 100
        End If
    End Sub

    ''' <summary>
    ''' Sends only when the rounded value differs from the last one sent, cached in ITemp1, so an
    ''' unchanged output costs no traffic. Label3 shows every new value and Label2 each one actually
    ''' sent.
    ''' </summary>
    Private Sub ARDACOPYTODA(ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim NewVal As Integer = CInt(A(IPar1))
        HuvudFormulär.Label3.Text = NewVal
        If BlockLista.Block(BlockIndex).ITemp1 <> NewVal AndAlso Not IsNothing(Arduino.ArduinoBGForm) Then
            Arduino.ArduinoBGForm.SendAnalogOut(A(IPar1), IPar2)
            BlockLista.Block(BlockIndex).ITemp1 = NewVal
            HuvudFormulär.Label2.Text = NewVal
        End If
    End Sub

    ''' <summary>
    ''' Scales 0..100 to 0..999 and sends a command made of "A", the channel, the value padded to
    ''' three digits and "E". Example: channel 2 and A = 4.5 give CInt(44.955) = 45 and "A2045E".
    ''' Str adds a leading space for positive numbers, which Trim removes.
    ''' </summary>
    Private Sub ARDACOPYTODAPROPELLER(ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim NewVal As Integer = CInt(A(IPar1) * 9.99)
        PropBGSerialform.serialPortWrite(("A" & Trim(Str(IPar2)) & Trim(Str(NewVal)).PadLeft(3, "0"c) & "E"))
        BlockLista.Block(BlockIndex).ITemp1 = NewVal
    End Sub


    ''' <summary>
    ''' Maps 0..100 onto the servo's angle range from its minimum angle. Values outside
    ''' 0..ServoRangeDefault are dropped, and unchanged angles are not resent.
    ''' </summary>
    Private Sub ARDACOPYTODASERVO(ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim NewVal As Integer = CInt(A(IPar1) * Arduino.ServoRange(IPar2) + Arduino.ServoMinAngle(IPar2))
        If NewVal > Arduino.ServoRangeDefault Or NewVal < 0 Then
            Exit Sub
        End If
        If BlockLista.Block(BlockIndex).ITemp1 <> NewVal Then
            Arduino.ArduinoBGForm.SendDAServoValue(IPar2, NewVal)
            BlockLista.Block(BlockIndex).ITemp1 = NewVal
        End If
    End Sub

    Private Sub ARDBINCOPYTOB(ByVal Ipar1 As Integer, ByVal Ipar2 As Integer)
        B(Ipar2) = Arduino.BinInValue(Ipar1)
    End Sub

    ''' <summary>
    ''' Sends the digital output only when B(IPar1) differs from the last sent state held in
    ''' BoolTemp1.
    ''' </summary>
    Private Sub ARDBCOPYTOBIN(ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        If BlockLista.Block(BlockIndex).BoolTemp1 <> B(IPar1) Then
            Arduino.ArduinoBGForm.SendBinaryOut(B(IPar1), IPar2)
            BlockLista.Block(BlockIndex).BoolTemp1 = B(IPar1)
        End If
    End Sub

    ''' <summary>
    ''' Sets B(IPar1) from constant FPar1 (0 False, else True); IPar2 = 1 does it once per
    ''' InitBlockList, any other value every tick.
    ''' </summary>
    Private Sub VCOPYTOB(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single) 'fixtal
        If BlockLista.Block(Index).Initiated = False Then
            If FPar1 = 0 Then
                B(IPar1) = False
            Else
                B(IPar1) = True
            End If

            If IPar2 = 1 Then
                BlockLista.Block(Index).Initiated = True
            End If
        End If
    End Sub

    Private Sub GETREGDDU(ByVal BlockIndex As Integer, ByVal RegIndex As Integer, ByVal AIndex As Integer)
        A(AIndex) = Reg.Regulator(RegIndex).dduAfterGain
    End Sub
    Private Sub GETREGiDU(ByVal BlockIndex As Integer, ByVal RegIndex As Integer, ByVal AIndex As Integer)
        A(AIndex) = Reg.Regulator(RegIndex).idu
    End Sub
    Private Sub GETREGPDU(ByVal BlockIndex As Integer, ByVal RegIndex As Integer, ByVal AIndex As Integer)
        A(AIndex) = Reg.Regulator(RegIndex).pdu
    End Sub

    ''' <summary>
    ''' Tick time divided by Factor. Example: Factor 1000 turns a 100 ms tick into 0.1; a Factor of
    ''' 0 or less leaves A unchanged.
    ''' </summary>
    Private Sub GETTDIFF(ByVal AIndex As Integer, ByVal Factor As Single)
        If Factor > 0 Then
            A(AIndex) = BlockLista.TickDiff / Factor
        End If

    End Sub
    ''' <summary>
    ''' On card type 6, when AD channel IPar1 has no new reading, BlockIndex (the caller's n) is
    ''' moved forward by Rows, skipping that many following blocks this pass. On other card types
    ''' the block clears that channel's update flag.
    ''' </summary>
    Private Sub SKIPANAUPD(ByRef BlockIndex As Integer, ByVal IPar1 As Integer, ByVal Rows As Integer)

        If IOCommand.IO_Korttyp = IOKorttyper.Propeller Then
            If Not Arduino.ADUpdated(IPar1) Then
                BlockIndex += Rows
            End If
            Exit Sub
        End If
        Arduino.ADUpdated(IPar1) = False
    End Sub
    ''' <summary>
    ''' Writes A(IPar1) as regulator IPar2's output only in an enabled state: IPar3 nonzero allows
    ''' it while MA_STATUS is True, IPar4 nonzero while it is False.
    ''' </summary>
    Private Sub ACOPYTOUT(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If Reg.Regulator(IPar2).MA_STATUS And Not (IPar3 = 0) Then
            Reg.Regulator(IPar2).Utsignal = A(IPar1)
        Else
            If Not Reg.Regulator(IPar2).MA_STATUS And Not (IPar4 = 0) Then
                Reg.Regulator(IPar2).Utsignal = A(IPar1)
            End If
        End If
    End Sub

    'Regulatormodul
    Public Sub Reglera(ByVal regnr As Integer) 'beräknar p,i och d-del i reglerekvationen (PID), regnr är löpnummer för regulator
        ' Reglera first keeps timing statistics: the interval since the last call, its minimum and
        ' maximum, and a filtered average that gives the actual rate. After the first ten run-time
        ' counts, an average more than 100 ms above the regulator timer interval raises
        ' TimerVarning.
        Dim tidsdiff As Single
        Dim DuValue As Single = 0
        Dim TickVal As Long
        Dim DeltaTickVal As Long
        Dim dduUnfiltered As Single
        Dim idu As Single
        Dim DrStatus As Single
        Dim PfHandle As Single
        Dim Utsumma As Single
        Dim du As Single
        Dim Abörvärde As Single
        Dim Ärvärde As Single

        TickVal = BasicInfo.Watch.ElapsedMilliseconds
        DeltaTickVal = TickVal - Reg.Regulator(regnr).TickLastTime
        Reg.Regulator(regnr).TickLastTime = TickVal

        Reg.Regulator(regnr).TickNu = DeltaTickVal
        If DeltaTickVal < Reg.Regulator(regnr).TickMin Then
            Reg.Regulator(regnr).TickMin = DeltaTickVal
        End If
        If regnr > 0 AndAlso DeltaTickVal > Reg.Regulator(regnr).TickMax Then
            ' Intervals above 100 s are treated as 0 before they are stored as the maximum.
            If DeltaTickVal > 100000 Then
                DeltaTickVal = 0
            End If
            Reg.Regulator(regnr).TickMax = DeltaTickVal
        End If
        If (BasicInfo.GångTid > 9) Then
            Reg.Regulator(regnr).TickMedel = CLng(Reg.Regulator(regnr).TickMedel + (Reg.Regulator(regnr).TickNu - Reg.Regulator(regnr).TickMedel) * Reg.Regulator(regnr).TickMedelFilterconstant)
            If Reg.Regulator(regnr).TickMedel > 0 Then
                Reg.Regulator(regnr).UpdRateVerklig = CSng(1000 / Reg.Regulator(regnr).TickMedel)
            Else
                Reg.Regulator(regnr).UpdRateVerklig = 0
            End If
            If Reg.Regulator(regnr).TickMedel > (RegForm(regnr).RegTimer.Interval + 100) Then
                TimerVarning = 1
            End If
        Else
            ' Until GångTid passes 9 the average simply follows the latest interval, seeding the
            ' filter.
            Reg.Regulator(regnr).TickMedel = DeltaTickVal
        End If



        'Tilldela regulatoriskt börvärde, 
        'börvärdesgängning sker normalt alltid i Update_Börvärde
        If Reg.Regulator(regnr).LE_Status Then
            'Check map external control variable via external card, A/D or DDE
            Dim cardsend As Boolean = False
            ' In external setpoint mode, a card of type 5 with SendPIDToCard set receives the PID
            ' values once the active and external setpoints differ by more than MaxLE_Diff, before
            ' they are made equal below.
            If BasicInfo.JALVELIN_PC Then
                If (IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50) AndAlso _
                    Arduino.SendPIDToCard AndAlso Math.Abs(Reg.Regulator(regnr).Abörvärde - Reg.Regulator(regnr).Externvärde) > Reg.Regulator(regnr).MaxLE_Diff Then
                    If Not IsNothing(Arduino.ArduinoBGForm) Then
                        cardsend = True
                    End If
                End If
                If cardsend Then
                    Arduino.ArduinoBGForm.SendPIDValues(regnr, False, True, False)
                End If
            End If
            Reg.Regulator(regnr).Abörvärde = Reg.Regulator(regnr).Externvärde 'LE_Status=True av operatör

            Reg.Regulator(regnr).RequestUpdateBörvärde = True
        Else
            Reg.Regulator(regnr).Abörvärde = Reg.Regulator(regnr).Börvärde 'LE_Status=FALSE av operatör
            Reg.Regulator(regnr).RequestUpdateExternvärde = True
        End If

        ' Only regulator type 2 runs the PID calculation; other types only get their setpoint
        ' assigned and the update flag set.
        If (Reg.Regulator(regnr).RegTyp = 2) Then 'integrerande regulator PI-, PID- Reg.Regulator(regnr).Utsignal=Ipar som är hittills intgrerad deviation i mA
            Abörvärde = Reg.Regulator(regnr).Abörvärde
            Ärvärde = Reg.Regulator(regnr).Ärvärde
            Dim vx As Single
            Dim Ut As Single

            Utsumma = Reg.Regulator(regnr).Utsignal
            idu = Reg.Regulator(regnr).idu
            DrStatus = Reg.Regulator(regnr).DR_status
            PfHandle = Reg.Regulator(regnr).Gain

            ' Error is process minus setpoint; DR_status then sets the sign, so the direction of
            ' action comes from that value.
            vx = Ärvärde - Abörvärde
            tidsdiff = DeltaTickVal / 1000.0F 'tiden mellan två regleranrop i sekunder
            ' With PBandUsed the gain is 1 / PBand, so PBand 50 gives 0.02. A PBand of 0 or less
            ' keeps Gain.
            If Reg.PBandUsed Then
                If Reg.Regulator(regnr).PBand > 0 Then
                    PfHandle = 1 / Reg.Regulator(regnr).PBand
                End If
            Else
                PfHandle = Reg.Regulator(regnr).Gain
            End If
            'Pfhandle=pband för aktuell regulator (mA/%)

            'STANDARDVERSION
            du = DrStatus * vx
            Reg.Regulator(regnr).pdu = du * PfHandle


            If Not Reg.Regulator(regnr).MA_STATUS Then
                Reg.Regulator(regnr).idu = Reg.Regulator(regnr).Utsignal - Reg.Regulator(regnr).pdu
                Reg.Regulator(regnr).dduFinal = 0
                Exit Sub
            Else
                Ut = 0
                ' BiasStatus replaces the integral part with the fixed Bias and leaves the stored
                ' idu as it is.
                If Reg.Regulator(regnr).BiasStatus Then
                    idu = Reg.Regulator(regnr).Bias
                Else
                    ' Integral: idu grows by pdu / Itid per second. Example: pdu = 2, Itid = 10 s
                    ' and a 0.1 s interval add 0.02. Itid = 0 stops integration.
                    If (RegForm(regnr).RegTimer.Interval > 0) And (Reg.Regulator(regnr).Itid > 0) Then
                        idu += (Reg.Regulator(regnr).pdu / Reg.Regulator(regnr).Itid) * tidsdiff
                    End If
                    Reg.Regulator(regnr).idu = idu
                End If
                Utsumma = idu + Reg.Regulator(regnr).pdu

                If (Reg.Regulator(regnr).FF_used And Reg.Regulator(regnr).FF_on) Then
                    Reg.Regulator(regnr).FF_du = Reg.Regulator(regnr).FF_value * Reg.Regulator(regnr).FFGain
                    Utsumma += Reg.Regulator(regnr).FF_du
                Else
                    Reg.Regulator(regnr).FF_du = 0
                End If

                'D-DEL
                If Reg.Regulator(regnr).Dtid > 0 Then
                    du = DrStatus * PfHandle * Reg.Regulator(regnr).Lutning  'D-filtrering med behållen D-del i filtret
                    Reg.Regulator(regnr).dduAfterGain = du
                    dduUnfiltered = Reg.Regulator(regnr).Dtid * du
                    Reg.Regulator(regnr).dduUnfiltered = dduUnfiltered
                    Ut = Reg.Regulator(regnr).dduFinal
                    If tidsdiff > 0 Then
                        Ut += (tidsdiff / (tidsdiff + Reg.Regulator(regnr).DFilter)) * (dduUnfiltered - Ut)
                        Reg.Regulator(regnr).dduFinal = Ut
                    End If
                Else
                    Ut = 0
                End If

                Utsumma += Ut
                ' Anti-windup runs before clamping: Idu_fix resets the integral part so the sum
                ' sits exactly on the violated limit. The output is then clamped to UtMin..UtMax.
                If (Utsumma > Reg.Regulator(regnr).UtMax Or Utsumma < Reg.Regulator(regnr).UtMin) Then
                    Idu_fix(Reg.Regulator(regnr).pdu, idu, Ut, Utsumma, Reg.Regulator(regnr).FF_du, regnr) 'korrigera ev. ned-ni-del
                End If
                If Utsumma > Reg.Regulator(regnr).UtMax Then
                    Utsumma = Reg.Regulator(regnr).UtMax
                End If
                If Utsumma < Reg.Regulator(regnr).UtMin Then
                    Utsumma = Reg.Regulator(regnr).UtMin
                End If
                Reg.Regulator(regnr).Utsignal = Utsumma
            End If
        End If
        Reg.Regulator(regnr).RequestUpdateUtsignal = True

    End Sub


    ''' <summary>
    ''' Solves for the integral part that makes P + I + D + feed-forward equal the violated limit.
    ''' Example: UtMax 100, pdu 30, ddu 5 and ff 0 give idu = 65. With BiasStatus set nothing is
    ''' changed.
    ''' </summary>
    Private Sub Idu_fix(ByVal pdu As Single, ByVal idu As Single, ByVal ddu As Single, ByVal Ut As Single, ByVal ffut As Single, ByVal regnr As Integer) ' korrigera utsignal då MA/mA utanför regulatorns gränser, sätter idu några extra steg under Umin resp över Umax
        If Reg.Regulator(regnr).BiasStatus = True Then Exit Sub
        If Ut > Reg.Regulator(regnr).UtMax Then
            Reg.Regulator(regnr).idu = Reg.Regulator(regnr).UtMax - pdu - ddu - ffut
            Reg.Regulator(regnr).Utsignal = Reg.Regulator(regnr).UtMax
        End If
        If Ut < Reg.Regulator(regnr).UtMin Then
            Reg.Regulator(regnr).idu = 0 - pdu - ddu - ffut + Reg.Regulator(regnr).UtMin
            Reg.Regulator(regnr).Utsignal = Reg.Regulator(regnr).UtMin
        End If
    End Sub
    ''' <summary>
    ''' Test sine for the D measurement: amplitude DSinusAmplitude / 2 around 50 and period
    ''' DSinusWaveLength seconds. Example: amplitude 20 swings 40..60. The first call only stores
    ''' the tick, since no interval exists yet.
    ''' </summary>
    Private Sub DSINUS(ByVal RegNr As Integer)
        Dim TempAngle As Single
        Dim TickVal As ULong
        Dim DeltaTickVal As ULong

        TickVal = CULng(CLng(System.Environment.TickCount) And &HFFFFFFFFL)
        If Reg.RegInfoSettings.DSinusLastTick = 0 Then
            Reg.RegInfoSettings.DSinusLastTick = TickVal
            Exit Sub
        End If

        DeltaTickVal = (TickVal + &H100000000UL - Reg.RegInfoSettings.DSinusLastTick) And &HFFFFFFFFUL
        Reg.RegInfoSettings.DSinusLastTick = TickVal
        TempAngle = Reg.RegInfoSettings.DSinusAngle
        ' W-length in seconds
        TempAngle += DeltaTickVal / 1000 / (Reg.RegInfoSettings.DSinusWaveLength(RegNr)) * 2 * Math.PI
        If TempAngle > Math.PI * 2 Then
            TempAngle -= Math.PI * 2
        End If
        Reg.RegInfoSettings.DSinusAngle = TempAngle
        Reg.RegInfoSettings.DSinusValue = (Reg.RegInfoSettings.DSinusAmplitude(RegNr) / 2 * Math.Sin(TempAngle)) + 50
    End Sub

    ''' <summary>
    ''' Adds a red "I/O card connection in progress" item to the main menu strip, only if none
    ''' exists yet.
    ''' </summary>
    Public Sub AddMenuStripIOInfoWait()
        If IsNothing(HuvudFormulär.IOInfoWaitToolStripMenuItem) Then
            HuvudFormulär.IOInfoWaitToolStripMenuItem = New ToolStripMenuItem("&ANSLUTNING AV I/O-KORTET PÅGÅR")
            HuvudFormulär.IOInfoWaitToolStripMenuItem.ForeColor = Color.Red
            HuvudFormulär.MenuStrip1.Items.Add(HuvudFormulär.IOInfoWaitToolStripMenuItem)
        End If
    End Sub
    ''' <summary>
    ''' Removes the status item and clears the reference, so the IsNothing checks in the Add methods
    ''' allow a new item.
    ''' </summary>
    Public Sub RemoveMenuStripIOInfoWait()
        HuvudFormulär.MenuStrip1.Items.Remove(HuvudFormulär.IOInfoWaitToolStripMenuItem)
        HuvudFormulär.IOInfoWaitToolStripMenuItem = Nothing
    End Sub
    ''' <summary>
    ''' Called repeatedly to blink the status item by switching its text colour between red and the
    ''' item's back colour.
    ''' </summary>
    Public Sub FlashIOInfoWaitToolStripMenuItem()
        If Not HuvudFormulär.IOInfoWaitToolStripMenuItem Is Nothing Then
            If HuvudFormulär.IOInfoWaitToolStripMenuItem.ForeColor = Color.Red Then
                HuvudFormulär.IOInfoWaitToolStripMenuItem.ForeColor = HuvudFormulär.IOInfoWaitToolStripMenuItem.BackColor
            Else
                HuvudFormulär.IOInfoWaitToolStripMenuItem.ForeColor = Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the "in progress" item first so that the IsNothing check passes, then adds a red
    ''' "connection failed" item in the same field.
    ''' </summary>
    Public Sub AddMenuStripIOInfoFailed()
        RemoveMenuStripIOInfoWait()
        If IsNothing(HuvudFormulär.IOInfoWaitToolStripMenuItem) Then
            HuvudFormulär.IOInfoWaitToolStripMenuItem = New ToolStripMenuItem("&ANSLUTNING AV I/O-KORTET MISSLYCKADES")
            HuvudFormulär.IOInfoWaitToolStripMenuItem.ForeColor = Color.Red
            HuvudFormulär.MenuStrip1.Items.Add(HuvudFormulär.IOInfoWaitToolStripMenuItem)
        End If
    End Sub

    ''' <summary>
    ''' For card type 4 on NIVE_PC, DA channels 1 and 2 get ScaledDAslope = DAslope * 255 / 100, so
    ''' a slope of 1 becomes 2.55.
    ''' </summary>
    Private Sub ApplyScaledSlopeOffset()
        Dim ADDAChMaxIndex As Integer
        If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then ADDAChMaxIndex = 2
        If IOCommand.IO_Korttyp = IOKorttyper.Velleman Then ADDAChMaxIndex = 4
        If BasicInfo.JALVELIN_PC Then
            If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
                'Analogkort 8030,
                For i As Integer = 1 To ADDAChMaxIndex
                    IOCommand.ADDAChannelInfo(i).ScaledDAslope = CSng(IOCommand.ADDAChannelInfo(i).DAslope * (255 / 100))
                    Debug.WriteLine(vbTab & "DA-" & Trim(Str(i)) & " slope änderad från " & Str(IOCommand.ADDAChannelInfo(i).DAslope) & " till " & Str(IOCommand.ADDAChannelInfo(i).DAOffset))

                Next
            End If
        End If

    End Sub

End Class
