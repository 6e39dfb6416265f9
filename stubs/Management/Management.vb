' Stand-in for the WMI classes of System.Management (Windows Management Instrumentation), which
' Mono does not implement. Only what Regul5 calls: ManagementClass("Win32_SerialPort").GetInstances and Dispose,
' one ManagementObject per serial port of the machine (in SerialPort.GetPortNames order) with the
' properties DeviceID, Status ("OK") and Description. The description is taken, in this order,
' from the setting SERIALPORT_DESCRIPTIONS (environment variable "port=description;..."; the
' simulated boards in stubs/devices print theirs), from the USB product name the kernel reports
' (/sys/class/tty/<name>/device/../product), or is the port's name.
Namespace System.Management

    Public Class ManagementClass
        Inherits ComponentModel.Component
        Private ReadOnly ClassName As String

        Public Sub New(ByVal path As String)
            ClassName = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim Instances As New List(Of ManagementObject)
            If ClassName <> "Win32_SerialPort" Then Throw New ManagementException("Invalid class " & ClassName)
            For Each PortName As String In System.IO.Ports.SerialPort.GetPortNames()
                Dim Port As New ManagementObject
                Port.Properties("DeviceID") = PortName
                Port.Properties("Status") = "OK"
                Port.Properties("Description") = PortDescription(PortName)
                Instances.Add(Port)
            Next
            Return New ManagementObjectCollection(Instances)
        End Function

        Private Shared Function PortDescription(ByVal PortName As String) As String
            Dim Setting As String = Environment.GetEnvironmentVariable("SERIALPORT_DESCRIPTIONS")
            If Setting IsNot Nothing Then
                For Each Entry As String In Setting.Split(";"c)
                    Dim Parts() As String = Entry.Split(New Char() {"="c}, 2)
                    If Parts.Length = 2 AndAlso Parts(0).Trim() = PortName Then Return Parts(1).Trim()
                Next
            End If
            Dim Product As String = "/sys/class/tty/" & IO.Path.GetFileName(PortName) & "/device/../product"
            If IO.File.Exists(Product) Then Return IO.File.ReadAllText(Product).Trim()
            Return IO.Path.GetFileName(PortName)
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                If Not Properties.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
                Return Properties(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject), IDisposable
        Private ReadOnly Items As List(Of ManagementObject)

        Friend Sub New(ByVal Objects As List(Of ManagementObject))
            Items = Objects
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class
End Namespace
