Option Explicit On
Imports System.Threading
Imports System.IO.Ports
Imports System
Imports System.Runtime.InteropServices

Namespace SimpleSerial
Partial Public Class PropellerBGSerialForm

    'Inställning av Propeller
    Private RxString As String                  ' Data read from the serial port
    ''' <summary>
    ''' Running total of characters in received lines. DecodeSerialInMessage adds to it only while
    ''' IO_Form is visible, and nothing in this class resets it.
    ''' </summary>
    Public SerialInTotalCount As Long
    ''' <summary>
    ''' Signature of DisplayText, so that SerialPort1_DataReceived can hand each received line to
    ''' the UI thread through BeginInvoke.
    ''' </summary>
    Delegate Sub myMethodDelegate(ByVal [text] As String)

    ''' <summary>
    ''' Set by TerminateSerialPort. The next DataReceived event then closes the port on the serial
    ''' thread instead of reading, and clears the flag again.
    ''' </summary>
    Dim FlagTerminateSerialPort As Boolean = False

    ''' <summary>
    ''' Backing field for the shadowing Handle property. It stays zero unless something assigns
    ''' Handle.
    ''' </summary>
    Private m_Handle As IntPtr
    ''' <summary>
    ''' Fixed value passed as the window handle to InitPropellent in the constructor; the form's
    ''' real handle is not used there.
    ''' </summary>
    Public HandleFake As IntPtr = 20


