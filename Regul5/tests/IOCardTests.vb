' I/O cards behind the edition gate (the test sets BasicInfo.JALVELIN_PC): the main page with card
' type 3 runs the K8061 worker on the stand-in card (libk8061.so, a loopback), with type 4 the
' Arduino start sequence and with type 6 the Propeller start sequence against the simulated boards
' of stubs/devices (python3 on pseudo-terminals; mono runs with LD_PRELOAD=libptyserial.so).
' Each job: an analog output set by the block list comes back on the analog input A(2).
Imports System.Diagnostics

Public Class IOCardTests

    ' Set when a modal window came on another thread than the tests' (the UI thread).
    Private Shared ModalOffTheUIThread As Boolean

    ' Pumps messages until Done or the time is up; modal windows that open meanwhile are closed.
    Private Shared Function Pump(ByVal Done As Func(Of Boolean), ByVal Seconds As Integer) As Boolean
        Dim Start As Date = Now
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If f.Modal Then ModalOffTheUIThread = ModalOffTheUIThread Or f.InvokeRequired : f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                                   Next
                               End Sub
            t.Start()
            While Not Done() AndAlso (Now - Start).TotalSeconds < Seconds
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        End Using
        Return Done()
    End Function

    ' The shipped configuration, read as the main menu reads it.
    Private Shared Sub LoadConfiguration()
        BasicInfo.PMode = 0
        ConfigTests.LoadShipped()
    End Sub

    ' The shipped configuration, then card type Korttyp behind the gate and a block list that
    ' sends A(1) = 50 to analog output 1 (block OutTyp) and reads analog input 1 into A(2) (InTyp);
    ' PMode 0 shows the page without running it.
    Private Shared Function StartMainPage(ByVal Korttyp As Integer, ByVal OutTyp As Integer, ByVal InTyp As Integer, Optional ByVal PMode As Integer = 1) As HuvudFormulär
        LoadConfiguration()
        ConfigKorttyp = IOCommand.IO_Korttyp
        BasicInfo.JALVELIN_PC = True
        IOCommand.IO_Korttyp = Korttyp
        IOCommand.ShowIOStatusForm = (Korttyp = IOKorttyper.Velleman)
        IOCommand.Infotid = 0.2
        IOCommand.NbrOfADSamplesToAvg = 2
        IOCommand.Connected = False : IOCommand.ConnectFailed = False
        ReDim IOCommand.DAValuesPrev(4)     ' nothing sent to the card yet
        For n As Integer = 1 To ClassblockListor.BlocklistMax
            BlockLista.Block(n).Btyp = 0
        Next
        BlockLista.UpdateRateSetP = 10
        With BlockLista.Block(1) : .Btyp = OutTyp : .Ipar1 = 1 : .Ipar2 = 1 : End With
        With BlockLista.Block(2) : .Btyp = InTyp : .Ipar1 = 1 : .Ipar2 = 2 : End With
        A(1) = 50 : A(2) = 0
        BasicInfo.PMode = PMode
        Blocks.InitBlockList()
        Dim Huvud As HuvudFormulär = Global.Regul5.My.MyProject.Forms.HuvudFormulär
        Pump(Function()
                 Huvud.Show()
                 Return True
             End Function, 0)
        Return Huvud
    End Function

    Private Shared ConfigKorttyp As Integer

    Private Shared Sub StopMainPage(ByVal Huvud As HuvudFormulär)
        BGWorkerForm.BackgroundWorker1.CancelAsync()
        Pump(Function() Not BGWorkerForm.BackgroundWorker1.IsBusy, 5)
        Huvud.Close()
        BasicInfo.PMode = 0
        BasicInfo.JALVELIN_PC = False
        IOCommand.IO_Korttyp = ConfigKorttyp
    End Sub

    ' Starts a simulated board and returns it with the setting line it prints (NAME=value); Options
    ' go to the script after the link.
    Private Shared Function StartBoard(ByVal Script As String, ByVal Link As String, ByRef Setting As String, Optional ByVal Options As String = "") As Process
        Dim Dir As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(Dir.FullName, "stubs", "devices"))
            Dir = Dir.Parent
        End While
        Dim Info As New ProcessStartInfo("python3", IO.Path.Combine(Dir.FullName, "stubs", "devices", Script) & " --link " & Link & " " & Options)
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Dim Board As Process = Process.Start(Info)
        Setting = Board.StandardOutput.ReadLine()
        Dim Parts() As String = Setting.Split(New Char() {"="c}, 2)
        Environment.SetEnvironmentVariable(Parts(0), Parts(1))
        Return Board
    End Function

    Private Shared Sub StopBoard(ByVal Board As Process)
        Process.Start("kill", "-TERM " & Board.Id).WaitForExit()
        Board.WaitForExit(5000)
    End Sub

    <Fact>
    Public Sub K8061WorkerStartedByTheMainPageLoopsTheAnalogOutputBackAndShowsItsStatus()
        Dim Huvud As HuvudFormulär = StartMainPage(IOKorttyper.Velleman, 25, 24)
        Try
            Assert.True(BGWorkerForm.BackgroundWorker1.IsBusy)
            ' 50 % out: 50 * 2.56 * 0.76 + 48.7 = 146 on D/A 1, read back as 146 * 1023 / 255 = 585,
            ' which is 1.26 * 585 / 10.24 - 24.8 = 47.2 %.
            Assert.True(Pump(Function() Math.Abs(A(2) - 47.18) < 0.01, 10), "A(2) = " & A(2))
            Assert.Equal(146, IOCommand.DAValues(1))
            Assert.True(Pump(Function() K8061StatusForm.ADValueLabel(1).Text = " 585", 3))
            Assert.Equal(" 146", K8061StatusForm.DAValueLabel(1).Text)
            ' The card answers, so no contact warning is up.
            Assert.Null(Huvud.K8061ConnectPanel)
            ' The worker's calibration message came on the UI thread: two threads drawing at once
            ' crash Mono's X and GDI+ libraries.
            Assert.False(ModalOffTheUIThread)
        Finally
            StopMainPage(Huvud)
        End Try
    End Sub

    <Fact>
    Public Sub K8061InputsListedOutOfChannelOrderEachReadTheirOwnChannel()
        Dim Huvud As HuvudFormulär = StartMainPage(IOKorttyper.Velleman, 25, 24)
        Try
            ' Channel 2 listed first, into A(4), then channel 1 into A(2); A(3) = 20 goes out on D/A 2.
            With BlockLista.Block(2) : .Ipar1 = 2 : .Ipar2 = 4 : End With
            With BlockLista.Block(3) : .Btyp = 24 : .Ipar1 = 1 : .Ipar2 = 2 : End With
            With BlockLista.Block(4) : .Btyp = 25 : .Ipar1 = 3 : .Ipar2 = 2 : End With
            A(3) = 20
            Blocks.InitBlockList()
            K8061.ByggADLista()
            ' 20 % is 88 on D/A 2, read back as 353: 1.26 * 353 / 10.24 - 24.8 = 18.64 %.
            Assert.True(Pump(Function() Math.Abs(A(4) - 18.64) < 0.01 AndAlso Math.Abs(A(2) - 47.18) < 0.01, 10), "A(2) = " & A(2) & ", A(4) = " & A(4))
        Finally
            StopMainPage(Huvud)
        End Try
    End Sub

    <Fact>
    Public Sub K8061WithoutContactShowsTheConnectionWarningOnTheMainPage()
        LoadConfiguration()
        Dim Huvud As HuvudFormulär = Global.Regul5.My.MyProject.Forms.HuvudFormulär
        Huvud.PrevIOCommand = New ClassIOCommands(9)
        IOCommand.CardAddress = Huvud.PrevIOCommand.CardAddress
        IOCommand.Connected = False
        DecodeProgressInfo()
        Assert.NotNull(Huvud.K8061ConnectPanel)
        Assert.Equal("Problem med IO-Kort", CType(Huvud.K8061ConnectPanel.Controls(0), IOConnectFormulär).Text)
        ' The next report while still without contact keeps the same warning up.
        Dim Panel As Panel = Huvud.K8061ConnectPanel
        DecodeProgressInfo()
        Assert.Same(Panel, Huvud.K8061ConnectPanel)
        Assert.False(Panel.IsDisposed)
        ' The first report once the card answers takes it down.
        IOCommand.Connected = True : IOCommand.PowerGood = True
        DecodeProgressInfo()
        Assert.Null(Huvud.K8061ConnectPanel)
    End Sub

    <Fact>
    Public Sub ArduinoStatusPanelShowsTheValuesBelowTheMenuAndClosesWithStängOrTheMenu()
        Dim Huvud As HuvudFormulär = StartMainPage(IOKorttyper.Arduinokort, 78, 77, 0)
        Try
            Dim Status As ArduinoBGFormulär = Arduino.ArduinoBGForm
            Huvud.HjälpToolstripSubMenuItem(4).PerformClick()
            Status.myShowStringMethod("Ready")
            Status.myShowStringMethod("A2253")
            ' The label that gets the value is the one on show.
            Assert.Same(Status.ADValueLabel(2), Status.FilterGroupBox.GetChildAtPoint(Status.ADValueLabel(2).Location))
            Assert.Equal(" 25.3", Status.ADValueLabel(2).Text)
            Assert.True(Huvud.ArduinoPanel.Top >= Huvud.MenuStrip1.Bottom)
            Status.CloseButton.PerformClick()
            Assert.Null(Huvud.ArduinoPanel)
            Huvud.HjälpToolstripSubMenuItem(4).PerformClick()
            Assert.NotNull(Huvud.ArduinoPanel)
            Huvud.HjälpToolstripSubMenuItem(4).PerformClick()
            Assert.Null(Huvud.ArduinoPanel)
        Finally
            StopMainPage(Huvud)
        End Try
    End Sub

    ' In the main window as the main menu opens it (a modal dialog), the panel takes clicks: Stäng closes it and clears the mark.
    <Fact>
    Public Sub ArduinoStatusPanelInTheModalMainWindowClosesWithStäng()
        Dim Closed, Marked As Boolean
        Try
            ' The gate opens once the configuration is read, before the main window makes its menu.
            StartMenuTests.InMainWindow(Function(m)
                                            BasicInfo.JALVELIN_PC = True
                                            Return m.ConfigViewButton
                                        End Function,
                Sub(h)
                    ConfigKorttyp = IOCommand.IO_Korttyp
                    IOCommand.IO_Korttyp = IOKorttyper.Arduinokort
                    IOCommand.ShowIOStatusForm = False
                    h.HjälpToolstripSubMenuItem(4).PerformClick()
                    Arduino.ArduinoBGForm.CloseButton.PerformClick()
                    Closed = h.ArduinoPanel Is Nothing
                    Marked = h.HjälpToolstripSubMenuItem(4).Checked
                    IOCommand.IO_Korttyp = ConfigKorttyp
                    StartMenuTests.MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
                End Sub)
        Finally
            BasicInfo.JALVELIN_PC = False
        End Try
        Assert.True(Closed)
        Assert.False(Marked)
    End Sub

    ' Card type 4 with no Arduino object (the case the run-mode start checks for) still builds the page.
    <Fact>
    Public Sub MainPageWithArduinoCardButNoArduinoObjectIsBuilt()
        Dim Huvud As HuvudFormulär = StartMainPage(IOKorttyper.Arduinokort, 78, 77, 0)
        Dim Kort As ClassArduino = Arduino
        Try
            Arduino = Nothing
            HuvudformulärInitiateModule.InitiateMainPage()
        Finally
            Arduino = Kort
            StopMainPage(Huvud)
        End Try
    End Sub

    <Fact>
    Public Sub PropellerStatusPanelComesAndGoesWithTheMenu()
        Dim Huvud As HuvudFormulär = StartMainPage(IOKorttyper.Propeller, 78, 77, 0)
        Try
            PropBGSerialform = New Regul5.SimpleSerial.PropellerBGSerialForm
            Huvud.HjälpToolstripSubMenuItem(4).PerformClick()
            Assert.True(PropBGSerialform.Visible)
            Huvud.HjälpToolstripSubMenuItem(4).PerformClick()
            Assert.Null(Huvud.PropellerPanel)
            Assert.False(PropBGSerialform.Visible)
        Finally
            PropBGSerialform = Nothing
            StopMainPage(Huvud)
        End Try
    End Sub

    ' Types Text into the Propeller panel's send box, key by key, and presses "Send Data".
    Private Shared Sub SendFromPropellerPanel(ByVal Text As String)
        Dim Box As TextBox = CType(PropBGSerialform.Controls.Find("tbxSendData", True)(0), TextBox)
        For Each c As Char In Text
            Dim Key As New KeyPressEventArgs(c)
            StartMenuTests.Raise(Box, "OnKeyPress", Key)
            If Not Key.Handled Then Box.AppendText(c)
        Next
        StartMenuTests.Raise(PropBGSerialform.Controls.Find("btnSend", True)(0), "OnClick", EventArgs.Empty)
    End Sub

    ' On the connected board, a command typed into the panel and sent arrives once: output 3 to 25 %.
    <Fact>
    Public Sub PropellerPanelSendsATypedCommandOnce()
        Dim Setting As String = ""
        Dim Board As Process = StartBoard("propeller_sim.py", "/dev/ttyUSB11", Setting)
        Dim Huvud As HuvudFormulär = Nothing
        Try
            Huvud = StartMainPage(IOKorttyper.Propeller, 78, 77)
            Assert.True(Pump(Function() PropellerStartSequenceIndex = -1 AndAlso PropBGSerialform.SerialPort1.IsOpen, 20), "step " & PropellerStartSequenceIndex)
            Huvud.HjälpToolstripSubMenuItem(4).PerformClick()
            SendFromPropellerPanel("A3250E")
            Assert.True(Pump(Function() Arduino.ADValue(3) = 250, 5), "A3 = " & Arduino.ADValue(3))
        Finally
            If PropBGSerialform IsNot Nothing Then PropBGSerialform.SerialPort1.Close()
            PropBGSerialform = Nothing
            If Huvud IsNot Nothing Then StopMainPage(Huvud)
            StopBoard(Board)
        End Try
    End Sub

    ' With the port closed, "Send Data" sends nothing and keeps the typed command.
    <Fact>
    Public Sub PropellerPanelKeepsTheCommandWhileThePortIsClosed()
        Dim Huvud As HuvudFormulär = StartMainPage(IOKorttyper.Propeller, 78, 77, 0)
        Try
            PropBGSerialform = New Regul5.SimpleSerial.PropellerBGSerialForm
            Huvud.HjälpToolstripSubMenuItem(4).PerformClick()
            SendFromPropellerPanel("A3250E")
            Assert.Equal("A3250E", PropBGSerialform.Controls.Find("tbxSendData", True)(0).Text)
        Finally
            PropBGSerialform = Nothing
            StopMainPage(Huvud)
        End Try
    End Sub

    <Fact>
    Public Sub IOSetupShowsWhatTheArduinoCardSends()
        BasicInfo.JALVELIN_PC = True
        Dim Io As IO_Form = Global.Regul5.My.MyProject.Forms.IO_Form
        Try
            IOCommand.IO_Korttyp = IOKorttyper.Arduinokort
            Arduino = New ClassArduino
            Io.Show()
            For Each Line As String In {"ConfigReceived", "Ready", "B31", "W1234"}
                Arduino.ArduinoBGForm.myShowStringMethod(Line)
            Next
            Assert.True(Io.ConfigOKLabel.Visible)
            Assert.False(Arduino.SetupMode)
            Assert.Contains("True", Io.BinInStatusLabel(3).Text)
            Assert.Equal(" 1234", Io.ExecTimeLabel.Text)
        Finally
            Io.Close()
            BasicInfo.JALVELIN_PC = False
        End Try
    End Sub

    ' Card type 5 sends a binary value with a three-digit channel: it goes to B() only, with
    ' I/O-setup on screen too.
    <Fact>
    Public Sub IOSetupOnScreenCardType5BinaryLineSetsB()
        BasicInfo.JALVELIN_PC = True
        Dim Kort As Integer = IOCommand.IO_Korttyp
        Dim Io As IO_Form = Global.Regul5.My.MyProject.Forms.IO_Form
        Try
            IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50
            Arduino = New ClassArduino
            Arduino.SetupMode = False
            Io.Show()
            B(3) = False : B(111) = False
            Arduino.ArduinoBGForm.myShowStringMethod("B00310")
            Arduino.ArduinoBGForm.myShowStringMethod("B11110")
            Assert.True(B(3))
            Assert.True(B(111))
            Assert.False(Arduino.BinInValue(1))
        Finally
            Io.Close()
            IOCommand.IO_Korttyp = Kort
            BasicInfo.JALVELIN_PC = False
        End Try
    End Sub

    <Fact>
    Public Sub IOSetupListsThePortsAndSendsTheConfigurationToTheChosenBoard()
        Dim Setting As String = ""
        Dim Board As Process = StartBoard("arduino_sim.py", "/dev/ttyACM10", Setting)
        LoadConfiguration()
        BasicInfo.JALVELIN_PC = True
        IOCommand.IO_Korttyp = IOKorttyper.Arduinokort
        Dim Io As IO_Form = Global.Regul5.My.MyProject.Forms.IO_Form
        Try
            Io.Show()
            ' The user picks the board's entry, "/dev/ttyACM10 Arduino Uno".
            Io.cbxSerialPort.SelectedIndex = Io.cbxSerialPort.FindString("/dev/ttyACM10")
            StartMenuTests.Raise(Io.cbxSerialPort, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Equal("/dev/ttyACM10", Arduino.selPort)
            ' Sent twice: the second time the port is open already.
            For Each Send As Integer In {1, 2}
                Io.SendSetupButton.PerformClick()
                Assert.True(Pump(Function() Io.ConfigOKLabel.Visible, 5), "send " & Send)
            Next
            Assert.Contains("Ready", Io.txtSerialText.Text)
        Finally
            Arduino.ArduinoBGForm.CloseSerialPort()
            Io.Close()
            BasicInfo.JALVELIN_PC = False
            StopBoard(Board)
        End Try
    End Sub

    ' Binary input 1 and binary output 2 used: the setup marks input 1 (b1) and output 2 only (B2).
    <Fact>
    Public Sub IOSetupSendsTheUsedBinaryOutputsApartFromTheInputs()
        Dim Setting As String = ""
        Dim Board As Process = StartBoard("arduino_sim.py", "/dev/ttyACM11", Setting, "--trace")
        LoadConfiguration()
        Try
            Arduino.selPort = "/dev/ttyACM11"
            For n As Integer = 1 To 4 : Arduino.BinInUsed(n) = (n = 1) : Next
            Arduino.BinOutUsed(1) = False : Arduino.BinOutUsed(2) = True
            Arduino.ArduinoBGForm.OpenSerialPort()
            Arduino.ArduinoBGForm.SendSetup()
            Dim Lines As New List(Of String)
            Do
                Lines.Add(Board.StandardOutput.ReadLine())
            Loop Until Lines.Last() Is Nothing OrElse Lines.Last() = "C"
            Assert.Contains("b1", Lines)
            Assert.Contains("B2", Lines)
        Finally
            Arduino.ArduinoBGForm.CloseSerialPort()
            StopBoard(Board)
        End Try
    End Sub

    ' A board that is gone when a binary output or the reading is sent: nothing is sent, no error.
    <Fact>
    Public Sub ArduinoSendsToAMissingPortWithoutError()
        LoadConfiguration()
        Arduino.selPort = "/dev/ttyACM12"
        Arduino.ArduinoBGForm.SendBinaryOut(True, 1)
        Arduino.ArduinoBGForm.StartADReading()
        Assert.False(Arduino.ArduinoBGForm.SerialPort.IsOpen)
    End Sub

    ' The setup takes an analog input of a subroutine, with its filter time, like one of the main list.
    <Fact>
    Public Sub IOSetupTakesTheAnalogInputOfASubroutine()
        LoadConfiguration()
        For n As Integer = 1 To ClassblockListor.BlocklistMax
            BlockLista.Block(n).Btyp = 0
        Next
        BlockLista.NumberOfSubs = 1
        ReDim BlockListaSubs(1)
        BlockListaSubs(1) = New ClassBlocklistaSubroutines(1, "Sub1")
        BlockListaSubs(1).SubRoutineBlockList.NumberOfBlocks = 1
        With BlockListaSubs(1).SubRoutineBlockList.Block(1) : .Btyp = 77 : .Ipar1 = 3 : .Ipar2 = 2 : .FPar1 = 0.5 : End With
        Arduino = New ClassArduino
        Arduino.SearchBlockListForUsedShannelsAndADFilter()
        Assert.Equal(3, Arduino.ADUsed(3))
        Assert.Equal(0.5F, Arduino.ADFilterTime(3))
    End Sub

    <Fact>
    Public Sub IOSetupDetectsAndConnectsAPropellerFromAFreshStart()
        Dim Setting As String = ""
        Dim Board As Process = StartBoard("propeller_sim.py", "/dev/ttyUSB10", Setting)
        LoadConfiguration()
        BasicInfo.JALVELIN_PC = True
        IOCommand.IO_Korttyp = IOKorttyper.Propeller
        IOCommand.ShowIOStatusForm = False
        PropBGSerialform = Nothing
        Dim Io As IO_Form = Global.Regul5.My.MyProject.Forms.IO_Form
        Try
            Io.Show()
            ' Pressed twice: it detects the board, then connects it ("Anslut").
            Io.BeginInvoke(New MethodInvoker(AddressOf Io.SendSetupButton.PerformClick))
            Assert.True(Pump(Function() Arduino.selPort = "/dev/ttyUSB10", 10))
            Dim SerialFormShown As Boolean = False
            AddHandler PropBGSerialform.VisibleChanged, Sub() SerialFormShown = SerialFormShown Or PropBGSerialform.Visible
            Io.BeginInvoke(New MethodInvoker(AddressOf Io.SendSetupButton.PerformClick))
            Assert.True(Pump(Function() PropBGSerialform.SerialPort1.IsOpen, 10))
            ' I/O-setup shows the board's lines, and the serial form, not wanted on screen, never came
            ' up: shown and at once hidden, it stays over I/O-setup as an empty frame under a window manager.
            Assert.True(Pump(Function() Io.txtSerialText.Text.Contains("A1"), 5))
            Assert.False(SerialFormShown)
        Finally
            If PropBGSerialform IsNot Nothing Then PropBGSerialform.SerialPort1.Close()
            Io.Close()
            BasicInfo.JALVELIN_PC = False
            StopBoard(Board)
        End Try
    End Sub

    ' A board found on a port the system's port list doesn't name (a UART, /dev/ttyAMA*) is added to the list.
    <Fact>
    Public Sub IOSetupDetectsAPropellerOnAPortOutsideThePortList()
        Dim Setting As String = ""
        Dim Board As Process = StartBoard("propeller_sim.py", "/dev/ttyAMA10", Setting)
        LoadConfiguration()
        BasicInfo.JALVELIN_PC = True
        IOCommand.IO_Korttyp = IOKorttyper.Propeller
        Dim Io As IO_Form = Global.Regul5.My.MyProject.Forms.IO_Form
        Try
            Io.Show()
            Io.BeginInvoke(New MethodInvoker(AddressOf Io.SendSetupButton.PerformClick))
            Assert.True(Pump(Function() Arduino.selPort = "/dev/ttyAMA10", 10))
            Assert.Equal("/dev/ttyAMA10 Propeller", Io.cbxSerialPort.Text)
        Finally
            Io.Close()
            BasicInfo.JALVELIN_PC = False
            StopBoard(Board)
        End Try
    End Sub

    <Fact>
    Public Sub ArduinoStartSequenceConnectsToTheBoardAndItsInputsFollowTheOutputs()
        Dim Setting As String = ""
        Dim Board As Process = StartBoard("arduino_sim.py", "/dev/ttyACM9", Setting)
        Dim Huvud As HuvudFormulär = Nothing
        Try
            Assert.Equal("SERIALPORT_DESCRIPTIONS=/dev/ttyACM9=Arduino Uno", Setting)
            Huvud = StartMainPage(IOKorttyper.Arduinokort, 78, 77)
            Assert.Equal(0, ArduinoStartSequenceIndex)
            Assert.True(Pump(Function() Arduino.StartTimer Is Nothing, 20), "step " & ArduinoStartSequenceIndex)
            Assert.True(IOCommand.Connected)
            Assert.False(IOCommand.ConnectFailed)
            Assert.Equal("/dev/ttyACM9", Arduino.selPort)
            Assert.True(Huvud.BlockTimer.Enabled)
            ' 50 % out is PWM 146; the board reads it back as 1.26 * 585.6 / 10.24 - 24.8 = 47.3.
            Assert.True(Pump(Function() Math.Abs(A(2) - 47.3) < 0.2, 10), "A(2) = " & A(2))
        Finally
            If Arduino IsNot Nothing AndAlso Arduino.ArduinoBGForm.SerialPort.IsOpen Then Arduino.ArduinoBGForm.CloseSerialPort()
            If Huvud IsNot Nothing Then StopMainPage(Huvud)
            StopBoard(Board)
        End Try
    End Sub

    <Fact>
    Public Sub PropellerStartSequenceFindsTheBoardAndItsInputsFollowTheOutputs()
        Dim Setting As String = ""
        Dim Board As Process = StartBoard("propeller_sim.py", "/dev/ttyUSB9", Setting)
        Dim Huvud As HuvudFormulär = Nothing
        Try
            Huvud = StartMainPage(IOKorttyper.Propeller, 78, 77)
            Assert.True(Pump(Function() PropellerStartSequenceIndex = -1 AndAlso Huvud.BlockTimer.Enabled, 20), "step " & PropellerStartSequenceIndex)
            Assert.Equal("/dev/ttyUSB9", Arduino.selPort)
            Assert.True(PropBGSerialform.SerialPort1.IsOpen)
            ' 50 % out is sent as A1500E; the board answers A1501, 50.1 %.
            Assert.True(Pump(Function() Math.Abs(A(2) - 50.1) < 0.05, 10), "A(2) = " & A(2))
        Finally
            If PropBGSerialform IsNot Nothing Then PropBGSerialform.SerialPort1.Close()
            If Huvud IsNot Nothing Then StopMainPage(Huvud)
            StopBoard(Board)
        End Try
    End Sub
End Class
