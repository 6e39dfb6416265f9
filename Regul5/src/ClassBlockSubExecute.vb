Imports System.Threading

Public Class ClassBlockSubExecute

    ''' <summary>
    ''' Ring buffer for a delay line. Buffert holds BufferSize+1 samples, and Pekare marks the slot
    ''' that is read out and then overwritten on the next pass.
    ''' </summary>
    Public Structure DödtiderSub
        Public BufferSize As Integer
        Public Buffert() As Single
        Public Pekare As Integer

        Public Sub New(ByVal BSize As Integer, ByVal InitValue As Single)
            Dim I As Integer

            BufferSize = BSize
            Pekare = 0
            ' ReDim with upper bound BufferSize gives BufferSize+1 slots, so BSize 4 yields
            ' indices 0 to 4 (five samples). All slots are preset to InitValue, so a delayed
            ' output starts at that value rather than at zero.
            ReDim Buffert(BufferSize)
            For I = 0 To BufferSize
                Buffert(I) = InitValue
            Next

        End Sub

    End Structure

    ''' <summary>
    ''' GetTickCount returns milliseconds since system start; TIMER and PULS add FPar1*1000 to it to
    ''' form their deadlines.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As Long
    ' Variabler för intern beräkning
    Dim Temp As Single
    Dim Rest As Single
    ''' <summary>
    ''' L1, L2 and H carry AHYSTA's input, held output and band between its statements. CTid is
    ''' ACOPYTOB's period, and PTid is the run time worked out in TREPUNKT and TREPUNKTPLUS.
    ''' </summary>
    Dim L1, L2, H, CTid, PTid As Single
    Dim Punkt As Integer
    ''' <summary>
    ''' V is the bit value or mask built by BINCOPYTOB and BCOPYTOBIN, and it keeps its last value
    ''' between calls. Inn is the trigger that TIMER and PULS test against 0.
    ''' </summary>
    Dim V, Inn As Integer


    Public Sub New()


    End Sub
    ''' <summary>
    ''' Runs blocks 1 to NumberOfBlocks of subroutine SubIndex once, choosing the action by Btyp.
    ''' Each block reads and writes shared A and B entries and keeps its own state in ITemp1,
    ''' FTemp1, BoolTemp1, LTemp1 and Initiated, so timers, filters, ramps and edge detectors depend
    ''' on being called once per pass with the matching TickDiff. Jump blocks move IB, call blocks
    ''' recurse through BlocksSub, and after the list the jump counters are reset and LoopCount
    ''' advanced.
    ''' </summary>
    Public Sub ExecuteBlockListSub(ByRef SubIndex As Integer)


        Dim bt As Integer
        Dim IB, ISBlk, CalledSubIndex As Integer

        ' Index 0 is never run, and returning here also skips the jump reset, the LoopCount step
        ' and the FirstTimeFlag update below.
        If SubIndex = 0 Then Exit Sub

        ' The upper bound is read once when the loop starts, but IB can be reassigned by jump
        ' blocks 49/50 and by SKIPANAUPD. The For step then adds 1, so the next block run is the
        ' assigned index plus one.
        For IB = 1 To BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks
            bt = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Btyp


            ' Each case passes block fields positionally, and callee parameter names do not always
            ' match the field. For example, PARAMSET gets FPar3 and FPar4 as its selector and
            ' regulator index, and ALIMSETB gets FPar1 as a B index, so check the call line before
            ' changing a signature.
            Select Case bt
                Case 1
                    ACOPYTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 2
                    VCOPYTOA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)

                Case 3
                    FILTER(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2)
                Case 4
                    UTCOPYTOA(IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 5
                    ACOPYTOÄR(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 6
                    DÖDTID(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 7
                    ACOPYTOEX(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 8
                    BELCOPYTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 9
                    MUL(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 10
                    SUBB(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 11
                    ÄRCOPYTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 12
                    ADD(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 13
                    APLUSBRUS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 14
                    ALINA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3)
                Case 15
                    AHYSTA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 16
                    DIV(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 17
                    AINVERTA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 18
                    TRÖGHET(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp1)
                Case 19
                    BÖRCOPYTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 20
                    FFCOPYTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 21
                    ALIMV(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2)
                Case 22
                    ACOPYTOFF(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 23
                    AROTA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 24
                    ADCOPYTOA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 25
                    ACOPYTODA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 26
                    BINCOPYTOB(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 27
                    BCOPYTOBIN(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 28
                    ALIMSETB(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 29
                    LOGICAND(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 30
                    LOGICOR(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 31
                    LOGICNOT(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 32
                    LOGICXOR(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 33
                    LOGICNAND(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 34
                    TIMER(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).LTemp1)
                Case 35
                    PULS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).LTemp1)
                Case 36
                    BCOPYTOB(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 38
                    ACOPYTOB(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp2)
                Case 39
                    TREPUNKT(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp3)
                Case 40
                    TREPUNKTPLUS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp3)
                Case 41
                    BCOPYTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2)
                Case 42
                    SINUS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp1)
                Case 43
                    ABS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 44
                    ADISA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 45
                    ACOPYCA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3)
                Case 46
                    SR_VIPPA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3)
                Case 47
                    Pulståg(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FTemp2)
                Case 48
                    AINTEGTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 49
                    ' FPar1 is the jump target. A target at or before this block is a counted
                    ' backward loop using ITemp1. With FPar2 3 and ITemp1 at 0, reaching here sets
                    ' ITemp1 to 1, then 2, jumping back each time; on 3 it falls through, so the
                    ' enclosed blocks run three times in one call.
                    If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1 <= IB Then
                        BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1 = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1 + 1
                        If (BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1 < BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2) Then
                            ' After this assignment the For step runs block FPar1+1 next, not
                            ' FPar1 itself.
                            IB = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1
                        Else
                            ' BoolTemp1 records that the count was reached; ITemp1 is not cleared
                            ' here, and clearing depends on the ResetJMPBlocks calls after the
                            ' list.
                            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).BoolTemp1 = True
                        End If
                    Else
                        ' A forward target skips every block up to and including FPar1, and no
                        ' count is kept.
                        IB = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1
                    End If
                Case 50
                    ' Same jump logic as type 49, but it only acts while B(Ipar1) is True;
                    ' otherwise the block does nothing and its counter is left as it is.
                    If B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1) Then
                        If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1 <= IB Then
                            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1 = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1 + 1
                            If (BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).ITemp1 < BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2) Then
                                IB = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1
                            Else
                                BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).BoolTemp1 = True
                            End If
                        Else
                            IB = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1
                        End If
                    End If

                Case 51
                    ' Runs the subroutine whose index is in Ipar4 to completion before the next
                    ' block here. That call does its own jump reset and LoopCount step, and the
                    ' local ISBlk is what gets passed ByRef.
                    If SubIndex > 0 Then
                        ISBlk = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4
                        BlocksSub.ExecuteBlockListSub(ISBlk)
                    End If
                Case 52
                    If SubIndex > 0 Then
                        CalledSubIndex = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4
                        ' Conditional call: FPar1 1 calls while B(Ipar1) is True, and FPar1 0
                        ' calls while it is False. Any other FPar1 never calls, and at most one of
                        ' the two tests can hold in a pass.
                        If B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1) And BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1 = 1 Then
                            BlocksSub.ExecuteBlockListSub(CalledSubIndex)
                        End If
                        If Not B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1) And BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1 = 0 Then
                            BlocksSub.ExecuteBlockListSub(CalledSubIndex)
                        End If
                    End If
                Case 53
                    ' Ends the list early. The code after the loop still runs, so jump counters
                    ' are reset and LoopCount advances just as on a full pass.
                    Exit For
                Case 54
                    ' Conditional end: it leaves the list only while B(Ipar1) is True.
                    If B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1) Then
                        Exit For
                    End If

                Case 55
                    INCA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2)
                Case 56
                    DECA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2)
                Case 57
                    EDGEUP(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 58
                    EDGEDOWN(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 59
                    TIMEMEAS(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3)
                Case 60
                    TIMEDUR(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3)
                Case 61
                    TIMETOT(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3)
                Case 62
                    PARAMSET(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar4)
                Case 63
                    PARAMGET(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar4)
                Case 64
                    CALCSINUS(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 65
                    CALCTAN(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 66
                    CALCASINUS(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 67
                    CALCATAN(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 68
                    CALCLOG(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 69
                    ACOPYMAXA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 70
                    ACOPYMINA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 71
                    AROUNDA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, CInt(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1))
                Case 72
                    AVG(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 73
                    SETAMSTATUS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 74
                    SETLESTATUS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar3, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar4)
                Case 75
                    GETAMSTATUS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 76
                    GETLESTATUS(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 77
                    ARDADCOPYTOA(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 78
                    ' Arduino analog output is sent only while a board is connected. The servo
                    ' flag for channel Ipar2 picks angle output or plain value output.
                    If Arduino.Connected Then
                        If Arduino.ServoUsed(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2) Then
                            ARDACOPYTODASERVO(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)

                        Else
                            ARDACOPYTODA(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                        End If
                    End If
                Case 79
                    ARDBINCOPYTOB(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 80
                    If Arduino.Connected Then
                        ARDBCOPYTOBIN(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                    End If
                Case 81
                    VCOPYTOB(SubIndex, IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 82
                    GETREGDDU(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 83
                    GETREGIDU(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 84
                    GETREGPDU(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar2)
                Case 85
                    GETTDIFF(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                Case 86
                    ' IB is passed ByRef so SKIPANAUPD can move it past the next FPar1 blocks.
                    SKIPANAUPD(IB, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).Ipar1, BlockListaSubs(SubIndex).SubRoutineBlockList.Block(IB).FPar1)
                ' Unlisted types, such as 37 or an empty slot's 0, do nothing.
                Case Else


            End Select

        Next

        'Kontrollera JMP blocken

        If BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfJMP > 0 Then
            ' Clears ITemp1 of the main BlockLista's first NumberOfJMP blocks whenever this
            ' subroutine holds jump blocks.
            ResetJMPBlocks()
        End If

        ' This subroutine's own jump blocks are then reset, so its next call counts from 0; a
        ' subroutine that called this one inside a counted loop keeps its count.
        If BlockListaSubs(SubIndex).NumberOfJMP > 0 Then
            Call BlockListaSubs(SubIndex).ResetJMPBlocks()
        End If

        With BlockListaSubs(SubIndex).SubRoutineBlockList
            ' LoopCount counts completed calls of this subroutine; when it reaches UInt64.MaxValue
            ' it is set back to 0 instead of growing further.
            .LoopCount = .LoopCount + 1I
            If BlockListaSubs(SubIndex).SubRoutineBlockList.LoopCount = UInt64.MaxValue Then BlockListaSubs(SubIndex).SubRoutineBlockList.LoopCount = 0
        End With

        ' Cleared only after the first full call, so anything reading FirstTimeFlag during that
        ' first pass still sees True.
        BlockListaSubs(SubIndex).FirstTimeFlag = False


    End Sub


    ''' <summary>
    ''' Zeroes ITemp1 in entries 0 to NumberOfJMP-1 of the main BlockLista; with NumberOfJMP 0 the
    ''' loop body never runs.
    ''' </summary>
    Private Sub ResetJMPBlocks()
        Dim bk As Integer
        For bk = 0 To BlockLista.NumberOfJMP - 1
            BlockLista.Block(bk).ITemp1 = 0
        Next
    End Sub


    ''' <summary>
    ''' Prepares all subroutines before a run. It sets FirstTimeFlag, recomputes NumberOfBlocks and
    ''' clears Initiated, so every block that checks Initiated redoes its first-pass setup.
    ''' </summary>
    Public Sub InitBlockListSubs()
        Dim i, j As Integer

        For i = 1 To BlockLista.NumberOfSubs


            BlockListaSubs(i).FirstTimeFlag = True

            ' Scans all 501 slots, and NumberOfBlocks ends as the highest index with Btyp above 0.
            ' Empty slots below it are still visited and fall to Case Else: blocks at 1, 2 and 7
            ' give NumberOfBlocks 7. If no slot is typed, NumberOfBlocks keeps its previous value.
            For j = 0 To 500
                If BlockListaSubs(i).SubRoutineBlockList.Block(j).Btyp > 0 Then
                    BlockListaSubs(i).SubRoutineBlockList.NumberOfBlocks = j
                    ' Only typed slots get Initiated reset.
                    BlockListaSubs(i).SubRoutineBlockList.Block(j).Initiated = False
                End If
            Next


        Next

    End Sub

    Private Sub NOP()
        'Gör ingenting
    End Sub
    Private Sub ACOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        A(IPar2) = A(IPar1)

    End Sub

    ''' <summary>
    ''' Writes the constant FPar1 into A(IPar1). With IPar2 = 1 this happens once after each
    ''' InitBlockListSubs; with any other IPar2, Initiated stays False and the constant is rewritten
    ''' every pass, overriding other writers of that entry.
    ''' </summary>
    Private Sub VCOPYTOA(ByVal Subindex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)

        If Not BlockListaSubs(Subindex).SubRoutineBlockList.Block(BlockIndex).Initiated Then

            A(IPar1) = FPar1
            If IPar2 = 1 Then BlockListaSubs(Subindex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        End If
    End Sub

    ''' <summary>
    ''' First-order lag: each pass moves A(IPar2) toward A(IPar1) by the fraction dt/(dt+FPar1),
    ''' where dt is TickDiff/1000 and FPar1 the time constant. For example, TickDiff 100 with FPar1
    ''' 0.9 gives 0.1/1.0 = 0.1, so output 20 with input 70 becomes 25.
    ''' </summary>
    Private Sub FILTER(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single)

        ' A zero or negative TickDiff leaves the output as it is, which also avoids 0/0 when FPar1
        ' is 0.
        If BlockLista.TickDiff > 0 Then
            A(IPar2) = CSng(A(IPar2) + (BlockLista.TickDiff / 1000.0R) / ((BlockLista.TickDiff / 1000.0R) + FPar1) * (A(IPar1) - A(IPar2)))
        End If

        ' This runs after the update, so on the first pass the filtered value is replaced and the
        ' output starts at FPar2.
        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            A(IPar2) = FPar2
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        End If

    End Sub

    ''' <summary>
    ''' Copies regulator IPar1's output to A(IPar2) only when it lies within 0 to 100; otherwise the
    ''' entry keeps its last value.
    ''' </summary>
    Private Sub UTCOPYTOA(ByVal Index As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        If Reg.Regulator(IPar1).Utsignal >= 0 And Reg.Regulator(IPar1).Utsignal <= 100 Then
            A(IPar2) = Reg.Regulator(IPar1).Utsignal

        End If

    End Sub

    ''' <summary>
    ''' Feeds A(IPar1) into regulator IPar2 as its measured value and stores a sample for the
    ''' derivative term when that is active. It then clamps to 0 to 100 and flags the regulator to
    ''' take the value.
    ''' </summary>
    Private Sub ACOPYTOÄR(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        Reg.Regulator(IPar2).Ärvärde = A(IPar1)
        ' Samples are only stored while Dtid is above 0 and time has advanced, so a regulator
        ' without derivative action gets none.
        If Reg.Regulator(IPar2).Dtid > 0 AndAlso BlockLista.TickDiff > 0 Then

            '***********************************************************************
            '*  If Test mode , Replace derivata for AR med sinusvärde
            '***********************************************************************
            If Reg.RegInfoSettings.DMeasSinusSelection And IPar2 = ARP Then
                ' In test mode for regulator ARP, DSinusValue replaces both the stored sample and
                ' the measured value.
                Reg.Regulator(IPar2).SaveToDBuffer(IPar2, Reg.RegInfoSettings.DSinusValue, BlockLista.CurTime)
                Reg.Regulator(IPar2).Ärvärde = Reg.RegInfoSettings.DSinusValue


            Else
                Reg.Regulator(IPar2).SaveToDBuffer(IPar2, A(IPar1), BlockLista.CurTime)
            End If

            ' GÄrvärde is copied before the clamp below, so it can hold values outside 0 to 100.
            Reg.Regulator(IPar2).GÄrvärde = Reg.Regulator(IPar2).Ärvärde


        End If

        ' The clamp applies whatever the source, so 104.3 becomes 100.
        If Reg.Regulator(IPar2).Ärvärde > 100 Then
            Reg.Regulator(IPar2).Ärvärde = 100
        End If
        If Reg.Regulator(IPar2).Ärvärde < 0 Then
            Reg.Regulator(IPar2).Ärvärde = 0
        End If

        ' Set on every call, not only when the value changed.
        Reg.Regulator(IPar2).RequestUpdateÄrvärde = True

    End Sub

    ''' <summary>
    ''' The block's ITemp1 selects a ring buffer in Blocks.DödtidsFunktion that is prepared
    ''' elsewhere. Each pass outputs the sample under the pointer, stores the new input in its place
    ''' and advances the pointer.
    ''' </summary>
    Private Sub DÖDTID(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim Pointer As Integer
        Dim BufSize As Integer
        Dim SubBuffIndex As Integer

        SubBuffIndex = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1
        Pointer = Blocks.DödtidsFunktion(SubBuffIndex).Pekare
        BufSize = Blocks.DödtidsFunktion(SubBuffIndex).BufferSize


        '*****************************************************************************************************
        '* Initiering är gjord i INITBLOCKLIST Subrutinen vid start av programmet, och vid STOP - RESET TIDER 
        '*****************************************************************************************************

        If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar1 = 0 Or BufSize = 1 Then
            ' FPar1 = 0 or a buffer size of 1 bypasses the delay and copies straight through.
            A(IPar2) = A(IPar1)
        Else
            ' Reading before writing means the slot holds the sample written BufSize+1 passes ago.
            ' With BufSize 4, a value stored on pass 10 comes out on pass 15.
            A(IPar2) = Blocks.DödtidsFunktion(SubBuffIndex).Buffert(Pointer)
            Blocks.DödtidsFunktion(SubBuffIndex).Buffert(Pointer) = A(IPar1)
            Pointer = Pointer + 1
            ' The pointer wraps after index BufSize, so it covers 0 to BufSize inclusive.
            If Pointer > BufSize Then
                Pointer = 0
            End If
            ' Pointer is a local copy, so the advanced position must be stored back for the next
            ' pass.
            Blocks.DödtidsFunktion(SubBuffIndex).Pekare = Pointer

        End If

    End Sub

    Private Sub ACOPYTOEX(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        Reg.Regulator(IPar2).Externvärde = A(IPar1)

    End Sub
    Private Sub BELCOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        A(IPar2) = LastInfo.Last(IPar1).Värde

    End Sub

    ''' <summary>
    ''' IPar2 above 0 multiplies two entries; IPar2 of 0 or below uses the constant FPar1, so entry
    ''' 0 can never be the second operand. For example, IPar2 0, FPar1 2.5 and A(IPar1) 4 give 10.
    ''' </summary>
    Private Sub MUL(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)
        If IPar2 > 0 Then
            A(IPar3) = A(IPar1) * A(IPar2)

        Else
            A(IPar3) = A(IPar1) * FPar1
        End If

    End Sub

    ''' <summary>
    ''' Same operand rule as MUL: IPar2 of 0 or below subtracts the constant FPar1.
    ''' </summary>
    Private Sub SUBB(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)
        If IPar2 > 0 Then
            A(IPar3) = A(IPar1) - A(IPar2)
        Else
            A(IPar3) = A(IPar1) - FPar1
        End If

    End Sub

    Private Sub ÄRCOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        A(IPar2) = Reg.Regulator(IPar1).Ärvärde

    End Sub

    ''' <summary>
    ''' Same operand rule: IPar2 of 0 or below adds the constant FPar1, for example to offset a
    ''' signal by a fixed amount.
    ''' </summary>
    Private Sub ADD(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)


        If IPar2 > 0 Then
            A(IPar3) = A(IPar1) + A(IPar2)
        Else
            A(IPar3) = A(IPar1) + FPar1
        End If

    End Sub

    ''' <summary>
    ''' Adds random noise of up to plus or minus FPar1 to A(IPar1) and clamps the result to 0 to
    ''' 100.
    ''' </summary>
    Private Sub APLUSBRUS(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)
        Dim temp As Single

        ' One Rnd draw picks the sign and a second, separate draw the size. With FPar1 5 around
        ' 98, the result can reach 103 and is then clipped to 100.
        If Rnd() > 0.5 Then
            temp = A(IPar1) + Rnd() * FPar1
        Else
            temp = A(IPar1) - Rnd() * FPar1
        End If

        If temp < 0 Then temp = 0

        If temp > 100 Then temp = 100

        A(IPar2) = temp

    End Sub

    ''' <summary>
    ''' Looks up A(IPar1) in linear table IPar3. Below the first breakpoint the result is Offset(0),
    ''' above the last breakpoint the last Offset, and in between OutValue of AX/StepSize.
    ''' </summary>
    Private Sub ALINA(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)
        'Linjärisering med hjälp av linjär tabell
        Dim AX, Ra As Single
        ' An invalid table leaves A(IPar2) unchanged.
        If Not BlockLista.LinTabell(IPar3).TableOK Then Exit Sub

        'Utanför tabellen även för x-värden Mindre än 2
        AX = A(IPar1)

        If AX < BlockLista.LinTabell(IPar3).XValueInPt(0) Then
            A(IPar2) = BlockLista.LinTabell(IPar3).Offset(0)
            Exit Sub
        End If


        'Utanför tabellen även för x-värden Högre än Xvärdet i sista brytpunkten NBP
        If AX > BlockLista.LinTabell(IPar3).XValueInPt(BlockLista.LinTabell(IPar3).NumberOfBreakPoints - 1) Then
            ' With NumberOfBreakPoints N, the last point is index N-1.
            A(IPar2) = BlockLista.LinTabell(IPar3).Offset(BlockLista.LinTabell(IPar3).NumberOfBreakPoints - 1)
            Exit Sub
        End If

        '***************************************
        'LINJÄRISERING innanför XvärdeP1 och XvärdeP2
        'INLINJÄRISERING

        Ra = AX / BlockLista.LinTabell(IPar3).StepSize
        ' Ra is a position in table steps, so AX 12 with StepSize 0.5 asks OutValue for position
        ' 24.
        A(IPar2) = BlockLista.LinTabell(IPar3).OutValue(Ra)

    End Sub
    ''' <summary>
    ''' Backlash: A(IPar2) follows A(IPar1) only once they differ by more than H, and then trails it
    ''' by exactly H. FPar1 is declared Integer here, so the block's Single FPar1 is converted to a
    ''' whole number on the call.
    ''' </summary>
    Private Sub AHYSTA(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Integer)

        L1 = A(IPar1)
        L2 = A(IPar2)
        H = FPar1
        ' With H 2 and held value 50, input 53 gives 51; a later input of 51.5 keeps 51, and the
        ' output only moves down once the input falls below 49.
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
    ''' Divides A(IPar1) by A(IPar2), or by FPar1 when IPar2 is 0 or below; the division itself is
    ''' only done for a positive divisor.
    ''' </summary>
    Private Sub DIV(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single)
        If IPar2 > 0 Then
            If A(IPar2) > 0 Then
                A(IPar3) = A(IPar1) / A(IPar2)
            End If
        Else
            ' With FPar1 of 0 or below, A(IPar3) keeps its previous value.
            If FPar1 > 0 Then
                A(IPar3) = A(IPar1) / FPar1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Mirrors a 0 to 100 value, so 30 becomes 70; inputs outside that range give outputs outside
    ''' it too.
    ''' </summary>
    Private Sub AINVERTA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        A(IPar2) = 100 - A(IPar1)

    End Sub

    ''' <summary>
    ''' Updates A(IPar2) only when the input differs from FTemp1, the last value passed on, by more
    ''' than FPar1. With FPar1 1 and FTemp1 20, inputs 21.5 and 18.5 are passed and stored, while
    ''' 20.8 is held back.
    ''' </summary>
    Private Sub TRÖGHET(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef FTemp1 As Single)
        If Math.Abs(A(IPar1) - FTemp1) > FPar1 Then
            A(IPar2) = A(IPar1)
            FTemp1 = A(IPar2)
        End If

    End Sub

    Private Sub BÖRCOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        'Om regulatortyp är lika med SUBREG (sekundär regulator) använd alla börvärdet

        If Reg.Regulator(IPar1).RegTyp = 3 Then
            ' RegTyp 3 takes Börvärde; every other type takes Abörvärde.
            A(IPar2) = Reg.Regulator(IPar1).Börvärde
        Else
            A(IPar2) = Reg.Regulator(IPar1).Abörvärde
        End If
    End Sub

    Private Sub FFCOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        A(IPar2) = Reg.Regulator(IPar1).FF_du

    End Sub
    ''' <summary>
    ''' Clamps A(IPar1) to FPar1..FPar2 through the shared Temp field. The upper test runs last, so
    ''' if FPar1 is above FPar2 the result is always FPar2.
    ''' </summary>
    Private Sub ALIMV(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single)

        Temp = A(IPar1)
        If Temp < FPar1 Then Temp = FPar1
        If Temp > FPar2 Then Temp = FPar2
        A(IPar2) = Temp

    End Sub

    Private Sub ACOPYTOFF(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        Reg.Regulator(IPar2).FF_value = A(IPar1)


    End Sub

    ''' <summary>
    ''' Square root times FPar1, so 25 with FPar1 2 gives 10. A negative input makes Math.Sqrt
    ''' return NaN, which is stored unchanged.
    ''' </summary>
    Private Sub AROTA(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)

        A(IPar2) = CSng(Math.Sqrt(A(IPar1)) * FPar1)

    End Sub

    ''' <summary>
    ''' When NIVE_PC is set, reads the analog channel given by the block's IPar1. It scales
    ''' ADAverage with that channel's slope and offset, then clamps to 0 to 100.
    ''' </summary>
    Private Sub ADCOPYTOA(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim Channel As Integer

        If Not BasicInfo.JALVELIN_PC Then
            Exit Sub
        End If
        Channel = IPar1

        ' For example, ADAverage 512 with slope 1 and offset 0 gives 512/10.24 = 50.
        A(IPar2) = CSng(Adda_Globals_Module.IOCommand.ADDAChannelInfo(Channel).ADslope * Adda_Globals_Module.IOCommand.ADAverage(Channel) / 10.24 + Adda_Globals_Module.IOCommand.ADDAChannelInfo(Channel).ADOffset)
        If A(IPar2) < 0 Then A(IPar2) = 0
        If A(IPar2) > 100 Then A(IPar2) = 100
    End Sub

    Private Sub ACOPYTODA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        ' Scales A(IPar1) to an output count for channel IPar2 using 2.56, the channel slope and
        ' the offset, rounded by CInt; 50 with slope 1 and offset 0 gives 128. Nothing is written
        ' unless NIVE_PC is set.
        If BasicInfo.JALVELIN_PC Then

            '**********************************************************************************************
            'DAValues sätts noll i STOPKANAL i Form1 för säker styrning efter stop eller Break/End
            '***********************************************************************************************
            Adda_Globals_Module.IOCommand.DAValues(IPar2) = CInt(A(IPar1) * (2.56#) * Adda_Globals_Module.IOCommand.ADDAChannelInfo(IPar2).DAslope + Adda_Globals_Module.IOCommand.ADDAChannelInfo(IPar2).DAOffset)

        End If


    End Sub

    ''' <summary>
    ''' Reads one digital input: IPar1 1 to 8 selects bit 0 to 7 of K8061.BinByteIn, and B(IPar2) is
    ''' True when that bit is set. IPar1 outside 1 to 8 leaves V at its value from the previous
    ''' call.
    ''' </summary>
    Private Sub BINCOPYTOB(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        If BasicInfo.JALVELIN_PC Then

            Dim BinByte As Integer

            BinByte = K8061.BinByteIn

            Select Case IPar1
                Case 1
                    V = BinByte And 1
                Case 2
                    V = BinByte And 2
                Case 3
                    V = BinByte And 4
                Case 4
                    V = BinByte And 8
                Case 5
                    V = BinByte And 16
                Case 6
                    V = BinByte And 32
                Case 7
                    V = BinByte And 64
                Case 8
                    V = BinByte And 128

            End Select

            If V > 0 Then
                B(IPar2) = True
            Else
                B(IPar2) = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets or clears one bit of BinByteOut from B(B1), where bit number i 1 to 8 maps to weights 1
    ''' to 128. The block's Ipar fields are read directly and hold the same values as IPar1 and
    ''' IPar2.
    ''' </summary>
    Private Sub BCOPYTOBIN(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        If Not BasicInfo.JALVELIN_PC Then
            Exit Sub
        End If
        Dim B1, i As Integer
        i = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar2
        B1 = BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar1
        If B(B1) Then
            Select Case i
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
            ' Or with the single-bit weight sets that bit and leaves the other seven unchanged, so
            ' i 3 turns 1 into 5.
            Adda_Globals_Module.IOCommand.BinByteOut = Adda_Globals_Module.IOCommand.BinByteOut Or V
        Else
            Select Case i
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
            ' Each And mask has every bit set except the chosen one, so only that output is
            ' cleared; i 3 uses 251 and turns 7 into 3.
            Adda_Globals_Module.IOCommand.BinByteOut = Adda_Globals_Module.IOCommand.BinByteOut And V

        End If
    End Sub
    ''' <summary>
    ''' B(IPar3) becomes True only when A(IPar1) is strictly greater than A(IPar2), so equal values
    ''' give False.
    ''' </summary>
    Private Sub ALIMSETB(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)

        If A(IPar1) > A(IPar2) Then
            B(IPar3) = True
        Else
            B(IPar3) = False
        End If

    End Sub

    ''' <summary>
    ''' IPar4 = 0 gives a two-input gate writing to IPar3; any other IPar4 makes IPar3 a third input
    ''' and IPar4 the output. OR, XOR and NAND below use the same layout.
    ''' </summary>
    Private Sub LOGICAND(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = B(IPar1) And B(IPar2)
        Else
            B(IPar4) = B(IPar1) And B(IPar2) And B(IPar3)
        End If

    End Sub
    Private Sub LOGICOR(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = B(IPar1) Or B(IPar2)
        Else
            B(IPar4) = B(IPar1) Or B(IPar2) Or B(IPar3)
        End If

    End Sub

    ''' <summary>
    ''' Comparing with False gives the negation of B(IPar1).
    ''' </summary>
    Private Sub LOGICNOT(ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        B(IPar2) = B(IPar1) = False
    End Sub

    ''' <summary>
    ''' With three inputs, the chained Xor is True when an odd number of them are True.
    ''' </summary>
    Private Sub LOGICXOR(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = B(IPar1) Xor B(IPar2)
        Else
            B(IPar4) = B(IPar1) Xor B(IPar2) Xor B(IPar3)
        End If

    End Sub

    Private Sub LOGICNAND(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)
        If IPar4 = 0 Then
            B(IPar3) = Not (B(IPar1) And B(IPar2))
        Else
            B(IPar4) = Not (B(IPar1) And B(IPar2) And B(IPar3))
        End If

    End Sub


    ''' <summary>
    ''' On-delay driven by Inn, loaded from B(IPar1), with the state in Itemp1 and the deadline in
    ''' Ltemp1. Both are ByRef, so they persist in the block between passes. State 0 with Inn
    ''' nonzero sets a deadline FPar1 seconds ahead and moves to state 1. State 1 sets B(IPar2) once
    ''' GetTickCount passes the deadline, so FPar1 2.5 switches on about 2500 ms after arming. Inn 0
    ''' clears the output and returns to state 0.
    ''' </summary>
    Private Sub TIMER(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef Itemp1 As Integer, ByRef Ltemp1 As Long)


        '    Itemp1=0 Initialisering
        '    Itemp1=1 Handler OFF
        '    Itemp1=2 Vänta på set start)
        '    Itemp1=3 Väntar på timeout (vänta tid)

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
    ''' One-shot pulse: when B(IPar1) turns True in state 0, the output goes True and a deadline
    ''' FPar1 seconds ahead is stored. After the deadline the output drops, and state 2 waits for
    ''' the input to go False before a new pulse can start, so holding the input on gives one pulse.
    ''' </summary>
    Private Sub PULS(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef Itemp1 As Integer, ByRef Ltemp1 As Long)


        '    Itemp1=0 Initialisering
        '    Itemp1=1 Handler OFF
        '    Itemp1=2 Vänta på set start)
        '    Itemp1=3 Väntar på timeout (vänta tid)

        Inn = B(IPar1)
        ' Inn gets the Boolean converted to Integer, with True becoming -1, so the tests against 0
        ' read it as on or off.
        Select Case Itemp1

            ' In state 0 the output is not touched until the input turns on.
            Case 0
                If Not Inn = 0 Then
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

    Private Sub BCOPYTOB(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        B(IPar2) = B(IPar1)

    End Sub
    ''' <summary>
    ''' Time-proportioning output: FTemp1 counts seconds within a period CTid = FPar1. B(IPar2) goes
    ''' True at each period start and drops once the elapsed fraction exceeds A(IPar1)/100. With a
    ''' 10 s period and A(IPar1) 30, the output is on for about the first 3 s of each period.
    ''' </summary>
    Private Sub ACOPYTOB(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByRef Ftemp1 As Single, ByRef Ftemp2 As Single)

        CTid = FPar1


        With BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex)
            .FTemp1 = CSng(.FTemp1 + ((BlockLista.TickDiff) / 1000.0R))


            If .FTemp1 > CTid Then
                ' Subtracting instead of zeroing keeps the leftover time, so periods do not drift
                ' with the tick length.
                .FTemp1 = .FTemp1 - CTid


                If Ftemp2 > BlockLista.TickDiff / 1000.0R Then
                    FPar1 = CSng(FPar1 + BlockLista.TickDiff / 1000.0R)
                    Ftemp2 = CSng(Ftemp2 - BlockLista.TickDiff / 1000.0R)
                End If

                B(IPar2) = True


            End If

            ' An input of 100 or more keeps the output on for the whole period. With 0, any
            ' leftover time above 0 switches it off again in the same pass it was set.
            If .FTemp1 / CTid > (A(IPar1) / 100) AndAlso B(IPar2) Then
                B(IPar2) = False
            End If
        End With

    End Sub

    ''' <summary>
    ''' Three-point raise/lower output with a position model. FTemp1 estimates the actuator position
    ''' in percent and A(IPar1) is the demand. FPar1 and FPar2 are full-stroke times up and down,
    ''' and FPar3 is the dead band. Both outputs are cleared first, so at most one is on per pass.
    ''' </summary>
    Private Sub TREPUNKT(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single, ByVal FPar3 As Single, ByRef FTemp1 As Single, ByVal FTemp2 As Single, ByVal FTemp3 As Single)


        B(IPar2) = False
        B(IPar3) = False
        Temp = A(IPar1) - FTemp1


        If Math.Abs(Temp) > FPar3 Then

            If Temp > 0 Then
                ' PTid is the run time the error needs. A pulse is given only if it exceeds one
                ' tick, so errors smaller than one tick's travel cause no output.
                PTid = Temp / CSng(100) * FPar1
                If PTid > BlockLista.TickDiff / 1000.0R Then
                    B(IPar2) = True
                    ' The model moves by one tick's travel, 100*dt/FPar1 percent. With FPar1 50 s,
                    ' TickDiff 100, demand 60 and model 40: the error is 20, PTid is 10 s, raise
                    ' turns on and the model becomes 40.2.
                    FTemp1 = CSng(FTemp1 + (100 * (BlockLista.TickDiff)) / 1000.0R / FPar1)
                End If

            Else
                PTid = Math.Abs(Temp) / CSng(100) * FPar2
                If PTid > BlockLista.TickDiff / 1000.0R Then
                    B(IPar3) = True
                    FTemp1 = CSng(FTemp1 - (100 * (BlockLista.TickDiff)) / 1000.0R / FPar2)
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Same three-point logic, but the position comes from the measured A(IPar4) rather than a
    ''' model, so nothing is integrated here.
    ''' </summary>
    Private Sub TREPUNKTPLUS(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single, ByVal FPar3 As Single, ByRef FTemp1 As Single, ByVal FTemp2 As Single, ByVal FTemp3 As Single)


        B(IPar2) = False
        B(IPar3) = False
        Temp = A(IPar1) - A(IPar4)

        If Math.Abs(Temp) > FPar3 Then

            If Temp > 0 Then
                PTid = Temp / CSng(100) * FPar1
                If PTid > BlockLista.TickDiff / 1000.0R Then
                    B(IPar2) = True

                End If

            Else
                PTid = Math.Abs(Temp) / CSng(100) * FPar2
                If PTid > BlockLista.TickDiff / 1000.0R Then
                    B(IPar3) = True

                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Picks constant FPar2 while B(IPar1) is True and FPar1 while it is False.
    ''' </summary>
    Private Sub BCOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single)
        If B(IPar1) Then
            A(IPar2) = FPar2
        Else
            A(IPar2) = FPar1
        End If

    End Sub

    ''' <summary>
    ''' Sine generator: FTemp1 keeps the phase between passes and advances by 2*pi*dt/FPar1, with
    ''' FPar1 the period in seconds. The output is 50 + FPar2*sin(phase), with no clamp. A 10 s
    ''' period at TickDiff 100 steps 0.0628 rad, giving 100 passes per cycle.
    ''' </summary>
    Private Sub SINUS(ByVal IPar1 As Integer, ByVal FPar1 As Single, ByVal FPar2 As Single, ByRef FTemp1 As Single)

        Temp = FTemp1
        Temp = CSng(Temp + (BlockLista.TickDiff / 1000.0R / FPar1) * 2 * Math.PI)
        ' One subtraction returns the phase to range as long as each step stays below 2*pi,
        ' meaning the tick is shorter than the period.
        If Temp > (2 * Math.PI) Then Temp = CSng(Temp - (2 * Math.PI))
        A(IPar1) = CSng(FPar2 * (Math.Sin(Temp)) + 50)
        FTemp1 = Temp

    End Sub

    Private Sub ABS(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        A(IPar2) = Math.Abs(A(IPar1))

    End Sub

    ''' <summary>
    ''' Selector: B(IPar4) True passes A(IPar1), and False passes A(IPar2).
    ''' </summary>
    Private Sub ADISA(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer, ByVal IPar4 As Integer)

        If B(IPar4) Then
            A(IPar3) = A(IPar1)
        Else
            A(IPar3) = A(IPar2)
        End If


    End Sub

    ''' <summary>
    ''' Sample-and-hold: copies while B(IPar3) is True and otherwise keeps the last value.
    ''' </summary>
    Private Sub ACOPYCA(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)

        If B(IPar3) Then
            A(IPar2) = A(IPar1)
        End If

    End Sub

    ''' <summary>
    ''' Set-reset latch: set alone makes B(IPar3) True and reset alone makes it False; both or
    ''' neither keep the current state.
    ''' </summary>
    Private Sub SR_VIPPA(ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal IPar3 As Integer)

        If B(IPar1) And Not B(IPar2) Then
            B(IPar3) = True
        ElseIf B(IPar2) And Not B(IPar1) Then
            B(IPar3) = False
        End If
    End Sub
    ''' <summary>
    ''' B(Ipar1) is both the state and the output, and each phase keeps its remainder when it
    ''' switches. With Fpar1 1 s and 0.3 s ticks, Ftemp1 runs 0.3, 0.6, 0.9, 1.2, then switches off
    ''' with 0.2 carried.
    ''' </summary>
    Private Sub Pulståg(ByVal Ipar1 As Integer, ByVal Fpar1 As Single, ByVal Fpar2 As Single, ByRef Ftemp1 As Single, ByRef Ftemp2 As Single)

        ' Uttag av klocksignal med variabel ETtid och frånlslagstid.
        ' Fpar1 = Tid EN (sek)
        ' Fpar2 =  Tid FRÅN (sek)

        If B(Ipar1) Then
            Ftemp1 = Ftemp1 + BlockLista.TickDiff / 1000.0F
            If Ftemp1 > Fpar1 Then
                Ftemp1 = Ftemp1 - Fpar1
                B(Ipar1) = False
            End If
        Else
            Ftemp2 = Ftemp2 + BlockLista.TickDiff / 1000.0F
            If Ftemp2 > Fpar2 Then
                Ftemp2 = Ftemp2 - Fpar2
                B(Ipar1) = True
            End If
        End If

    End Sub

    Private Sub AINTEGTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        ' CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
        A(IPar2) = CInt(A(IPar1))

    End Sub

    ''' <summary>
    ''' On the first pass after init, A(AIndex) gets InitValue, which is the block's FPar2.
    ''' Afterwards it adds IncValue (FPar1) every pass, or only while B(BOnIndex) when BOnIndex is
    ''' above 0. It returns to InitValue when B(BinitIndex) is set or the FPar3 limit is exceeded.
    ''' </summary>
    Private Sub INCA(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal AIndex As Integer, ByVal BOnIndex As Integer, ByVal BinitIndex As Single, ByVal IncValue As Single, ByRef InitValue As Single)

        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            A(AIndex) = InitValue
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        Else
            If BOnIndex > 0 Then
                If B(BOnIndex) Then
                    A(AIndex) += IncValue
                End If
            Else
                A(AIndex) += IncValue
            End If

            ' The reset input is checked after the step, so in the same pass it overrides the
            ' step.
            If BinitIndex > 0 Then
                If B(CInt(BinitIndex)) Then
                    A(AIndex) = InitValue
                End If
            End If

            ' A nonzero FPar3 is an upper wrap limit, and 0 turns it off. With init 0, step 1 and
            ' FPar3 5, the values run 0 to 5, then 6 exceeds the limit and is replaced by 0 in the
            ' same pass.
            If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar3 Then
                If A(AIndex) > BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar3 Then
                    A(AIndex) = InitValue
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Counts down in the same way as INCA; a nonzero FPar3 is a lower limit, and going below it
    ''' returns the value to InitValue.
    ''' </summary>
    Private Sub DECA(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal AIndex As Integer, ByVal BOnIndex As Integer, ByVal BinitIndex As Single, ByVal DecValue As Single, ByRef InitValue As Single)

        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            A(AIndex) = InitValue
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        Else
            If BOnIndex > 0 Then
                If B(BOnIndex) Then
                    A(AIndex) -= DecValue
                End If
            Else
                A(AIndex) -= DecValue
            End If

            If BinitIndex > 0 Then
                If B(CInt(BinitIndex)) Then
                    A(AIndex) = InitValue
                End If
            End If

            If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar3 Then
                If A(AIndex) < BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar3 Then
                    A(AIndex) = InitValue
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rising-edge detector with a stretched output. BoolTemp1 keeps the last pass's input, and a
    ''' False-to-True change sets B(Ipar2). The output is then held for FPar1 passes by counting in
    ''' ITemp1. The block's Ipar fields are read directly; B1Index is used only on the first pass.
    ''' </summary>
    Private Sub EDGEUP(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByRef CountValue As Single)
        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = B(B1Index)
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = 0
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        Else
            If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 And B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar1) Then
                B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar2) = True
            End If
            If B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar2) Then
                BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 += 1
                ' With FPar1 2, the edge pass counts 1 and the next pass counts 2; the third pass
                ' counts 3, which is above 2, and clears the output.
                If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 > CInt(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar1) Then
                    B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar2) = False
                    BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = 0
                End If
            End If
        End If
        ' Updated every pass including the first, so an input that is already True at start is not
        ' taken as an edge.
        BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar1)

    End Sub
    ''' <summary>
    ''' Same as EDGEUP, but it reacts to the input changing from True to False.
    ''' </summary>
    Private Sub EDGEDOWN(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByRef CountValue As Single)
        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = B(B1Index)
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = 0
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        Else
            If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 And Not B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar1) Then
                B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar2) = True
            End If
            If B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar2) Then
                BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 += 1
                If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 > CInt(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar1) Then
                    B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar2) = False
                    BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = 0
                End If
            End If
        End If

        BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = B(BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Ipar1)
    End Sub

    ''' <summary>
    ''' Stopwatch: B(B1) starts it, zeroing A(A3) and storing CurTime in LTemp1. While it runs,
    ''' A(A3) shows the elapsed CurTime units. B(B2) stops it, clears both inputs and leaves the
    ''' last reading. Nothing happens while B(B1) is False.
    ''' </summary>
    Private Sub TIMEMEAS(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByVal A3Index As Integer)

        If Not B(B1Index) Then Exit Sub

        ' BoolTemp1 marks a running measurement, so a start input that stays on does not restart
        ' it.
        If B(B1Index) And Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 Then
            A(A3Index) = 0
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).LTemp1 = CULng(BlockLista.CurTime)
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = True
        ElseIf Not B(B2Index) Then
            A(A3Index) = BlockLista.CurTime - BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).LTemp1
        Else
            B(B1Index) = False
            B(B2Index) = False
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = False
        End If

    End Sub

    ''' <summary>
    ''' Measures how long B(B1) stays True and writes it to A(A3). When B2Index is above 0,
    ''' BoolTemp2 latches a finished reading: no new measurement starts until B(B2) is set as an
    ''' acknowledge, and that flag is then cleared.
    ''' </summary>
    Private Sub TIMEDUR(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByVal A3Index As Integer)

        If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp2 And Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 Then
            If Not B(B2Index) Then Exit Sub
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = False
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp2 = False
            B(B2Index) = False
        End If


        If B(B1Index) And Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 Then
            A(A3Index) = 0
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).LTemp1 = CULng(BlockLista.CurTime)
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = True
            If B2Index > 0 Then BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp2 = True
        ElseIf B(B1Index) Then
            A(A3Index) = BlockLista.CurTime - BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).LTemp1
        Else
            ' A falling B(B1) ends the measurement, and A(A3) keeps the final duration.
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = False
        End If

    End Sub

    ''' <summary>
    ''' Adds to A(A3) the CurTime spent with B(B1) True. LTemp1 is refreshed every pass, so each
    ''' pass adds only its own interval. With passes at 1000, 1100 and 1200 and B(B1) True from the
    ''' second, 100 is added at 1200. B(B2) zeroes the total and is then cleared.
    ''' </summary>
    Private Sub TIMETOT(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal B2Index As Integer, ByVal A3Index As Integer)

        Dim CurTime As ULong
        CurTime = CULng(BlockLista.CurTime)
        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).LTemp1 = CurTime
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        Else
            ' An interval is credited if the input is True now, whatever it was when the interval
            ' began.
            If B(B1Index) Then
                A(A3Index) += CSng(CurTime - BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).LTemp1)
            End If
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).LTemp1 = CurTime
            If B(B2Index) Then
                A(A3Index) = 0
                B(B2Index) = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes a regulator parameter, selected by Ipar3Value 1 to 6 (Gain, PBand, Itid, Bias, Dtid,
    ''' FFGain), on regulator Ipar4Value, either at once or as a ramp. It runs while B(B1) is True
    ''' or while a ramp is in progress, as recorded in BoolTemp1.
    ''' </summary>
    Private Sub PARAMSET(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal B1Index As Integer, ByVal A2Index As Integer, ByVal Fpar1Value As Single, ByVal Fpar2Value As Single, ByVal Ipar3Value As Integer, ByVal Ipar4Value As Integer)

        Dim ParamNewValue As Single
        Dim ParamActualValue As Single

        If (Not B(B1Index)) And (Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1) Then
            Exit Sub
        End If


        '**************************
        'Bestäm nytt värde
        '*************************

        If A(A2Index) > 0 Then
            ' A positive A(A2Index) supplies the target; zero or negative falls back to the
            ' constant Fpar1Value.
            ParamNewValue = A(A2Index)
        Else
            ParamNewValue = Fpar1Value
        End If

        '**************************
        'Om Fpar2Value = 0 skall det nya värdet vara på plats DIREKT utan rampning. 
        '*************************
        If Fpar2Value = 0 Then

            ' Immediate set. B(B1) is not cleared on this path, so the value is written every pass
            ' while B(B1) stays True.
            Select Case Ipar3Value
                Case 1
                    Reg.Regulator(Ipar4Value).Gain = ParamNewValue
                Case 2
                    Reg.Regulator(Ipar4Value).PBand = ParamNewValue
                Case 3
                    Reg.Regulator(Ipar4Value).Itid = ParamNewValue
                Case 4
                    Reg.Regulator(Ipar4Value).Bias = ParamNewValue
                Case 5
                    Reg.Regulator(Ipar4Value).Dtid = ParamNewValue
                Case 6
                    Reg.Regulator(Ipar4Value).FFGain = ParamNewValue

            End Select

        Else

            '*************************
            ' Beräkna PARAMETERVÄRDESÄNDRING VARJE TIDKLICKA under FPAR2VALUE msec (FPAR2VALUE  [msec] / ticköverföringsintervall [msec])
            '*************************
            If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 Then
                ' ITemp1 becomes the number of ramp passes, so Fpar2Value 5 with GetUpdateInterval
                ' 100 gives 50. FTemp1 becomes the step per pass: Gain from 1 to 2 over 50 passes
                ' steps by 0.02.
                BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = CInt(Fpar2Value / BlockLista.GetUpdateInterval * 1000)

                If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 > 0 Then

                    Select Case Ipar3Value
                        Case 1
                            ParamActualValue = Reg.Regulator(Ipar4Value).Gain
                        Case 2
                            ParamActualValue = Reg.Regulator(Ipar4Value).PBand
                        Case 3
                            ParamActualValue = Reg.Regulator(Ipar4Value).Itid
                        Case 4
                            ParamActualValue = Reg.Regulator(Ipar4Value).Bias
                        Case 5
                            ParamActualValue = Reg.Regulator(Ipar4Value).Dtid
                        Case 6
                            ParamActualValue = Reg.Regulator(Ipar4Value).FFGain

                    End Select
                    BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FTemp1 = (ParamNewValue - ParamActualValue) / BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1

                End If
                ' Set before the first step, so later passes continue the ramp even after B(B1)
                ' goes False.
                BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = True

            End If
        End If

        If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 Then

            Select Case Ipar3Value
                Case 1
                    Reg.Regulator(Ipar4Value).Gain += BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FTemp1
                Case 2
                    Reg.Regulator(Ipar4Value).PBand += BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FTemp1
                Case 3
                    Reg.Regulator(Ipar4Value).Itid += BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FTemp1
                Case 4
                    Reg.Regulator(Ipar4Value).Bias += BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FTemp1
                Case 5
                    Reg.Regulator(Ipar4Value).Dtid += BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FTemp1
                Case 6
                    Reg.Regulator(Ipar4Value).FFGain += BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FTemp1

            End Select

            ' When the count runs out, the ramp stops and B(B1) is cleared, so the block idles
            ' until it is triggered again.
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 -= 1
            If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 <= 0 Then
                BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = False
                B(B1Index) = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Reads the same parameters as PARAMSET; an Ipar3Value outside 1 to 6 writes 0.
    ''' </summary>
    Private Sub PARAMGET(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal Ipar3Value As Integer, ByVal Ipar4Value As Integer)
        Dim ParamActualValue As Single

        Select Case Ipar3Value
            Case 1
                ParamActualValue = Reg.Regulator(Ipar4Value).Gain
            Case 2
                ParamActualValue = Reg.Regulator(Ipar4Value).PBand
            Case 3
                ParamActualValue = Reg.Regulator(Ipar4Value).Itid
            Case 4
                ParamActualValue = Reg.Regulator(Ipar4Value).Bias
            Case 5
                ParamActualValue = Reg.Regulator(Ipar4Value).Dtid
            Case 6
                ParamActualValue = Reg.Regulator(Ipar4Value).FFGain

        End Select
        A(A1Index) = ParamActualValue

    End Sub


    ''' <summary>
    ''' Ipar5Value 0 treats A(A1Index) as degrees, multiplying by pi/180, and any other value treats
    ''' it as radians. In degree mode, 30 gives 0.5.
    ''' </summary>
    Private Sub CALCSINUS(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)

        Dim AValue As Single
        Dim ThisConstant As Single
        AValue = A(A1Index)
        If Ipar5Value = 0 Then
            ThisConstant = 0.017453292F
        Else
            ThisConstant = 1.0F
        End If
        A(A2Index) = CSng(Math.Sin(ThisConstant * AValue))

    End Sub

    ''' <summary>
    ''' Tangent with the same degree or radian choice. Large angles first lose a whole multiple of
    ''' 360 degrees or 2*pi, which leaves the tangent unchanged. For 540 in degree mode, 540/360 =
    ''' 1.5, CInt gives 2, and the angle becomes -180.
    ''' </summary>
    Private Sub CALCTAN(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)
        Dim AValue As Single
        Dim ThisConstant As Single
        Dim TanValue As Single = 0.0F
        Dim AngleCount As Integer
        Dim Positive As Boolean

        AValue = A(A1Index)
        AngleCount = 0
        If Ipar5Value = 0 Then
            If AValue / 360.0F > 1.0F Then
                AngleCount = CInt(AValue / 360.0F)
                AValue -= (AngleCount * 360)
            End If
            ThisConstant = 0.017453292F
            If Ipar5Value >= 0 And Ipar5Value <= 180 Then
                Positive = True
            Else
                Positive = False
            End If
        Else
            If AValue / Math.PI * 2.0R > 1.0F Then
                AngleCount = CInt((AValue / Math.PI * 2.0R))
                AValue = CSng(AValue - (AngleCount * Math.PI * 2.0R))
            End If
            ThisConstant = 1.0F
            If Ipar5Value >= 0 And Ipar5Value <= Math.PI Then
                Positive = True
            Else
                Positive = False
            End If

        End If
        ' An OverflowException is mapped to the largest or smallest Single, depending on Positive.
        Try


            TanValue = CSng(Math.Tan(ThisConstant * AValue))

        Catch ex As OverflowException
            If Positive Then
                TanValue = System.Single.MaxValue
            Else
                TanValue = System.Single.MinValue
            End If

        End Try

        A(A2Index) = TanValue

    End Sub

    ''' <summary>
    ''' The input is clamped to -1..1, so Math.Asin cannot return NaN here. Ipar5Value 0 converts
    ''' the result to degrees, so 0.5 gives 30.
    ''' </summary>
    Private Sub CALCASINUS(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)
        Dim AsinValue As Single = 0.0F
        Dim Argument As Single
        Argument = A(A1Index)
        If Argument > 1 Then
            Argument = 1
        ElseIf Argument < -1 Then
            Argument = -1
        End If
        AsinValue = CSng(Math.Asin(Argument))
        If Ipar5Value = 0 Then
            AsinValue = CSng((AsinValue * 180.0F) / Math.PI)
        End If
        A(A2Index) = AsinValue

    End Sub

    ''' <summary>
    ''' Accepts any input; Ipar5Value 0 converts the result to degrees, so 1 gives 45.
    ''' </summary>
    Private Sub CALCATAN(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer, ByVal Ipar5Value As Integer)
        Dim AtanValue As Single = 0.0F
        Dim AValue As Single
        AValue = A(A1Index)
        AtanValue = CSng(Math.Atan(AValue))
        If Ipar5Value = 0 Then
            AtanValue = CSng((AtanValue * 180.0F) / Math.PI)
        End If
        A(A2Index) = AtanValue
    End Sub


    ''' <summary>
    ''' Natural logarithm: a negative input writes 0, while exactly 0 gives negative infinity from
    ''' Math.Log.
    ''' </summary>
    Private Sub CALCLOG(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal A1Index As Integer, ByVal A2Index As Integer)
        Dim LogValue As Single = 0.0F
        Dim ThisA1Value As Single
        ThisA1Value = A(A1Index)
        If ThisA1Value >= 0.0F Then
            LogValue = CSng(Math.Log(ThisA1Value))
        Else
            LogValue = 0.0F
        End If
        A(A2Index) = LogValue
    End Sub
    ''' <summary>
    ''' Writes the larger of A(A1) and A(A2) to A(A3). With B4Index above 0, B(B4) reports whether
    ''' A(A2) is strictly larger, so a tie gives False.
    ''' </summary>
    Private Sub ACOPYMAXA(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Index As Integer, ByRef B4Index As Integer)

        'Om B4Index > 0 Då B4Index="A2>A1  
        '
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
    ''' Writes the smaller value; B(B4) is True only when A(A2) is strictly smaller.
    ''' </summary>
    Private Sub ACOPYMINA(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Index As Integer, ByRef B4Index As Integer)

        'Om B4Index > 0 Då B4Index="A2<A1  
        '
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
    ''' Rounds A(A1) to A3Value decimals, taken from the block's FPar1, using the default
    ''' round-half-to-even rule, so 2.5 to 0 decimals gives 2. On the first pass, FPar1 outside 0 to
    ''' 28 is pulled into that range for later passes, while this call uses A3Value as it was
    ''' passed.
    ''' </summary>
    Private Sub AROUNDA(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Value As Integer)

        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then

            If A3Value < 0 Then BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar1 = 0
            If A3Value > 28 Then BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).FPar1 = 28
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        End If
        'OM A3Value är mindre än 0 eller större än 28 då blir ETT undantagsfel.

        Try


            ' Math.Round throws an exception derived from ArgumentException for a digit count it
            ' rejects; it is caught, and A(A2) keeps its old value.
            A(A2Index) = CSng(Math.Round(A(A1Index), A3Value))


        Catch ex As ArgumentException

        End Try
    End Sub

    ''' <summary>
    ''' Averages up to three entries into A(A4). The divisor is the count of indices A1 to A3 above
    ''' 0 and is fixed on the first pass. With A1 and A3 set and A2 at 0, the result is
    ''' (A(A1)+A(A3))/2.
    ''' </summary>
    Private Sub AVG(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByRef A1Index As Integer, ByRef A2Index As Integer, ByRef A3Index As Integer, ByRef A4Index As Integer)

        Dim Sum As Single = 0.0F
        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            Dim DivFac As Integer = 0
            If A1Index > 0 Then
                DivFac += 1
            End If
            If A2Index > 0 Then
                DivFac += 1
            End If
            If A3Index > 0 Then
                DivFac += 1
            End If
            ' An output index of 0 or below turns the block off, and so does having no inputs.
            If A4Index <= 0 Then DivFac = 0
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = DivFac
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        End If

        If BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = 0 Then Exit Sub    'Inget värde kvar i beräkningen.

        If A1Index > 0 Then
            Sum = A(A1Index)
        End If
        If A2Index > 0 Then
            Sum = Sum + A(A2Index)
        End If
        If A3Index > 0 Then
            Sum = Sum + A(A3Index)
        End If

        A(A4Index) = Sum / BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 'Skriv ut medelvärdet i A4Index
    End Sub

    ''' <summary>
    ''' One-shot command: while B(B1) is True, it sets regulator RegIndex's MA_STATUS, refreshes its
    ''' form and clears B(B1). The value comes from B(B2) when B2Index is above 0; otherwise a
    ''' nonzero AMValue means True.
    ''' </summary>
    Private Sub SETAMSTATUS(ByVal RegIndex As Integer, ByVal B1Index As Integer, ByVal AMValue As Integer, ByVal B2Index As Integer)

        If Not B(B1Index) Then Exit Sub
        Dim MA As Boolean
        If B2Index > 0 Then
            MA = B(B2Index)
        Else
            If AMValue = 0 Then
                MA = False
            Else
                MA = True
            End If
        End If
        Reg.Regulator(RegIndex).MA_STATUS = MA
        RegForm(RegIndex).Show_MA_status()
        B(B1Index) = False

    End Sub

    Private Sub SETLESTATUS(ByVal RegIndex As Integer, ByVal B1Index As Integer, ByVal LEValue As Integer, ByVal B2Index As Integer)

        If Not B(B1Index) Then Exit Sub
        ' Same pattern for LE_Status, but only while Lext is on. Otherwise B(B1) stays set, so the
        ' command waits until Lext turns on.
        If Not Reg.Regulator(RegIndex).Lext Then Exit Sub

        Dim LE As Boolean
        If B2Index > 0 Then
            LE = B(B2Index)
        Else
            If LEValue = 0 Then
                LE = False
            Else
                LE = True
            End If
        End If
        Reg.Regulator(RegIndex).LE_Status = LE
        RegForm(RegIndex).ShowLEstatus()
        B(B1Index) = False

    End Sub

    Private Sub GETAMSTATUS(ByVal RegIndex As Integer, ByVal B1Index As Integer)

        B(B1Index) = Reg.Regulator(RegIndex).MA_STATUS
    End Sub

    Private Sub GETLESTATUS(ByVal RegIndex As Integer, ByVal B1Index As Integer)

        B(B1Index) = Reg.Regulator(RegIndex).LE_Status

    End Sub

    ''' <summary>
    ''' Copies Arduino analog input IPar1 to A(IPar2), clamped to 0 to 100.
    ''' </summary>
    Private Sub ARDADCOPYTOA(ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        A(IPar2) = Arduino.ADValue(IPar1)
        If A(IPar2) < 0 Then A(IPar2) = 0
        If A(IPar2) > 100 Then A(IPar2) = 100
    End Sub
    ''' <summary>
    ''' Sends A(IPar1), rounded by CInt, to Arduino output IPar2 only when it differs from the last
    ''' sent value cached in ITemp1; a value equal to the cache is never resent.
    ''' </summary>
    Private Sub ARDACOPYTODA(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim DAValue As Integer

        DAValue = CInt(A(IPar1))
        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = DAValue Then
            Arduino.ArduinoBGForm.SendAnalogOut(DAValue, IPar2)

            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = DAValue
        End If

    End Sub
    Private Sub ARDACOPYTODASERVO(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)
        Dim DAValue As Integer

        ' The servo angle is A*ServoRange + ServoMinAngle, so 50 with range 1.8 and minimum 0
        ' gives 90. Angles below 0 or above ServoRangeDefault are dropped without touching the
        ' cache.
        DAValue = CInt(A(IPar1) * Arduino.ServoRange(IPar2) + Arduino.ServoMinAngle(IPar2))
        If DAValue > Arduino.ServoRangeDefault Or DAValue < 0 Then
            Exit Sub
        End If

        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = DAValue Then
            Arduino.ArduinoBGForm.SendDAServoValue(IPar2, DAValue)
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).ITemp1 = DAValue
        End If

    End Sub

    Private Sub ARDBINCOPYTOB(ByVal Ipar1 As Integer, ByVal Ipar2 As Integer)
        B(Ipar2) = Arduino.BinInValue(Ipar1)
    End Sub

    ''' <summary>
    ''' Sends B(IPar1) to Arduino digital output IPar2 only when it changes, with the last sent
    ''' state kept in BoolTemp1.
    ''' </summary>
    Private Sub ARDBCOPYTOBIN(ByVal SubIndex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer)

        If Not BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = B(IPar1) Then
            Arduino.ArduinoBGForm.SendBinaryOut(B(IPar1), IPar2)
            BlockListaSubs(SubIndex).SubRoutineBlockList.Block(BlockIndex).BoolTemp1 = B(IPar1)
        End If

    End Sub


    ''' <summary>
    ''' A nonzero FPar1 sets B(IPar1) True. IPar2 = 1 makes this a one-time preset, and any other
    ''' IPar2 rewrites it every pass.
    ''' </summary>
    Private Sub VCOPYTOB(ByVal Subindex As Integer, ByVal BlockIndex As Integer, ByVal IPar1 As Integer, ByVal IPar2 As Integer, ByVal FPar1 As Single)
        If Not BlockListaSubs(Subindex).SubRoutineBlockList.Block(BlockIndex).Initiated Then
            If FPar1 = 0 Then
                B(IPar1) = False
            Else
                B(IPar1) = True
            End If
            If IPar2 = 1 Then BlockListaSubs(Subindex).SubRoutineBlockList.Block(BlockIndex).Initiated = True
        End If

    End Sub

    ''' <summary>
    ''' This block and the next two copy regulator values dduFinal, idu and pdu into an A entry.
    ''' </summary>
    Private Sub GETREGDDU(ByVal RegIndex As Integer, ByVal AIndex As Integer)
        A(AIndex) = Reg.Regulator(RegIndex).dduFinal

    End Sub
    Private Sub GETREGIDU(ByVal RegIndex As Integer, ByVal AIndex As Integer)
        A(AIndex) = Reg.Regulator(RegIndex).idu

    End Sub

    Private Sub GETREGPDU(ByVal RegIndex As Integer, ByVal AIndex As Integer)
        A(AIndex) = Reg.Regulator(RegIndex).pdu

    End Sub


    ''' <summary>
    ''' Divides TickDiff by Factor, so Factor 1000 turns 100 into 0.1. A Factor of 0 or below leaves
    ''' A(AIndex) unchanged.
    ''' </summary>
    Private Sub GETTDIFF(ByVal AIndex As Integer, ByVal Factor As Single)
        If Factor > 0 Then
            A(AIndex) = CSng(BlockLista.TickDiff / Factor)
        End If
    End Sub

    ''' <summary>
    ''' For IO_Korttyp 6, if Arduino analog channel IPar1 has no new reading, BI is advanced by Rows
    ''' to skip blocks. With BI 10 and Rows 3, the For continues at 14, so blocks 11 to 13 are not
    ''' run. That branch only reads ADUpdated, while other board types clear it.
    ''' </summary>
    Private Sub SKIPANAUPD(ByRef BI As Integer, ByVal IPar1 As Integer, ByVal Rows As Integer)


        If Adda_Globals_Module.IOCommand.IO_Korttyp = IOKorttyper.Propeller Then
            If Not Arduino.ADUpdated(IPar1) Then BI = BI + Rows
        Else
            Arduino.ADUpdated(IPar1) = False
        End If

    End Sub


End Class