#Region "SendMessage"

    <DllImport("user32.dll", EntryPoint:="FindWindowEx", SetLastError:=True, CallingConvention:=CallingConvention.StdCall)> _
    Private Shared Function FindWindowEx(ByVal hwndParent As IntPtr, ByVal hwndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr
    End Function

    ''' <summary>
    ''' Second FindWindowEx binding. It differs from the one above only in taking the window title
    ''' as an IntPtr, so VB picks between the two by argument type.
    ''' </summary>
    Public Declare Function FindWindowEx Lib "user32.dll" Alias "FindWindowEx" (ByVal parentHandle As IntPtr, ByVal childAfter As IntPtr, ByVal className As String, ByVal windowTitle As IntPtr) As IntPtr

    ''' <summary>
    ''' Returns the top-level window whose caption matches exactly, or zero. The result is passed
    ''' straight into SendMessage's Integer hWnd.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="FindWindow", CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function FindWindow(ByVal strClassName As String, ByVal strWindowName As String) As Integer
    End Function

    Public Const WM_SYSCOMMAND As Integer = &H112 'The WM_SYSCOMMAND is the *system command, ie minimize, maximize,  etc
    Public Const SC_CLOSE As Integer = &HF060 'This is the CLOSE command (terminate the task)

    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall)> _
    Private Shared Function SendMessage(ByVal hWnd As Integer, ByVal Msg As UInteger, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    End Function

#End Region

#Region "Propellent"

    ''' <summary>
    ''' InitPropellent must come before the other Propellent calls. The constructor makes it only
    ''' when at least one serial port exists.
    ''' </summary>
    <DllImport("Propellent.dll", EntryPoint:="InitPropellent", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub InitPropellent(ByVal winHandle As IntPtr, ByVal storePrefs As Boolean, ByVal regPath As String)
    End Sub

    ''' <summary>
    ''' Returns a pointer to an ANSI string that is read with Marshal.PtrToStringAnsi. DetectPort
    ''' and detectPropPort split that text at its first colon into a port name and a chip version.
    ''' </summary>
    <DllImport("Propellent.dll", EntryPoint:="GetPropellerVersion", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function GetPropellerVersion() As IntPtr
    End Function

    <DllImport("Propellent.dll", EntryPoint:="ShowEditPorts", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub ShowEditPorts()
    End Sub

    <DllImport("Propellent.dll", EntryPoint:="GetPorts", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function GetPorts() As IntPtr
    End Function

    <DllImport("Propellent.dll", EntryPoint:="GetSerialSearchRules", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Function GetSerialSearchRules() As IntPtr
    End Function

    <DllImport("Propellent.dll", EntryPoint:="SetGUIMode", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub SetGUIMode(ByVal mode As Integer)
    End Sub

    <DllImport("Propellent.dll", EntryPoint:="GetResetSignal", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub GetResetSignal()
    End Sub

    <DllImport("Propellent.dll", EntryPoint:="SetResetSignal", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub SetResetSignal()
    End Sub

    <DllImport("Propellent.dll", EntryPoint:="FinalizePropellent", CallingConvention:=CallingConvention.Cdecl)> _
    Public Shared Sub FinalizePropellent()
    End Sub

#End Region

    ''' <summary>
    ''' Shadows hides Form.Handle only for references typed as this class. Such code gets m_Handle,
    ''' while code holding the object as a Form or Control still sees the real window handle.
    ''' </summary>
    Public Shadows Property Handle() As IntPtr
        Get
            Return m_Handle
        End Get
        Set(ByVal value As IntPtr)
            m_Handle = value
        End Set
    End Property

    ''' <summary>
    ''' Runs on every close. An open port is closed before the Propellent library is finalized.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If SerialPort1.IsOpen Then
            SerialPort1.Close()
        End If
        FinalizePropellent()

    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Propeller Port with Speed Selection
        cbxSerialSpeed.Items.Add("115200")
        ' The list order matters, because SetComunicationSpeed selects by index; for example,
        ' index 2 gives "38400".
        cbxSerialSpeed.Items.Add("57600")
        cbxSerialSpeed.Items.Add("38400")
        cbxSerialSpeed.Items.Add("28800")
        cbxSerialSpeed.Items.Add("19200")
        cbxSerialSpeed.Items.Add("14400")
        cbxSerialSpeed.Items.Add("9600")
        cbxSerialSpeed.Items.Add("4800")
        cbxSerialSpeed.SelectedIndex = 0

        cbxParityBits.Items.Add("Even")
        cbxParityBits.Items.Add("Mark")
        cbxParityBits.Items.Add("None")
        cbxParityBits.Items.Add("Odd")
        cbxParityBits.Items.Add("Space")
        ' Index 2 in the list above is "None", so new connections default to no parity.
        cbxParityBits.SelectedIndex = 2

        cbxStopBits.Items.Add("None")
        cbxStopBits.Items.Add("1")
        cbxStopBits.Items.Add("1.5")
        cbxStopBits.Items.Add("2")
        ' Index 1 is "1", so one stop bit is the default.
        cbxStopBits.SelectedIndex = 1

        ' Initialize the serial port list
        Dim portNames() As String = SerialPort.GetPortNames()
        ' With no ports found, the port list stays empty and the Propellent library is not
        ' initialized. FormClosing still calls FinalizePropellent.
        If portNames.Length > 0 Then
            For Each s As String In portNames
                cbxSerialPort.Items.Add(s)
            Next s
            ' Preselects the first port the system reports, until detection picks the board's
            ' port.
            cbxSerialPort.SelectedIndex = 0

            InitPropellent(HandleFake, False, "")
            SetGUIMode(1)

        End If

    End Sub

#End Region

#Region "Form Load and Close Functions"

    Private recievedData As Queue(Of Byte) = New Queue(Of Byte)()
    ''' <summary>
    ''' Delegate instance reused for every BeginInvoke from the serial thread. DisplayText runs on
    ''' the UI thread.
    ''' </summary>
    Private myD1 As myMethodDelegate = New myMethodDelegate(AddressOf DisplayText)
    Private Sub displayBox(ByVal i As Object)
        ' The countdown starts at 10 for i = 0 and reaches 0 at i = 10. The caption must match the
        ' title StartPropCommunication searches for, or the box is never closed.
        MessageBox.Show("Väntar på att comporten skall svara, provar igen om " & (10 - Convert.ToInt32(i)).ToString & " Sekunder(s)", "Väntar på comporten....")
    End Sub
    Private Sub findWin()
        MessageBox.Show(FindWindow(vbNullString, "Waiting ...").ToString)
        Dim titlestring As String = "Waiting ..."
        Dim Win As Integer = FindWindow(vbNullString, titlestring)
        Dim aa As IntPtr = SendMessage(Win, WM_SYSCOMMAND, SC_CLOSE, 0)
        Thread.Sleep(1000)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through BeginInvoke, once per line read by ReadLine. The line is
    ''' decoded first, then echoed to this form and to IO_Form when they are visible. IO_Form is
    ''' echoed only while its txtSerialText pause flag is False.
    ''' </summary>
    Private Sub DisplayText(ByVal InMessage As String)

        DecodeSerialInMessage(InMessage)
        If Me.Visible = True Then
            tbxSerialData.AppendText(InMessage & vbCrLf)
        End If

        If IO_Form.Visible = True And IO_Form.txtSerialTextPausFlag = False Then
            IO_Form.txtSerialText.AppendText(InMessage & vbCrLf)
        End If

    End Sub

    Private Sub DecodeSerialInMessage(ByVal InMessage As String)

        Dim AnalogPortNumber As Integer
        Dim AnalogPortValue As Integer

        Dim FirstLetter As String

        If IO_Form.Visible = True Then
            ' Len counts only the text ReadLine returned, without the line terminator it removed.
            ' Str puts a leading space before the positive total.
            SerialInTotalCount = SerialInTotalCount + Len(InMessage)
            IO_Form.SeriallnTotalCountLabel.Text = Str(SerialInTotalCount)
            IO_Form.TeckenCountTimer.Enabled = True
        End If

        Try

            ' Only lines starting with "A" are acted on; any other first letter, or an empty line,
            ' falls through the Select.
            FirstLetter = Microsoft.VisualBasic.Left(InMessage, 1)

            Select Case FirstLetter
                Case "A"
                    ' One character after the "A" is the port number, so only ports 0 to 9 can be
                    ' addressed. For "A3512", port is 3 and value is 512, stored as ADValue(3) =
                    ' 512 with ADUpdated(3) set.
                    AnalogPortNumber = Mid(InMessage, 2, 1)
                    ' Mid with no length takes the rest of the line. A non-numeric port or value
                    ' makes the implicit conversion throw, and the empty Catch drops that line
                    ' without changing ADValue or ADUpdated.
                    AnalogPortValue = Mid(InMessage, 3)
                    RegModul.Arduino.ADValue(AnalogPortNumber) = AnalogPortValue
                    RegModul.Arduino.ADUpdated(AnalogPortNumber) = True
                    If IO_Form.Visible Then
                        IO_Form.ValueInTotalCount = IO_Form.ValueInTotalCount + 1
                    End If
            End Select

        Catch ex As Exception

        End Try

    End Sub

    ' Gemensam function att skriva till alla serieportar
    Public Sub serialPortWrite(ByVal lineToWrite As String)
        ' Convert the user's string into a byte array
        Dim newLine As Byte() = System.Text.Encoding.UTF8.GetBytes(lineToWrite)

        ' Make the byte array bigger so that it can fit a carriage return
        Dim newLineReturn As Byte() = New Byte(newLine.Length) {}

        ' New Byte(n) has n + 1 elements in VB. A 7-byte text such as "pin16=1" therefore gets an
        ' 8-byte array, and its last slot receives the carriage return below.
        Dim i As Integer = 0
        For Each singleByte As Byte In newLine
            newLineReturn(i) = singleByte
            i = i + 1
        Next singleByte

        ' Add the carriage returns to the newLineReturn byte array
        newLineReturn(i) = Convert.ToByte(13)

        ' Write the final byte array to the serial port
        SerialPort1.Write(newLineReturn, 0, newLineReturn.Length)

    End Sub

#End Region

#Region "COMPORT Propeller"
    'Inställning av COMPORT

    Private Sub detectPropPort()

        Dim portName As String

        ' Initialize the serial port list
        cbxSerialPort.Items.Clear()
        ' Every listed port is opened and closed once at 115200 baud. An Open that throws is not
        ' caught in this method and stops detection.
        Dim portNames() As String = SerialPort.GetPortNames()
        For Each portName In portNames
            cbxSerialPort.Items.Add(portName)
            ' Reset to the first item on every pass, so only the later match on the Propeller port
            ' changes the choice.
            cbxSerialPort.SelectedIndex = 0
            SerialPort1.PortName = portName
            SerialPort1.BaudRate = 115200
            SerialPort1.Encoding = System.Text.Encoding.ASCII
            SerialPort1.Open()
            SerialPort1.Close()
        Next portName

        Dim PropellerVersions As String
        Dim resultPtr As IntPtr = GetPropellerVersion()
        PropellerVersions = Marshal.PtrToStringAnsi(resultPtr)

        ' For a text such as "COM4 : 7" the colon is at index 5. The port becomes the first 4
        ' characters, "COM4", and the version is everything from index 7, "7".
        Dim colenPoint As Integer = PropellerVersions.IndexOf(":"c)

        If colenPoint > -1 Then
            Dim dataPortnr As String
            Dim dataChipVersion As String
            Dim selectedport As Integer

            ' Remove(colenPoint - 1) keeps the characters before the one that precedes the colon,
            ' dropping that character and everything after.
            dataPortnr = PropellerVersions.Remove(colenPoint - 1)
            dataChipVersion = PropellerVersions.Remove(0, colenPoint + 2)

            tbxPropPortFound.Text = dataPortnr
            tbxPropChipVersion.Text = dataChipVersion

            ' FindString returns the first item that starts with the port text, or -1 when none
            ' does.
            selectedport = cbxSerialPort.FindString(dataPortnr)
            cbxSerialPort.SelectedIndex = selectedport

        End If

    End Sub
#End Region

#Region "Buttons"


    Private Sub SimpleSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnClearText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearText.Click

        tbxSerialData.Text = ""

    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click

        ' Propeller. With the port closed nothing is sent and the text stays in the box.
        If SerialPort1.IsOpen = False Then Exit Sub
        serialPortWrite(tbxSendData.Text)
        tbxSendData.Text = ""

    End Sub

    Private Sub btnCopySerialDataTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopySerialDataTextBox.Click

        Clipboard.SetText(tbxSerialData.Text)

    End Sub

    Private Sub btnResetProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetProp.Click

    End Sub

    Private Sub btnDetectPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetectPort.Click

        DetectPort()

    End Sub

    ''' <summary>
    ''' Progress is recorded in PropellerStartSequenceIndex: 2 on entry, 3 when a board is found, 10
    ''' when none is. The connect button on IO_Form is enabled only on success, after selPort has
    ''' been set.
    ''' </summary>
    Public Sub DetectPort()

        PropellerStartSequenceIndex = 2

        RegModul.Arduino.selPort = ""

        ' The port is closed first, so the probe loop below can reassign PortName, which
        ' SerialPort refuses while open.
        SerialPort1.Close()
        IO_Form.SendSetupButton.Enabled = False

        ' Initialize the serial port list
        Dim portName As String

        ' Initialize the serial port list
        cbxSerialPort.Items.Clear()
        ' This form's list is cleared, but the found ports are added to IO_Form's list, which is
        ' not cleared here.
        Dim portNames() As String = SerialPort.GetPortNames()
        Try

            ' Any exception from Open or the property setters ends the whole loop. The version
            ' query still runs after the Catch.
            For Each portName In portNames
                IO_Form.cbxSerialPort.Items.Add(portName)
                IO_Form.cbxSerialPort.SelectedIndex = 0
                SerialPort1.PortName = portName
                SerialPort1.BaudRate = 115200
                SerialPort1.Encoding = System.Text.Encoding.ASCII
                SerialPort1.Open()
                SerialPort1.Close()
            Next portName
        Catch ex As Exception
        End Try
        Dim PropellerVersions As String
        Dim resultPtr As IntPtr = GetPropellerVersion()
        PropellerVersions = Marshal.PtrToStringAnsi(resultPtr)
        Dim colenPoint As Integer = PropellerVersions.IndexOf(":"c)

        If colenPoint > -1 Then

            Dim dataPortnr As String
            Dim dataChipVersion As String
            Dim selectedport As Integer
            dataPortnr = PropellerVersions.Remove(colenPoint - 1)
            dataChipVersion = PropellerVersions.Remove(0, colenPoint + 2)
            tbxPropPortFound.Text = dataPortnr
            tbxPropChipVersion.Text = dataChipVersion
            selectedport = IO_Form.cbxSerialPort.FindString(dataPortnr)
            ' A port the list doesn't hold (FindString gives -1) is added to it.
            If selectedport = -1 Then selectedport = IO_Form.cbxSerialPort.Items.Add(dataPortnr)
            IO_Form.cbxSerialPort.SelectedIndex = selectedport
            ' The matched or added entry is relabelled with " Propeller" after the port name.
            ' selPort keeps the bare name, which is what StartPropCommunication opens.
            IO_Form.cbxSerialPort.Items(selectedport) = dataPortnr + " " + "Propeller"

            ' ShowDialog blocks until the info form closes. Its second argument is
            ' IOCommand.Infotid times 1000, so an Infotid of 3 passes 3000.
            Dim newIOKortInfoFormulär As IOKortInfoFormulär = New IOKortInfoFormulär("Parallax Propeller detekterad på port " + dataPortnr + " . Mjukvara " + dataChipVersion, CLng(IOCommand.Infotid * 1000.0F), "Propeller I/O-kort")
            newIOKortInfoFormulär.ShowDialog()

            RegModul.Arduino.selPort = dataPortnr

            IO_Form.SendSetupButton.Text = "Anslut"
            IO_Form.SendSetupButton.Enabled = True
            PropellerStartSequenceIndex = 3

        Else

            Dim newIOKortInfoFormulär As IOKortInfoFormulär = New IOKortInfoFormulär("Hittar ingen comport med Parallax Propeller ansluten !", CLng(IOCommand.Infotid * 1000.0F), "Propeller I/O-kort")
            newIOKortInfoFormulär.ShowDialog()

            IO_Form.SendSetupButton.Enabled = False
            PropellerStartSequenceIndex = 10

        End If

    End Sub

    ''' <summary>
    ''' Index must be valid for the speed list, or setting SelectedIndex throws. The chosen text is
    ''' parsed back to an integer for BaudRate.
    ''' </summary>
    Public Sub SetComunicationSpeed(ByVal Index As Integer)

        cbxSerialSpeed.SelectedIndex = Index
        SerialPort1.BaudRate = Convert.ToInt32(cbxSerialSpeed.SelectedItem.ToString())

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        StartPropCommunication()

    End Sub

    ''' <summary>
    ''' Relies on DetectPort having stored a port in RegModul.Arduino.selPort. An empty name makes
    ''' the PortName setter throw. Sets PropellerStartSequenceIndex to 4 on entry, 5 once open and
    ''' 11 when every attempt fails.
    ''' </summary>
    Public Sub StartPropCommunication()

        Dim i As Integer
        Dim threadObjD As Thread
        Dim winresult As Integer

        PropellerStartSequenceIndex = 4

        SerialPort1.PortName = RegModul.Arduino.selPort
        ' The baud rate comes from IOCommand's table, not from cbxSerialSpeed, unless
        ' SetComunicationSpeed has set the port directly.
        SerialPort1.BaudRate = IOCommand.BaudRate(IOCommand.CommunicationSpeedIndex)

        ' A non-numeric data bits entry leaves the port's previous DataBits in place.
        If IsNumeric(tbxDataBits.Text) Then
            SerialPort1.DataBits = Convert.ToInt32(tbxDataBits.Text)
        End If

        ' Propeller
        Select Case cbxParityBits.SelectedItem.ToString()
            Case "Even"
                SerialPort1.Parity = Parity.Even
            Case "Mark"
                SerialPort1.Parity = Parity.Mark
            Case "None"
                SerialPort1.Parity = Parity.None
            Case "Odd"
                SerialPort1.Parity = Parity.Odd
            Case "Space"
                SerialPort1.Parity = Parity.Space
        End Select

        Select Case cbxStopBits.SelectedItem.ToString()
            Case "None"
                SerialPort1.StopBits = StopBits.None
            Case "1"
                SerialPort1.StopBits = StopBits.One
            Case "1.5"
                SerialPort1.StopBits = StopBits.OnePointFive
            Case "2"
                SerialPort1.StopBits = StopBits.Two
        End Select

        ' The window handle must exist before the port opens: the BeginInvoke in
        ' SerialPort1_DataReceived posts DisplayText to the UI thread through it.
        If Not IsHandleCreated Then CreateHandle()

        If SerialPort1.IsOpen = False Then
            ' Up to eleven attempts, i = 0 to 10. Each one shows a countdown box on its own
            ' thread, waits 500 ms, closes that box by its caption, tries Open, and pauses 100 ms
            ' when Open fails.
            For i = 0 To 10
                threadObjD = New Thread(New ParameterizedThreadStart(AddressOf displayBox))
                threadObjD.Start(i)
                System.Threading.Thread.Sleep(500)

                ' WM_SYSCOMMAND with SC_CLOSE closes the message box as its close button would. If
                ' the title is not found yet, winresult is zero and it is looked for again. The box's
                ' thread must end before this one goes on: two threads drawing windows at once
                ' crash Mono's X and GDI+ libraries.
                Do
                    winresult = FindWindow(vbNullString, "Väntar på comporten....")
                    Dim aa As IntPtr = SendMessage(winresult, WM_SYSCOMMAND, SC_CLOSE, 0)
                Loop Until threadObjD.Join(100)

                Try
                    ' Open failures are swallowed here; success is judged only by IsOpen on the
                    ' next line.
                    SerialPort1.Open()
                Catch ex As Exception

                End Try
                If SerialPort1.IsOpen = True Then Exit For

                Thread.Sleep(100)

            Next i

            If SerialPort1.IsOpen = False Then
                MessageBox.Show("Comporten kan inte öppnas !")
                PropellerStartSequenceIndex = 11
                Return
            End If
        Else
            SerialPort1.Open()
        End If

        If SerialPort1.IsOpen Then
            ' Change UI elements accordingly
            btnStart.Enabled = False
            btnDetectPort.Enabled = False
            btnStop.Enabled = True

            tbxSerialData.ReadOnly = False

            ' Shown only when the status form is wanted; the window handle, which the BeginInvoke
            ' in SerialPort1_DataReceived needs, is made above. A window shown and at once hidden
            ' again can stay on screen under a window manager, an empty frame never drawn.
            If IOCommand.ShowIOStatusForm Then Me.Show()

            PropellerStartSequenceIndex = 5

        End If

    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

        ' Undoes the button and text box states set by a successful StartPropCommunication.
        If SerialPort1.IsOpen = True Then

            SerialPort1.Close()

            ' Change UI elements accordingly
            btnStart.Enabled = True
            btnDetectPort.Enabled = True
            btnStop.Enabled = False

            tbxSerialData.ReadOnly = True

        End If

    End Sub

    Private Sub tbxSendData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbxSendData.KeyPress

        ' Typed characters only go into the box: btnSend sends the whole line, ended by a carriage
        ' return, once. Leaving Handled False lets the typed character appear in tbxSendData.
        e.Handled = False
    End Sub

    ''' <summary>
    ''' SerialPort raises this event on a worker thread, so all UI work goes through BeginInvoke.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        Dim inMsg As String

        If FlagTerminateSerialPort = False Then

            Try
                Do
                    ' ReadLine blocks until the port's NewLine text arrives. A timeout or a closed
                    ' port throws, and the empty Catch ends the read loop.
                    inMsg = SerialPort1.ReadLine()
                    ' BeginInvoke queues the lines for DisplayText in arrival order without
                    ' waiting, so a close of the port on the UI thread never waits on this thread
                    ' while it waits on the UI thread.
                    BeginInvoke(myD1, New Object() {inMsg})
                Loop While SerialPort1.BytesToRead <> 0
            Catch ex As Exception
            End Try
        Else
            ' The close happens here, on the serial thread, only when data next arrives after
            ' TerminateSerialPort. The loop waits until the port reports closed before the flag is
            ' cleared.
            SerialPort1.Close()
            Do
                Thread.Sleep(100)
            Loop Until SerialPort1.IsOpen = False
            FlagTerminateSerialPort = False
        End If

    End Sub

    ''' <summary>
    ''' The button is hidden in the designer. It pulses pins 16 to 23 up, back down, up and down
    ''' again. That is 29 pulses with a 100 ms sleep each, so the UI thread is blocked for about 2.9
    ''' seconds.
    ''' </summary>
    Private Sub button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click

        serialPortWrite("pin16=1")
        Thread.Sleep(100)
        serialPortWrite("pin16=0")
        serialPortWrite("pin17=1")
        Thread.Sleep(100)
        serialPortWrite("pin17=0")
        serialPortWrite("pin18=1")
        Thread.Sleep(100)
        serialPortWrite("pin18=0")
        serialPortWrite("pin19=1")
        Thread.Sleep(100)
        serialPortWrite("pin19=0")
        serialPortWrite("pin20=1")
        Thread.Sleep(100)
        serialPortWrite("pin20=0")
        serialPortWrite("pin21=1")
        Thread.Sleep(100)
        serialPortWrite("pin21=0")
        serialPortWrite("pin22=1")
        Thread.Sleep(100)
        serialPortWrite("pin22=0")
        serialPortWrite("pin23=1")
        Thread.Sleep(100)
        serialPortWrite("pin23=0")
        serialPortWrite("pin22=1")
        Thread.Sleep(100)
        serialPortWrite("pin22=0")
        serialPortWrite("pin21=1")
        Thread.Sleep(100)
        serialPortWrite("pin21=0")
        serialPortWrite("pin20=1")
        Thread.Sleep(100)
        serialPortWrite("pin20=0")
        serialPortWrite("pin19=1")
        Thread.Sleep(100)
        serialPortWrite("pin19=0")
        serialPortWrite("pin18=1")
        Thread.Sleep(100)
        serialPortWrite("pin18=0")
        serialPortWrite("pin17=1")
        Thread.Sleep(100)
        serialPortWrite("pin17=0")
        serialPortWrite("pin16=1")
        Thread.Sleep(100)
        serialPortWrite("pin16=0")
        serialPortWrite("pin17=1")
        Thread.Sleep(100)
        serialPortWrite("pin17=0")
        serialPortWrite("pin18=1")
        Thread.Sleep(100)
        serialPortWrite("pin18=0")
        serialPortWrite("pin19=1")
        Thread.Sleep(100)
        serialPortWrite("pin19=0")
        serialPortWrite("pin20=1")
        Thread.Sleep(100)
        serialPortWrite("pin20=0")
        serialPortWrite("pin21=1")
        Thread.Sleep(100)
        serialPortWrite("pin21=0")
        serialPortWrite("pin22=1")
        Thread.Sleep(100)
        serialPortWrite("pin22=0")
        serialPortWrite("pin23=1")
        Thread.Sleep(100)
        serialPortWrite("pin23=0")
        serialPortWrite("pin22=1")
        Thread.Sleep(100)
        serialPortWrite("pin22=0")
        serialPortWrite("pin21=1")
        Thread.Sleep(100)
        serialPortWrite("pin21=0")
        serialPortWrite("pin20=1")
        Thread.Sleep(100)
        serialPortWrite("pin20=0")
        serialPortWrite("pin19=1")
        Thread.Sleep(100)
        serialPortWrite("pin19=0")
        serialPortWrite("pin18=1")
        Thread.Sleep(100)
        serialPortWrite("pin18=0")
        serialPortWrite("pin17=1")
        Thread.Sleep(100)
        serialPortWrite("pin17=0")
        serialPortWrite("pin16=1")
        Thread.Sleep(100)
        serialPortWrite("pin16=0")

    End Sub

    Private Sub button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button4.Click

        ' The version query runs between SetGUIMode(3) and SetGUIMode(0), and the raw text is
        ' shown unparsed.
        SetGUIMode(3)
        Dim PropellerVersions As String
        Dim resultPtr As IntPtr = GetPropellerVersion()
        PropellerVersions = Marshal.PtrToStringAnsi(resultPtr)
        SetGUIMode(0)
        MessageBox.Show(PropellerVersions.ToString())

    End Sub


#End Region

    ''' <summary>
    ''' Sets the flag only; the port stays open until the next DataReceived event closes it.
    ''' </summary>
    Public Sub TerminateSerialPort()
        FlagTerminateSerialPort = True
    End Sub

End Class
End Namespace
