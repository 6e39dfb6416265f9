Option Strict On
<Serializable()> Partial Public Class ClassK8061
    Private DoNothing As Boolean
    Private n As Integer
    ''' <summary>
    ''' Stays -3 from the constructor until K8061Init stores the handle returned by OpenDevice, and
    ''' every card call in this class passes it.
    ''' </summary>
    Public CardAddress As Integer   'Variabel som anger vilket kort, eftersom fler kort kan kopplas till.
    Public K8061_AD_SampleArray(,) As Long
    Public K8061_AD_Samplepointer As Integer
    Public DigStatus As Boolean

    ''' <summary>
    ''' Receives the MsgBox result so the call is used as a function; the value is not read here.
    ''' </summary>
    Public Skrot As Long

    <Runtime.InteropServices.DllImport("kernel32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> Private Shared Function GetTickCount() As UInteger
    End Function

    Public K8061_PowerGoodStatus As Boolean
    Public K8061_ConnectedStatus As Boolean
    Public Initiated As Boolean
    ''' <summary>
    ''' Zero means sample-rate timing has not started; the first AverageAD call after construction
    ''' stores the tick count here.
    ''' </summary>
    Public TickStart As Long
    Public TickDiff, TickRatio As Single

    Public SetPoint As Integer
    Public PerformanceAIndex As Integer
    ''' <summary>
    ''' Excluded from serialization, so a deserialized instance has no timer until one is assigned
    ''' again.
    ''' </summary>
    <NonSerialized()> Public ADTimer As Timer
    Public ADInterval As Integer
    ''' <summary>
    ''' Holds the latest raw readings, with analog channel c at index c-1, as AverageAD reads them.
    ''' </summary>
    Public ADBuffer1() As Integer
    ''' <summary>
    ''' Next slot to overwrite in each channel's averaging ring, cycling from 1 to
    ''' IOCommand.NbrOfADSamplesToAvg.
    ''' </summary>
    Public BufferPointer As Integer
    Public NumberOfADChannelsUsed As Integer

    Public ADCounter As Long
    Public CountsPerSecondActual As Single
    Public CounterStepSize As Single

    'IO Kort;
    'Anropsinterface;
    Public BinByteIn As Integer

    ''' <summary>
    ''' IOCommand must already hold channel info for channels 1 to 8, because the defaults are
    ''' written into it here. They are applied before the optional file read, so every channel has
    ''' calibration when the file is not read, missing or rejected.
    ''' </summary>
    Public Sub New()

        'Icke laddade värden ifall kalibreringsfil ej finns; 

        ReDim K8061_AD_SampleArray(9, 1001)
        DigStatus = False
        CardAddress = -3
        Initiated = False
        ADInterval = 1000
        BufferPointer = 1
        ReDim ADBuffer1(8)
        ReDim ADUsedList(8)
        NumberOfADChannelsUsed = 0
        ApplyDefaultSlopeAndOffset()
        ADCounter = 0
        CountsPerSecondActual = 0
        CounterStepSize = 0.004
        BinByteIn = 0
        TickStart = 0
        TickDiff = 0
        TickRatio = 0
        SetPoint = 0

        If BasicInfo.JALVELIN_PC Then GetCalibrationFile()

    End Sub

    ''' <summary>
    ''' Power is only queried when the card answers as connected; otherwise both power flags keep
    ''' whatever value they had before.
    ''' </summary>
    Public Sub CheckIOCardStatus(ByRef MyIOCommand As ClassIOCommands)

        'Check if IO-card is connected
        If Connected(CardAddress) Then
            K8061_ConnectedStatus = True
            MyIOCommand.Connected = True
        Else
            K8061_ConnectedStatus = False
            MyIOCommand.Connected = False
        End If

        If K8061_ConnectedStatus Then
            If PowerGood(CardAddress) Then 'Check if supply voltage is ok for IO-card
                K8061_PowerGoodStatus = True
                MyIOCommand.PowerGood = True
            Else
                K8061_PowerGoodStatus = False
                MyIOCommand.PowerGood = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the card only while Initiated is False. If OpenDevice returns -1, all devices are
    ''' closed and one more open is tried, and that second result is stored even if it is -1. When
    ''' already initiated, nothing is opened, CardAddress is unchanged and 0 is returned. The AD
    ''' timer is set up in every case.
    ''' </summary>
    Public Function K8061Init(ByVal Warning As Boolean, ByVal Info As Boolean, ByRef MyIOCommand As ClassIOCommands) As Integer
        Dim NewCardAddress As Integer

        'Initialize Kortet;

        If Not Initiated Then
            NewCardAddress = OpenDevice()

            If NewCardAddress = -1 Then 'Ogiltigt kortnummer
                CloseDevices()
                NewCardAddress = OpenDevice()
            End If

            CardAddress = NewCardAddress
        End If

        InitADTimer(MyIOCommand)

        Return NewCardAddress
    End Function
    ''' <summary>
    ''' Entries 1 to NumberOfADChannelsUsed hold channel numbers in the order ByggADLista found
    ''' them; index 0 is not used.
    ''' </summary>
    Public ADUsedList() As Integer

    ''' <summary>
    ''' The read must come first, because AverageAD takes the new values from ADBuffer1.
    ''' </summary>
    Public Sub ReadADValues(ByVal MyIOCommand As ClassIOCommands)
        ReadAllAnalog(CardAddress, ADBuffer1(0))
        AverageAD(MyIOCommand)
    End Sub

    ''' <summary>
    ''' Takes the channel list from the MyIOCommand argument but writes the ring buffers and
    ''' averages into the shared IOCommand. For each listed channel it overwrites the current ring
    ''' slot with the new reading and recomputes the mean over all NbrOfADSamplesToAvg slots.
    ''' </summary>
    Private Sub AverageAD(ByVal MyIOCommand As ClassIOCommands)

        Dim n As Integer
        Dim i As Integer
        Dim SampleNr As Integer
        Dim ADTemp1 As Integer
        Dim CounterresetValue As Single

        'copy current reading into buffer (previous value is overwritten)
        For n = 1 To MyIOCommand.NumberOfADChannelsUsed
            ADTemp1 = MyIOCommand.ADUsedList(n)
            i = ADBuffer1(ADTemp1 - 1)
            IOCommand.ADDAChannelInfo(ADTemp1).ADBuffer2(BufferPointer) = i
            IOCommand.ADDAChannelInfo(ADTemp1).Average = 0
            For SampleNr = 1 To IOCommand.NbrOfADSamplesToAvg
                IOCommand.ADDAChannelInfo(ADTemp1).Average += IOCommand.ADDAChannelInfo(ADTemp1).ADBuffer2(SampleNr)
            Next
            IOCommand.ADDAChannelInfo(ADTemp1).Average /= IOCommand.NbrOfADSamplesToAvg
        Next n

        ' With 4 samples to average, a pointer at 4 writes slot 4, becomes 5 and wraps to 1, so
        ' the oldest value is replaced next.
        BufferPointer += 1
        If BufferPointer > IOCommand.NbrOfADSamplesToAvg Then BufferPointer = 1

        '==========================================
        'Calculate sampling speed and counts per second for internal clock (according to given ratio from software in DAConverter)
        ADCounter += 1
        ' The first call only starts the clock, yet ADCounter already counted it, so later rates
        ' include that call.
        If TickStart = 0 Then
            TickStart = GetTickCount()
            Exit Sub
        End If
        ' The figures are averages since TickStart, not since the previous call. Example: SetPoint
        ' 250, 2 s elapsed and ADCounter 400 give CounterresetValue 500, CountsPerSecondActual 200
        ' and TickRatio 0.8. Single division does not throw, so a SetPoint of 0 or a zero elapsed
        ' time yields infinity.
        TickDiff = CSng(((GetTickCount() - TickStart + &H100000000L) And &HFFFFFFFFL) / 1000) 'Gives seconds of passed time
        CounterresetValue = SetPoint * TickDiff
        CountsPerSecondActual = ADCounter / TickDiff
        TickRatio = ADCounter / CounterresetValue ' Result between 0.0 and 1.0

    End Sub
    ''' <summary>
    ''' Rebuilds the list of analog channels in use by scanning blocks 1 to 500 of the main block
    ''' list and then of each subroutine for type 24 with Ipar1 between 1 and 8. Each hit marks the
    ''' channel as used, appends it at position n and stores n in the block's ITemp1, so the block
    ''' can find its slot. A channel named by two blocks is listed and counted twice. ADUsedList
    ''' ends at index 8, so at most eight such blocks fit in total.
    ''' </summary>
    Public Sub ByggADLista()
        Dim n As Integer
        Dim b As Integer
        Dim i As Integer

        n = 1
        NumberOfADChannelsUsed = 0
        'Natural controller hardware doesn't use any IO-card at all
        If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
            ' Leaves before the ADUsed flags are cleared, so card type 4 keeps the earlier flags
            ' while the local count is zero.
            Exit Sub
        End If

        For i = 1 To 8
            IOCommand.ADDAChannelInfo(i).ADUsed = False
        Next
        IOCommand.NumberOfADChannelsUsed = NumberOfADChannelsUsed
        For b = 1 To ClassblockListor.BlocklistMax
            If BlockLista.Block(b).Btyp = 24 Then
                If BlockLista.Block(b).Ipar1 > 0 And BlockLista.Block(b).Ipar1 < 9 Then

                    'Om inte I-par större än antal kort och inte mindre än noll
                    IOCommand.ADDAChannelInfo(BlockLista.Block(b).Ipar1).ADUsed = True
                    ADUsedList(n) = BlockLista.Block(b).Ipar1
                    BlockLista.Block(b).ITemp1 = n
                    NumberOfADChannelsUsed += 1
                    IOCommand.ADUsedList(n) = BlockLista.Block(b).Ipar1
                    IOCommand.NumberOfADChannelsUsed = NumberOfADChannelsUsed
                    n += 1
                Else
                    ' An out-of-range Ipar1 only raises a message; the block is skipped and
                    ' scanning continues.
                    MsgBox("Konfigureringsblock ADCOPYTOA felaktigt. Se konfigurering av blocklista rad" & Str(b))
                End If
            End If
        Next b

        'Also handle subroutines
        For SubNumber = 1 To BlockLista.NumberOfSubs
            For b = 1 To ClassblockListor.BlocklistMax
                If BlockListaSubs(SubNumber).SubRoutineBlockList.Block(b).Btyp = 24 Then
                    If BlockListaSubs(SubNumber).SubRoutineBlockList.Block(b).Ipar1 > 0 And BlockListaSubs(SubNumber).SubRoutineBlockList.Block(b).Ipar1 < 9 Then

                        'Om inte I-par större än antal kort och inte mindre än noll
                        IOCommand.ADDAChannelInfo(BlockListaSubs(SubNumber).SubRoutineBlockList.Block(b).Ipar1).ADUsed = True
                        ADUsedList(n) = BlockListaSubs(SubNumber).SubRoutineBlockList.Block(b).Ipar1
                        BlockListaSubs(SubNumber).SubRoutineBlockList.Block(b).ITemp1 = n
                        NumberOfADChannelsUsed += 1
                        IOCommand.ADUsedList(n) = BlockListaSubs(SubNumber).SubRoutineBlockList.Block(b).Ipar1
                        IOCommand.NumberOfADChannelsUsed = NumberOfADChannelsUsed
                        n += 1
                    Else
                        MsgBox("Konfigureringsblock ADCOPYTOA felaktigt. Se konfigurering av subrutin " & BlockListaSubs(SubNumber).Name & " rad" & Str(b))
                    End If
                End If
            Next b
        Next

    End Sub

    ''' <summary>
    ''' Acts on the handle passed in, which need not be CardAddress; analog outputs are cleared
    ''' before digital ones.
    ''' </summary>
    Public Sub ResetOutputs(ByVal h As Integer)

        ClearAllAnalog(h)
        ClearAllDigital(h)

    End Sub

    Public Sub GetCalibrationFile()
        Dim FileString1 As String = ""

        ' The file name is fixed and is looked for only in BasicInfo.ProgramDatafolder.
        FileString1 = BasicInfo.ProgramDatafolder + "\" + "ADDA_KAL.DAT"
        If System.IO.File.Exists(FileString1) Then
            ReadCalibrationFromFile(FileString1)
        Else
            ' The button pressed is ignored; defaults are applied either way. The card's worker
            ' thread creates this class too: the box is shown on the UI thread, since two threads
            ' drawing windows at once crash Mono's X and GDI+ libraries.
            Application.OpenForms(0).Invoke(New MethodInvoker(Sub() MsgBox("Kalibreringsfil ADDA_KAL.DAT saknas. Grundkalibrering kommer att användas.", MsgBoxStyle.OkCancel, "Kalibreringsfil för I/O-kortet")))
            ApplyDefaultSlopeAndOffset()
        End If

    End Sub

    ''' <summary>
    ''' The first line, with quotes removed, must be one of the two accepted headers. Every later
    ''' line is kept whole in FileStrings from index 0, which holds 101 lines. An unknown header
    ''' shows messages and falls back to defaults. A malformed line shows a message and the
    ''' exception is thrown again to the caller.
    ''' </summary>
    Private Sub ReadCalibrationFromFile(ByVal FileName As String)
        Dim i As Integer
        Dim Count As Integer
        Dim KonvWertCheck As Boolean
        Dim ForMatchControlString As String
        Dim KonvertedString As String
        Dim FileStrings(100) As String

        Count = 0
        i = 1
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FileName)
            MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
            MyReader.Delimiters = New String() {","}
            Dim TextLine As String = ""
            Try
                If Count = 0 Then
                    TextLine = BasicMethod.RemoveQuotes(MyReader.ReadLine) 'Read the first line of the file REGUL5.00_ADDAFIL
                    ForMatchControlString = TextLine
                    Select Case ForMatchControlString
                        Case "REGUL4.00_ADDAFIL", "REGUL5.00_ADDAFIL"
                            Do While Not MyReader.EndOfData
                                Try
                                    TextLine = BasicMethod.RemoveQuotes(MyReader.ReadLine)
                                    FileStrings(i - 1) = TextLine
                                    i += 1
                                    Count += 1
                                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                                    MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                                    Throw ex
                                End Try
                            Loop
                            DecodeCalibrationFileStrings(FileStrings)
                        Case Else
                            Skrot = MsgBox("Filen " & FileName & " är inte en kalibreringsfil för REGUL 5.00", MsgBoxStyle.SystemModal)
                            MsgBox("Grundkalibrering kommer att användas.", MsgBoxStyle.OkCancel, "Kalibreringsfil för I/O-kortet")
                            ApplyDefaultSlopeAndOffset()
                    End Select
                End If
            Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                MsgBox("Line " & ex.Message & " is invalid.  Skipping")
                Throw ex
            End Try
            MyReader.Close()
        End Using
    End Sub

    Private Sub DecodeCalibrationFileStrings(ByRef MyStrings() As String)
        Dim Count As Integer
        Dim KonvWertCheck As Boolean
        Dim ForMatchControlString As String
        Dim KonvertedString As String
        Count = 0
        For i = 1 To 8
            KonvertedString = BasicMethod.ConvertToCorrectDecimalSeparator(MyStrings(Count))
            IOCommand.ADDAChannelInfo(i).ADOffset = CType(KonvertedString, Single)
            Count += 1
            KonvertedString = BasicMethod.ConvertToCorrectDecimalSeparator(MyStrings(Count))
            IOCommand.ADDAChannelInfo(i).ADslope = CType(KonvertedString, Single)
            Count += 1
            KonvertedString = BasicMethod.ConvertToCorrectDecimalSeparator(MyStrings(Count))
            IOCommand.ADDAChannelInfo(i).DAOffset = CType(KonvertedString, Single)
            Count += 1
            KonvertedString = BasicMethod.ConvertToCorrectDecimalSeparator(MyStrings(Count))
            IOCommand.ADDAChannelInfo(i).DAslope = CType(KonvertedString, Single)
            Count += 1
        Next
    End Sub

    ''' <summary>
    ''' The same four values go to all eight channels; the constructor and both fallback paths use
    ''' this.
    ''' </summary>
    Private Sub ApplyDefaultSlopeAndOffset()
        Dim i As Integer
        For i = 1 To 8
            IOCommand.ADDAChannelInfo(i).ADOffset = ClassIOCommands.DefaultADOffset
            IOCommand.ADDAChannelInfo(i).ADslope = ClassIOCommands.DefaultADSlope
            IOCommand.ADDAChannelInfo(i).DAOffset = ClassIOCommands.DefaultDAOffset
            IOCommand.ADDAChannelInfo(i).DAslope = ClassIOCommands.DefaultDASlope
        Next
    End Sub

    ''' <summary>
    ''' Returns number with bit set, narrowed to Short. Example: number 5 and bit 1 give 2^1 = 2,
    ''' and 5 Or 2 = 7. The conversion to Short raises OverflowException when the result lies
    ''' outside -32768 to 32767, as with bit 15, which gives 32768.
    ''' </summary>
    Public Function setNthBit(ByVal number As Integer, ByVal bit As Integer) As Short
        Dim bitnum As Integer = CType(2 ^ (bit), Integer)
        If bitnum > Integer.MaxValue Then
            setNthBit = CType(Integer.MinValue + number Or bitnum, Short)
        Else
            setNthBit = CType(number Or bitnum, Short)
        End If
    End Function

End Class
