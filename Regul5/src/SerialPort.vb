''' <summary>
''' Stand-in for the DataReceived event of System.IO.Ports.SerialPort, which Mono's SerialPort
''' never raises. The serial forms of the I/O cards (ArduinoBGFormulär, PropellerBGSerialForm)
''' declare their ports as SerialPort, which names this class: it is the framework's port, and
''' while it is open a background thread raises DataReceived whenever received bytes wait to be
''' read, on that thread as the framework does.
''' </summary>
Public Class SerialPort
    Inherits System.IO.Ports.SerialPort
    Public Shadows Event DataReceived As System.IO.Ports.SerialDataReceivedEventHandler
    Private Watcher As System.Threading.Thread

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

    Public Shadows Sub Open()
        MyBase.Open()
        If Watcher Is Nothing OrElse Not Watcher.IsAlive Then
            Watcher = New System.Threading.Thread(AddressOf WatchForData)
            Watcher.IsBackground = True
            Watcher.Start()
        End If
    End Sub

    Private Sub WatchForData()
        Do While IsOpen
            Try
                If BytesToRead > 0 Then RaiseEvent DataReceived(Me, Nothing)
            Catch ex As Exception
            End Try
            System.Threading.Thread.Sleep(10)
        Loop
    End Sub
End Class
