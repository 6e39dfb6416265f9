Imports System.Threading
Imports System.IO.Ports

Public Class ArduinoFormulär
    ''' <summary>
    ''' Raises DataReceived on a thread-pool thread, not the UI thread. SerialPort_DataReceived
    ''' handles it and must go through Invoke before touching any control.
    ''' </summary>
    Private WithEvents SerialPort As New System.IO.Ports.SerialPort
    ''' <summary>
    ''' Only RefreshPorts assigns this, so it holds the port chosen at the last refresh, not a later
    ''' pick in the combo box.
    ''' </summary>
    Dim selPort As String
    Delegate Sub myMethodDelegate(ByVal [text] As String)
    ''' <summary>
    ''' Wraps myShowStringMethod so the receive handler can hand text to the UI thread with Invoke.
    ''' </summary>
    Dim myD1 As New myMethodDelegate(AddressOf myShowStringMethod)

    Private Sub ConnectSerial()
        Try
            'sets the serial port's baudrate and portname
            SerialPort.BaudRate = 9600
            SerialPort.PortName = selPort
            'opens the serial port
            SerialPort.Open()
        Catch
            ' Any failure while setting the name or opening lands here; CloseSerialPort then
            ' detaches the receive handler and waits a second.
            CloseSerialPort()
        End Try
    End Sub
    Public Sub myShowStringMethod(ByVal myString As String)
        'This is the method wich WILL be called by the invoked thread.
        Dim strRvData As String
        ' Each of the characters !, ? and _ becomes a Swedish letter wherever it appears, so
        ' "m!tv?rde" is shown as "måtvärde".
        strRvData = myString.Replace("!", "å").Replace("?", "ä").Replace("_", "ö")
        txtSerialText.AppendText(strRvData)
    End Sub

    Public Sub SerialPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        Dim myString As String
        ' Returns only what is buffered right now, so one device reply can arrive over several
        ' events. Appending keeps the pieces joined in the text box.
        myString = SerialPort.ReadExisting()
        ' Invoke control
        Invoke(myD1, New Object() {myString})
    End Sub

    Private Sub RefreshPorts()
        'Clear the comboBox
        txtPort.Items.Clear()
        For Each sPort As String In My.Computer.Ports.SerialPortNames
            'Add item to the comboBox
            txtPort.Items.Add(sPort)
        Next

        If txtPort.Items.Count > 0 Then
            ' Picks the third port when at least three exist, otherwise the last one. With COM1
            ' and COM3, index Min(2, 1) = 1 selects COM3.
            txtPort.SelectedIndex = Math.Min(2, txtPort.Items.Count - 1)
            selPort = txtPort.Text

        End If
    End Sub
    Public Sub SPSetup()
        'Serial port parameters 
        On Error Resume Next
        ' Closes first because SerialPort will not accept a new PortName while it is open.
        If SerialPort.IsOpen Then CloseSerialPort()
        SerialPort.PortName = txtPort.Text
        SerialPort.BaudRate = 9600
        SerialPort.DataBits = 8
        SerialPort.StopBits = IO.Ports.StopBits.One
        SerialPort.Handshake = IO.Ports.Handshake.None
        SerialPort.Parity = IO.Ports.Parity.None
        SerialPort.Open()
    End Sub

    Private Sub BtnEchoSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEchoSend.Click
        If SerialPort.IsOpen = True Then
            ' Trim strips only spaces, so the line feed that ends every command is kept.
            SerialPort.Write(Trim("E" & (vbLf)))
        Else
            SPSetup()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("E" & (vbLf)))

        End If
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If SerialPort.IsOpen = True Then
            ' Commands are one letter, then the box text, then a line feed, for example "T5000000"
            ' plus LF.
            SerialPort.Write(Trim("T" & txtSendData.Text & (vbLf)))
        Else
            SPSetup()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("T" & txtSendData.Text & (vbLf)))

        End If
    End Sub

    Private Sub BtnNAvgSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNAvgSend.Click
        If SerialPort.IsOpen = True Then
            SerialPort.Write(Trim("A" & txtNAvgSendData.Text & (vbLf)))
        Else
            SPSetup()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("A" & txtNAvgSendData.Text & (vbLf)))

        End If
    End Sub

    Private Sub BtnAfltSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAfltSend.Click
        If SerialPort.IsOpen = True Then
            SerialPort.Write(Trim("F" & txtAfltSendData.Text & (vbLf)))
        Else
            SPSetup()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("F" & txtAfltSendData.Text & (vbLf)))

        End If
    End Sub
    

    Private Sub BtnDecimalsSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDecimalsSend.Click
        If SerialPort.IsOpen = True Then
            SerialPort.Write(Trim("D" & txtDecimalsSendData.Text & (vbLf)))
        Else
            SPSetup()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("D" & txtDecimalsSendData.Text & (vbLf)))

        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtSerialText.Text = String.Empty
    End Sub

    Private Sub btnRefreshPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshPorts.Click
        RefreshPorts()
    End Sub


    Private Sub BtnADUsedSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnADUsedSend.Click
        If SerialPort.IsOpen = True Then
            ' With the default text this sends "U21" plus LF. Spaces typed in the box stay,
            ' because they sit before the line feed.
            SerialPort.Write(Trim("U" & txtADUsedSendData.Text & (vbLf)))
        Else
            SPSetup()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("U" & txtADUsedSendData.Text & (vbLf)))

        End If
    End Sub

    ''' <summary>
    ''' Nothing runs at startup, so the port list stays empty until Uppdatera is clicked.
    ''' </summary>
    Private Sub ArduinoFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
       
    End Sub

    Public Sub CloseSerialPort()
        ' Detaching the handler first stops further DataReceived events from reaching the form.
        ' The sleep that follows blocks the calling thread for one second before Close.
        RemoveHandler SerialPort.DataReceived, AddressOf SerialPort_DataReceived
        Thread.Sleep(1000)
        If SerialPort.IsOpen Then
            SerialPort.Close()
        End If
    End Sub
End Class
