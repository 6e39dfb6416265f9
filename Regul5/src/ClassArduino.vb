Imports System
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Management

''' <summary>
''' Fields marked NonSerialized (the timers, the background form and the runtime handshake flags)
''' are left out of the serialized data.
''' </summary>
<Serializable()>
Public Class ClassArduino
    ''' <summary>
    ''' Drives the start sequence. The sequences stop it and set it to Nothing when they finish or
    ''' fail, so later users must check for Nothing.
    ''' </summary>
    <NonSerialized()>
    Public StartTimer As Timer = Nothing
    ''' <summary>
    ''' Created by ArduinoSpecialStartSequence only for the PID transfer, and set to Nothing when
    ''' that transfer ends.
    ''' </summary>
    <NonSerialized()>
    Public StartTimerSpecial As Timer
    Public CommunicationSpeedIndex As Integer = 11
    Public NumberOfADAverage As Integer
    Public Decimals As Integer
    Public ADUpdateRate As Integer
    Public PeriodTime As Long
    Public ExecTime As ULong
    Public MyTime As DateTime
    ''' <summary>
    ''' Read by the standard sequence to avoid a second ping and to detect the card's reply.
    ''' </summary>
    Public PingSent As Boolean
    Public PingReceived As Boolean
    Public Const NumberOfADInputs As Integer = 4
    Public Const NumberOfBinInputs As Integer = 4
    Public Const NumberOfDAOutputs As Integer = 2
    Public Const NumberOfBinOutputs As Integer = 2
    ''' <summary>
    ''' Each array is declared with upper bound count + 1, so indices 0 to count + 1 exist while the
    ''' code uses 1 to count. For example, ADUsed has indices 0 to 5 for the four AD inputs. ADUsed
    ''' holds the channel number itself, so a non-zero value means used.
    ''' </summary>
    Public ADUsed(NumberOfADInputs + 1) As Integer
    Public ADComment(NumberOfADInputs + 1) As String
    Public ADValue(NumberOfADInputs + 1) As Single
    Public ADUpdated(NumberOfADInputs + 1) As Boolean
    Public DAUsed(NumberOfDAOutputs + 1) As Boolean
    Public DAComment(NumberOfDAOutputs + 1) As String
    Public BinInUsed(NumberOfBinInputs + 1) As Boolean
    Public BinInValue(NumberOfBinInputs + 1) As Boolean
    Public BinInComment(NumberOfBinInputs + 1) As String
    Public BinOutUsed(NumberOfBinOutputs + 1) As Boolean
    Public BinOutComment(NumberOfBinOutputs + 1) As String
    Public ADFilterTime(NumberOfADInputs + 1) As Single
    ''' <summary>
    ''' An empty string means no port is chosen; the sequences test for it with = "" and &gt; "".
    ''' </summary>
    Public selPort As String = ""
    ''' <summary>
    ''' An Object holding -1 until a port is chosen, then an index. The special sequence compares it
    ''' with &gt;= 0 to leave step 0.
    ''' </summary>
    Public IndexOfSelectedComport As Object = -1
    ''' <summary>
    ''' When True, the special sequence starts the PID transfer after connecting.
    ''' </summary>
    Public SendPIDToCard As Boolean = False
    Public MyPortsList As List(Of String) = New List(Of String)
    Public TimeOutValue As ULong
    ''' <summary>
    ''' Limit compared with BasicInfo.GångTid in every wait step of both start sequences.
    ''' </summary>
    Public PingMaxResponceTime As Integer
    ''' <summary>
    ''' Upper bound -1 gives an empty array, so Count is 0 before any port description has been
    ''' read.
    ''' </summary>
    Public PortDescriptionArray(-1) As String
    Public ArduinoPortDescription As String
    Public ArduinoPortDescriptionFound As Boolean = False
    Public Connected As Boolean
    Public InitDelay As Integer
    Public ServoRangeDefault As Integer
    Public ServoUsed(NumberOfDAOutputs + 1) As Boolean
    Public ServoMinAngle(NumberOfDAOutputs + 1) As Integer
    Public ServoMaxAngle(NumberOfDAOutputs + 1) As Integer
    Public ServoSignalOut(NumberOfDAOutputs + 1) As Single
    Public ServoStatus(NumberOfDAOutputs + 1) As Integer
    Public ServoRange(NumberOfDAOutputs + 1) As Single
    <NonSerialized()>
    Public BGVisible As Boolean
    <NonSerialized()>
    Public ConfigurationSent As Boolean
    <NonSerialized()>
    Public ConfigurationRecieved As Boolean
    <NonSerialized()>
    Public SetupMode As Boolean
    <NonSerialized()>
    Public ArduinoBGForm As ArduinoBGFormulär


    ''' <summary>
    ''' Sets default values and creates the hidden background form. The first loop also fills the
    ''' binary input arrays, relying on NumberOfBinInputs equalling NumberOfADInputs. The second
    ''' also fills the binary output arrays, relying on NumberOfBinOutputs equalling
    ''' NumberOfDAOutputs. If those counts ever differ, the loops must be split.
    ''' </summary>
    Public Sub New()

        Dim i As Integer
        MyPortsList = New List(Of String)
        ConfigurationSent = False
        ConfigurationRecieved = False
        SetupMode = True
        NumberOfADAverage = 5
        Decimals = 1
        ADUpdateRate = 1
        PeriodTime = 1000000
        ExecTime = 0
        MyTime = DateTime.Now
        PingSent = False
        PingReceived = False
        TimeOutValue = 10
        PingMaxResponceTime = 10
        ArduinoPortDescription = ""
        Connected = False
        InitDelay = 1500
        ServoRangeDefault = 180
        For i = 1 To NumberOfADInputs
            ADUsed(i) = 0
            ADUpdated(i) = False
            BinInUsed(i) = False
            BinInValue(i) = False
            ADFilterTime(i) = 1.2
            ' Str leaves a leading space for non-negative numbers, so channel 1 is named "pin A
            ' 0".
            ADComment(i) = "pin A" & Str(i - 1)
            ADValue(i) = 0
            BinInComment(i) = "Binär ingång"
        Next i

        For i = 1 To NumberOfDAOutputs
            DAUsed(i) = False
            DAComment(i) = "Analog utgång PWM"
            BinOutUsed(i) = False
            BinOutComment(i) = "Binär utgång"
            ServoUsed(i) = False
            ServoMinAngle(i) = 0
            ServoMaxAngle(i) = 180
            ' Same formula as CalcServoRange: (180 - 0) / 100 gives 1.8.
            ServoRange(i) = (ServoMaxAngle(i) - ServoMinAngle(i)) / 100
            ServoSignalOut(i) = 90
            ServoStatus(i) = 0
        Next i

        BGVisible = False
        ' Calling Show and then hiding the form creates its window without displaying it while
        ' BGVisible is False.
        ArduinoBGForm = New ArduinoBGFormulär
        ArduinoBGForm.Show()
        ArduinoBGForm.Visible = BGVisible

    End Sub
    ''' <summary>
    ''' Recomputes one channel's range as a hundredth of its angle span; call it after changing
    ''' ServoMinAngle or ServoMaxAngle. Example: 30 and 150 give 1.2. Channel must lie within the
    ''' arrays' bounds 0 to 3.
    ''' </summary>
    Public Sub CalcServoRange(ByVal Channel As Integer)
        ServoRange(Channel) = (ServoMaxAngle(Channel) - ServoMinAngle(Channel)) / 100

    End Sub
    ''' <summary>
    ''' Resets the AD, binary input and binary output usage flags before a new scan; DAUsed and
    ''' ServoUsed keep their values.
    ''' </summary>
    Public Sub ClearSetupArrays()
        Dim i As Integer

        For i = 1 To NumberOfADInputs
            ADUsed(i) = 0
            BinInUsed(i) = False
        Next i
        For i = 1 To NumberOfBinOutputs
            BinOutUsed(i) = False
        Next i

    End Sub

    ''' <summary>
    ''' Rebuilds the usage flags by clearing them, then marking each channel referenced by an AD,
    ''' PWM, binary input or binary output block in the top-level block list. Each AD block's FPar1
    ''' is copied into ADFilterTime for its channel. Channel numbers outside 1 to count set no flag.
    ''' </summary>
    Public Sub SearchBlockListForUsedShannelsAndADFilter()
        Dim SubBlockType As Integer
        Dim k As Integer
        Dim j As Integer
        Dim i As Integer
        Dim n As Integer

        ClearSetupArrays()
        For i = 1 To BlockLista.NumberOfBlocks
            j = BlockLista.Block(i).Btyp
            Select Case j
                Case Is = 77 ' ADMuxIn
                    n = BlockLista.Block(i).Ipar1
                    ' ADUsed gets the channel number, not 1: a block on channel 3 sets ADUsed(3) =
                    ' 3.
                    If (n > 0 And n < NumberOfADInputs + 1) Then ADUsed(n) = n
                    ADFilterTime(n) = BlockLista.Block(i).FPar1
                Case Is = 78 ' DPWMOut
                    n = BlockLista.Block(i).Ipar2
                    If (n > 0 And n < NumberOfDAOutputs + 1) Then DAUsed(n) = True
                Case Is = 79 ' BinIn
                    n = BlockLista.Block(i).Ipar1
                    If (n > 0 And n < NumberOfBinInputs + 1) Then BinInUsed(n) = True
                Case Is = 80  ' BinOut
                    n = BlockLista.Block(i).Ipar2
                    If (n > 0 And n < NumberOfBinOutputs + 1) Then BinOutUsed(n) = True
            End Select
        Next i
        ' Nu SUBDIAGRAMS
        For k = 1 To BlockLista.NumberOfSubs
            For i = 1 To BlockListaSubs(k).SubRoutineBlockList.NumberOfBlocks
                SubBlockType = BlockListaSubs(k).SubRoutineBlockList.Block(i).Btyp
                Select Case SubBlockType
                    Case Is = 77 ' ADMuxIn
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar1
                        If (n > 0 And n < NumberOfADInputs + 1) Then ADUsed(n) = n
                        ADFilterTime(n) = BlockListaSubs(k).SubRoutineBlockList.Block(i).FPar1
                    Case Is = 78 ' DPWMOut
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar2
                        If (n > 0 And n < NumberOfDAOutputs + 1) Then DAUsed(n) = True
                    Case Is = 79 ' BinIn
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar1
                        If (n > 0 And n < NumberOfBinInputs + 1) Then BinInUsed(n) = True
                    Case Is = 80  ' BinOut
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar2
                        If (n > 0 And n < NumberOfBinOutputs + 1) Then BinOutUsed(n) = True
                End Select
            Next i
        Next k

    End Sub
    Public Sub SetDAType()
        If DAUsed(1) = False Then
        ElseIf ServoUsed(1) = True Then
        Else
        End If
        If Not DAUsed(2) Then
        ElseIf ServoUsed(2) Then
        Else
        End If

    End Sub
    ''' <summary>
    ''' Works in the opposite direction to SearchBlockListForUsedShannelsAndADFilter: it writes
    ''' ADFilterTime back into each AD block's FPar1, so edited filter times reach the diagram. The
    ''' usage arrays are not cleared first, so flags are only added to the existing ones.
    ''' </summary>
    Public Sub SearchBlockListAndStoreADFilter()
        Dim SubBlockType As Integer
        Dim k As Integer
        Dim j As Integer
        Dim i As Integer
        Dim n As Integer

        For i = 1 To BlockLista.NumberOfBlocks
            j = BlockLista.Block(i).Btyp
            Select Case j
                Case Is = 77 ' ADMuxIn
                    n = BlockLista.Block(i).Ipar1
                    If (n > 0 And n < NumberOfADInputs + 1) Then ADUsed(n) = n
                    BlockLista.Block(i).FPar1 = ADFilterTime(n)
                Case Is = 78 ' DPWMOut
                    n = BlockLista.Block(i).Ipar2
                    If (n > 0 And n < NumberOfDAOutputs + 1) Then DAUsed(n) = True
                Case Is = 79 ' BinIn
                    n = BlockLista.Block(i).Ipar1
                    If (n > 0 And n < NumberOfBinInputs + 1) Then BinInUsed(n) = True
                Case Is = 80  ' BinOut
                    n = BlockLista.Block(i).Ipar2
                    If (n > 0 And n < NumberOfBinOutputs + 1) Then BinOutUsed(n) = True
            End Select
        Next i
        ' Nu SUBDIAGRAMS
        For k = 1 To BlockLista.NumberOfSubs
            For i = 1 To BlockListaSubs(k).SubRoutineBlockList.NumberOfBlocks
                SubBlockType = BlockListaSubs(k).SubRoutineBlockList.Block(i).Btyp
                Select Case SubBlockType
                    Case Is = 77 ' ADMuxIn
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar1
                        If (n > 0 And n < NumberOfADInputs + 1) Then ADUsed(n) = n
                        BlockListaSubs(k).SubRoutineBlockList.Block(i).FPar1 = ADFilterTime(n)
                    Case Is = 78 ' DPWMOut
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar2
                        If (n > 0 And n < NumberOfDAOutputs + 1) Then DAUsed(n) = True
                    Case Is = 79 ' BinIn
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar1
                        If (n > 0 And n < NumberOfBinInputs + 1) Then BinInUsed(n) = True
                    Case Is = 80  ' BinOut
                        n = BlockListaSubs(k).SubRoutineBlockList.Block(i).Ipar2
                        If (n > 0 And n < NumberOfBinOutputs + 1) Then BinOutUsed(n) = True
                End Select
            Next i
        Next k

    End Sub
    ''' <summary>
    ''' Queries the WMI class Win32_SerialPort and stores the Description of each port whose Status
    ''' is "OK" in PortDescriptionArray. The array grows one element at a time with ReDim Preserve,
    ''' in the order WMI returns the ports.
    ''' </summary>
    Public Sub GetComPortDescriptions()
        Dim pName As String = ""
        Dim index As Integer = 0
        Dim Mc As New ManagementClass("Win32_SerialPort")
        Dim Device_id, Describer, mv As ManagementObject
        Dim mcCol As ManagementObjectCollection
        mcCol = Mc.GetInstances

        For Each mv In mcCol
            ' Device_id and Describer both refer to the same object, mv.
            Device_id = mv
            Describer = mv
            If Device_id("Status").ToString = "OK" Then
                ReDim Preserve PortDescriptionArray(index)
                PortDescriptionArray(index) = Describer("Description").ToString
                pName = PortDescriptionArray(index)
                index += 1
            End If
        Next
        ReDim Preserve PortDescriptionArray(index - 1)
        mcCol.Dispose()
        Mc.Dispose()
    End Sub
    ''' <summary>
    ''' Dispatches each StartTimer tick by IO_Korttyp: 4 runs the standard sequence, 5 the special
    ''' one, and any other value does nothing.
    ''' </summary>
    Public Sub ArduinostartTimerTickHandler(ByVal sender As Object, ByVal e As EventArgs)
        If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
            ArduinoStandardStartSequence()
        End If
        If IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
            ArduinoSpecialStartSequence()
        End If
    End Sub

    ''' <summary>
    ''' Compares names after trimming, so " COM3 " matches "COM3".
    ''' </summary>
    Public Function CheckIfSelectedComportNameExists(ByVal ComportName As String) As Boolean
        ' Kollar om vald Comportnamn finns i datoren.
        Dim NoOfComports As Integer
        Dim i As Integer
        ' Count - 1 is the last index, so an empty port list gives -1 and an immediate False.
        NoOfComports = My.Computer.Ports.SerialPortNames.Count - 1
        If NoOfComports < 0 Then Return False
        For i = 0 To NoOfComports
            If Trim(ComportName) = Trim(My.Computer.Ports.SerialPortNames(i)) Then
                Return True
            End If
        Next i
        Return False
    End Function
    ''' <summary>
    ''' Uses the same matching as CheckIfSelectedComportNameExists but returns the position in
    ''' SerialPortNames, or -1. The special sequence stores that position in IndexOfSelectedComport.
    ''' </summary>
    Public Function GetIndexOfComportName(ByVal ComportName As String) As Integer
        ' kollar om vald Comportnamn finns i datoren.
        ' och returnerar Comportens index i My.Computer.Ports.SerialPortNames
        Dim NoOfComports As Integer
        Dim i As Integer
        NoOfComports = My.Computer.Ports.SerialPortNames.Count - 1
        If NoOfComports < 0 Then Return -1
        For i = 0 To NoOfComports
            If Trim(ComportName) = Trim(My.Computer.Ports.SerialPortNames(i)) Then
                Return i
            End If
        Next i
        Return -1
    End Function
    ''' <summary>
    ''' Refreshes PortDescriptionArray, then returns the index of the first description equal to the
    ''' trimmed argument, or -1 if none matches.
    ''' </summary>
    Public Function GetIndexOfComportDescription(ByVal ComportDescription As String) As Integer
        ' Anropar rutin som kollar om Arduino-kort finns i datoren och most bli vald Comport
        Dim NoOfComports As Integer
        Dim i As Integer
        GetComPortDescriptions()
        NoOfComports = PortDescriptionArray.Count
        NoOfComports = PortDescriptionArray.Count - 1
        If NoOfComports < 0 Then Return -1
        For i = 0 To NoOfComports
            If Trim(ComportDescription) = Trim(PortDescriptionArray(i)) Then
                Return i
            End If
        Next i
        Return -1
    End Function

End Class
