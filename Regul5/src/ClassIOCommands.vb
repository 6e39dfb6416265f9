''' <summary>
''' Marked Serializable, so all of its fields, including the nested structure, can be written out by
''' binary serialization.
''' </summary>
<Serializable()> Public Class ClassIOCommands
    <Serializable()> Public Structure StructAdBuffer
        Dim ADBuffer2() As Integer
        Dim ADUsed As Boolean
        Dim ADslope As Single
        Dim ADOffset As Single
        Dim DAslope As Single
        Dim ScaledDAslope As Single
        Dim DAOffset As Single
        Dim Average As Single
        Sub New(ByVal NmbrOfSamples As Integer)
            ' ReDim takes an upper bound, so NmbrOfSamples of 10 gives 11 elements, indexed 0 to
            ' 10.
            ReDim ADBuffer2(NmbrOfSamples)
            ADUsed = False
            ADslope = DefaultADSlope
            ADOffset = DefaultADOffset
            DAslope = DefaultDASlope
            ' With the default DA slope this gives 0.76 × 2.55 = 1.938.
            ScaledDAslope = DAslope * 2.55
            DAOffset = DefaultDAOffset
            Average = 0
        End Sub
    End Structure

    Public Const DefaultADSlope As Single = 1.26
    Public Const DefaultADOffset As Single = -24.8
    Public Const DefaultDASlope As Single = 0.76
    Public Const DefaultDAOffset As Single = 48.7

    ''' <summary>
    ''' The array holds 16 channels, 0 to 15; each element starts with default values (a Nothing
    ''' buffer and zero slopes) until a channel is assigned New StructAdBuffer(n).
    ''' </summary>
    Public ADDAChannelInfo(15) As StructAdBuffer
    Public ShowIOStatusForm As Boolean
    Public ShowPrestandaForm As Boolean
    Public CardAddress As Integer
    Public Initiated As Boolean
    Public PowerGood As Boolean
    Public Connected As Boolean
    Public PingInformed As Boolean
    Public ShowInfo As Boolean
    Public Started As Boolean
    Public ADAverage() As Single
    Public CounterStepSize As Single
    Public NumberOfADChannelsUsed As Integer
    Public BlockUpdRate As Integer
    Public NumberOfADSamples As Integer
    Public ADUsedList() As Integer
    Public DAValues() As Integer
    Public DAValuesPrev() As Integer

    Public BinByteOut As Integer
    Public BinByteOutPrev As Integer
    Public GoToSleep As Boolean
    Public Connecting As Boolean
    Public ConnectFailed As Boolean

    Public BaudRate() As Integer
    Public CommunicationSpeedIndex As Integer

    Public ManualComportSelectionUsed As Boolean
    Public ManualComportSelectedPortName As String
    Public WaitingForManualComportSelection As Boolean

    Public NumberOfUSBPorts As Integer
    Public PortNames() As String
    Public IO_Korttyp As Integer

    Public NbrOfADSamplesToAvg As Integer
    Public Infotid As Single
    Public OutputOff As Boolean
    ''' <summary>
    ''' With no As clause this field is of type Object.
    ''' </summary>
    Public StartTimerInterval

    ''' <summary>
    ''' Allocates the channel buffers (NmbrOfSamples samples each), the per-channel lists for
    ''' channels 1 to 8, the four D/A outputs and the serial speeds chosen by CommunicationSpeedIndex.
    ''' </summary>
    Public Sub New(ByVal NmbrOfSamples As Integer)
        For i As Integer = 0 To 15
            ADDAChannelInfo(i) = New StructAdBuffer(NmbrOfSamples)
        Next
        ReDim ADAverage(8)
        ReDim ADUsedList(8)
        ReDim DAValues(4)
        ReDim DAValuesPrev(4)
        BaudRate = New Integer() {300, 600, 1200, 2400, 4800, 9600, 14400, 19200, 28800, 38400, 57600, 115200}
        CommunicationSpeedIndex = 11
        ReDim PortNames(0)
        NumberOfADSamples = NmbrOfSamples
        NbrOfADSamplesToAvg = NmbrOfSamples
        Infotid = 2
    End Sub
End Class
