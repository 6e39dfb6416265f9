Imports System
Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Management

Module ArduinoModule
    ''' <summary>
    ''' Shared by both start sequences, so each step can build and show its own modal message. Each
    ''' new message replaces the previous instance.
    ''' </summary>
    Dim ArduinoInfoForm As IOKortInfoFormulär
    ''' <summary>
    ''' Current step of the connection state machine, which runs one step per timer tick. The value
    ''' -1 matches no Case, so ticks do nothing until the index is set to 0.
    ''' </summary>
    Public ArduinoStartSequenceIndex As Integer = -1
    ''' <summary>
    ''' Number of the last regulator found by GetNextType4Regulator. The next search starts one
    ''' above it, and writing 0 restarts the search at regulator 1.
    ''' </summary>
    Private RegCounter As Integer = 0
    ''' <summary>
    ''' Starts the connection sequence at step 0, stepped by a new StartTimer every InitDelay ms,
    ''' unless the card is connected or a sequence is already running.
    ''' </summary>
    Public Sub StartArduinoStartSequence()
        If Arduino.StartTimer IsNot Nothing Or IOCommand.Connected Then Exit Sub
        ArduinoStartSequenceIndex = 0
        Arduino.StartTimer = New Timer
        Arduino.StartTimer.Interval = Arduino.InitDelay
        AddHandler Arduino.StartTimer.Tick, AddressOf Arduino.ArduinostartTimerTickHandler
        Arduino.StartTimer.Enabled = True
    End Sub
    ''' <summary>
    ''' Connection sequence run on each StartTimer tick when IO_Korttyp is 4. It checks for ports,
    ''' opens the selected port, pings the card, sends the channel setup, waits for confirmation,
    ''' then marks the connection up and starts AD reading. Each wait step compares
    ''' BasicInfo.GångTid with PingMaxResponceTime; once the limit is passed it sets ConnectFailed,
    ''' shows a message and stops StartTimer.
    ''' </summary>
    Public Sub ArduinoStandardStartSequence()
        ' Once either flag is set the sequence has ended, so later ticks return here at once.
        If IOCommand.Connected Or IOCommand.ConnectFailed Then
            Exit Sub
        End If
        Blocks.FlashIOInfoWaitToolStripMenuItem()
        Select Case ArduinoStartSequenceIndex
            Case 0
                IOCommand.Connecting = True
                Blocks.AddMenuStripIOInfoWait()
                Arduino.SetupMode = True
                ' An empty selPort means no port has been chosen yet, so the WMI descriptions are
                ' read to see whether any serial port exists.
                If Arduino.selPort = "" Then Arduino.GetComPortDescriptions()
                ' PortDescriptionArray starts as an empty array, so Count stays 0 unless
                ' GetComPortDescriptions found a port with status OK.
                If Arduino.PortDescriptionArray.Count = 0 Then
                    IOCommand.ConnectFailed = True
                    ArduinoStartSequenceIndex = 7
                    ArduinoInfoForm = New IOKortInfoFormulär("Hittar inga Comportar i datorn !", IOCommand.Infotid * 1000, "Arduino I/O-kort")
                    ArduinoInfoForm.ShowDialog()
                    Blocks.AddMenuStripIOInfoFailed()
                    Arduino.StartTimer.Enabled = False
                    Arduino.StartTimer = Nothing
                    IOCommand.ConnectFailed = True

                    ArduinoStartSequenceIndex = 7

                End If
                ArduinoStartSequenceIndex = 1

            Case 1
                Blocks.FlashIOInfoWaitToolStripMenuItem()
                ' The port is opened only when the background form exists and a port name is set.
                ' After OpenSerialPort the step exits, so the next tick re-enters this Case and
                ' finds the port open.
                If Arduino IsNot Nothing Then
                    If Arduino.ArduinoBGForm IsNot Nothing Then
                        Arduino.ArduinoBGForm.ReadPortNames()
                        ' Comparing with "" is true for any non-empty string, so this tests that a
                        ' port is selected.
                        If Arduino.selPort > "" Then
                            If Not Arduino.ArduinoBGForm.SerialPort.IsOpen Then
                                Arduino.ArduinoBGForm.OpenSerialPort()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Reached when the port is already open or when no port is chosen. Passing
                ' PingMaxResponceTime (10 by default in ClassArduino) ends the sequence as failed.
                If BasicInfo.GångTid > Arduino.PingMaxResponceTime Then
                    IOCommand.ConnectFailed = True
                    ArduinoStartSequenceIndex = 7
                    ArduinoInfoForm = New IOKortInfoFormulär("Timeout. Arduino I/O-kort går inte att ansluta till port " & Arduino.selPort,
                                                           IOCommand.Infotid * 1000, "Arduino I/O-kort")
                    ArduinoInfoForm.ShowDialog()
                    Blocks.AddMenuStripIOInfoFailed()
                    Arduino.StartTimer.Enabled = False
                    Arduino.StartTimer = Nothing
                    IOCommand.ConnectFailed = True
                    Exit Sub
                End If
                If Arduino.selPort > "" Then
                    ArduinoStartSequenceIndex = 2
                End If

            Case 2
                ' PingSent prevents a second ping if this step runs again.
                If Not Arduino.PingSent Then Arduino.ArduinoBGForm.Ping()
                ArduinoStartSequenceIndex = 3

            Case 3
                ' The timeout test below runs in the same tick, so a reply that arrives after the
                ' limit is passed still ends as failure because the index is overwritten with 7.
                If Arduino.PingReceived Then ArduinoStartSequenceIndex = 4
                If BasicInfo.GångTid > Arduino.PingMaxResponceTime Then
                    IOCommand.ConnectFailed = True
                    ArduinoStartSequenceIndex = 7
                    ArduinoInfoForm = New IOKortInfoFormulär("Timeout. Arduino I/O-kort på port " & Arduino.selPort &
                                                             " svarar inte på 'Ping-kommando'",
                                                             IOCommand.Infotid * 1000, "Arduino I/O-kort")
                    ArduinoInfoForm.ShowDialog()
                    Arduino.StartTimer.Enabled = False
                    Arduino.StartTimer = Nothing
                    Blocks.AddMenuStripIOInfoFailed()
                    Exit Sub
                End If

            Case 4
                ' Used channels and AD filter times are collected from the diagram before
                ' SendSetup transmits them to the card.
                Arduino.SearchBlockListForUsedShannelsAndADFilter()
                Arduino.SetDAType()
                Arduino.ArduinoBGForm.SendSetup()
                ArduinoStartSequenceIndex = 5
                Exit Sub

            Case 5
                If Arduino.ConfigurationRecieved Then ArduinoStartSequenceIndex = 6
                If BasicInfo.GångTid > Arduino.PingMaxResponceTime Then
                    IOCommand.ConnectFailed = True
                    ArduinoStartSequenceIndex = 7
                    ArduinoInfoForm = New IOKortInfoFormulär("Timeout. Konfigurering gick inte skicka till Arduino I/O-kort",
                                                             IOCommand.Infotid * 1000, "Arduino I/O-kort")
                    ArduinoInfoForm.ShowDialog()
                    Blocks.AddMenuStripIOInfoFailed()
                    Arduino.StartTimer.Enabled = False
                    Arduino.StartTimer = Nothing
                    Exit Sub
                End If

            Case 6
                ' The index is set to 7 before the modal message, so the following tick completes
                ' the connection in Case 7.
                ArduinoStartSequenceIndex = 7

                ArduinoInfoForm = New IOKortInfoFormulär("Arduino I/O-kort anslutet till port " & Arduino.selPort,
                                                         IOCommand.Infotid * 1000, "Arduino I/O-kort")
                ArduinoInfoForm.ShowDialog()
                Exit Sub

            Case 7
                If IOCommand.ConnectFailed = False Then
                    Blocks.RemoveMenuStripIOInfoWait()
                    IOCommand.Connecting = False
                    IOCommand.Connected = True
                    Arduino.Connected = True
                    Arduino.SetupMode = False
                    Arduino.ServoStatus(1) = 0
                    Arduino.ServoStatus(2) = 0
                    Arduino.ArduinoBGForm.StartADReading()
                    ' StartTimer is stopped and dropped, so no further sequence ticks run.
                    Arduino.StartTimer.Enabled = False
                    Arduino.StartTimer = Nothing
                Else
                    Blocks.AddMenuStripIOInfoFailed()
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Connection sequence for IO_Korttyp 5. It picks a port by a WMI description equal to
    ''' "Arduino", by the manually entered port name, or through a dialog, opens it, then goes
    ''' straight from step 1 to step 6 with no ping or setup exchange. When SendPIDToCard is set,
    ''' the last step starts sending the PID values of each regulator with RegTyp 4, one per
    ''' StartTimerSpecial tick.
    ''' </summary>
    Public Sub ArduinoSpecialStartSequence()
        If IOCommand.Connected Or IOCommand.ConnectFailed Then
            Exit Sub
        End If
        Blocks.FlashIOInfoWaitToolStripMenuItem()
        Select Case ArduinoStartSequenceIndex
            Case 0
                IOCommand.Connecting = True
                Blocks.AddMenuStripIOInfoWait()
                Arduino.SetupMode = False
                If Arduino.selPort = "" Then
                    Arduino.GetComPortDescriptions()
                    If Not IsNothing(Arduino.ArduinoBGForm) Then
                        Arduino.ArduinoBGForm.ReadPortNames()
                    End If
                End If

                If IOCommand.NumberOfUSBPorts = 0 Then
                    IOCommand.ConnectFailed = True
                    ArduinoStartSequenceIndex = 7
                    ArduinoInfoForm = New IOKortInfoFormulär("Hittar inga Comportar i datorn !", IOCommand.Infotid * 1000, "I/O-kort")
                    ArduinoInfoForm.ShowDialog()
                    Blocks.AddMenuStripIOInfoFailed()
                    Arduino.StartTimer.Enabled = False
                    Arduino.StartTimer = Nothing
                    IOCommand.ConnectFailed = True
                    ArduinoStartSequenceIndex = 7
                Else
                    Arduino.GetComPortDescriptions()
                    ' GetIndexOfComportDescription refreshes the descriptions and needs the whole
                    ' trimmed description to equal "Arduino"; a longer description that only
                    ' contains the word does not match.
                    If Arduino.GetIndexOfComportDescription("Arduino") >= 0 Then
                        Arduino.IndexOfSelectedComport = Arduino.GetIndexOfComportDescription("Arduino")
                        Arduino.ArduinoPortDescriptionFound = True
                    Else
                        Arduino.ArduinoPortDescriptionFound = False
                        ' Without a matching description, the manual port name is used if it
                        ' exists among SerialPortNames; otherwise the user picks a port in a
                        ' dialog.
                        If IOCommand.ManualComportSelectedPortName > "" Then
                            If Arduino.CheckIfSelectedComportNameExists(IOCommand.ManualComportSelectedPortName) Then
                                Arduino.selPort = Trim(IOCommand.ManualComportSelectedPortName)
                                If Arduino.CheckIfSelectedComportNameExists(Arduino.selPort) Then
                                    Arduino.IndexOfSelectedComport = Arduino.GetIndexOfComportName(Arduino.selPort)
                                End If
                            Else
                                LetUserSelectComport()
                            End If

                        Else
                            LetUserSelectComport()
                        End If

                    End If
                End If
                ' IndexOfSelectedComport holds -1 until a port is found, so step 0 repeats until a
                ' valid index is set.
                If Arduino.IndexOfSelectedComport >= 0 Then
                    ArduinoStartSequenceIndex = 1
                End If

            Case 1
                Blocks.FlashIOInfoWaitToolStripMenuItem()
                If Arduino IsNot Nothing Then
                    If Arduino.ArduinoBGForm IsNot Nothing Then
                        If Arduino.IndexOfSelectedComport = -1 Then Arduino.ArduinoBGForm.ReadPortNames()
                        If Arduino.selPort > "" Then
                            If Not Arduino.ArduinoBGForm.SerialPort.IsOpen Then
                                Arduino.ArduinoBGForm.OpenSerialPort()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                If BasicInfo.GångTid > Arduino.PingMaxResponceTime Then
                    IOCommand.ConnectFailed = True
                    ArduinoStartSequenceIndex = 7
                    If Arduino.ArduinoPortDescriptionFound Then
                        ArduinoInfoForm = New IOKortInfoFormulär("Timeout. Arduino I/O-kort går inte att ansluta till port " & Arduino.selPort,
                                                   IOCommand.Infotid * 1000, "Arduino I/O-kort")
                    Else
                        ArduinoInfoForm = New IOKortInfoFormulär("Timeout. I/O-kortet går inte att ansluta till port " & Arduino.selPort,
                                                   IOCommand.Infotid * 1000, "I/O-kort")
                    End If
                    ArduinoInfoForm.ShowDialog()
                    Blocks.AddMenuStripIOInfoFailed()
                    Arduino.StartTimer.Enabled = False
                    Arduino.StartTimer = Nothing
                    IOCommand.ConnectFailed = True

                    Exit Sub
                End If
                If Arduino.selPort > "" Then
                    ArduinoStartSequenceIndex = 6
                End If

            Case 6
                ArduinoStartSequenceIndex = 7
                If Arduino.ArduinoPortDescriptionFound Then
                    ArduinoInfoForm = New IOKortInfoFormulär("Arduino I/O-kort anslutet till port " & Arduino.selPort,
                                                             IOCommand.Infotid * 1000, "Arduino I/O-kort")
                Else
                    ArduinoInfoForm = New IOKortInfoFormulär("I/O-kortet anslutet till port " & Arduino.selPort,
                                                            IOCommand.Infotid * 1000, "I/O-kort")
                End If
                ' Resetting RegCounter makes the scan in Case 7 start from regulator 1.
                RegCounter = 0
                ArduinoInfoForm.ShowDialog()
                Exit Sub

            Case 7
                If IOCommand.ConnectFailed = False Then
                    Blocks.RemoveMenuStripIOInfoWait()
                    IOCommand.Connecting = False
                    IOCommand.Connected = True
                    Arduino.Connected = True
                    If Arduino.ArduinoBGForm IsNot Nothing Then
                        If Arduino.SendPIDToCard = True Then
                            ' This call only tests whether any regulator has RegTyp 4, but it
                            ' advances RegCounter. SendType4PIDValuesToArduino resets it to 0, so
                            ' sending starts at the lowest such regulator.
                            Dim RegNumber As Integer = GetNextType4Regulator()
                            If RegNumber > 0 Then
                                If IsNothing(Arduino.StartTimerSpecial) Then
                                    Arduino.StartTimerSpecial = New Timer
                                    ' StartTimer keeps running at five times its interval; for
                                    ' example, 200 ms becomes 1000 ms.
                                    Arduino.StartTimer.Interval = Arduino.StartTimer.Interval * 5
                                    SendType4PIDValuesToArduino()
                                End If
                            End If
                        End If
                    End If
                    ' StartTimer is dropped here only when no PID transfer was started.
                    If IsNothing(Arduino.StartTimerSpecial) Then
                        Arduino.StartTimer.Enabled = False
                        Arduino.StartTimer = Nothing
                    End If
                Else
                    Blocks.AddMenuStripIOInfoFailed()
                End If

            Case 8
                ' Sets Connected so the guard at the top stops later ticks, stops StartTimer and
                ' shows the failed menu entry together with the abort message.
                Blocks.RemoveMenuStripIOInfoWait()
                IOCommand.Connecting = False
                IOCommand.Connected = True
                Arduino.StartTimer.Enabled = False
                Arduino.StartTimer = Nothing
                Blocks.AddMenuStripIOInfoFailed()
                ArduinoInfoForm = New IOKortInfoFormulär("Anslutning av Comport till I/O-kortet avbruten av användaren." & Arduino.selPort, IOCommand.Infotid * 1000, "I/O-kort")
                ArduinoInfoForm.ShowDialog()
                Exit Sub

        End Select

    End Sub
    ''' <summary>
    ''' Scans Reg.Regulator from RegCounter + 1 up to 8 for RegTyp 4. It returns the first match and
    ''' stores it in RegCounter, or returns 0 and leaves RegCounter unchanged. Example: with
    ''' regulators 2 and 5 of type 4 and RegCounter 0, successive calls return 2, 5, then 0.
    ''' </summary>
    Private Function GetNextType4Regulator() As Integer
        Dim i As Integer
        Dim Found As Boolean
        i = RegCounter
        Found = False
        For i = i + 1 To 8
            If Reg.Regulator(i).RegTyp = 4 Then
                Found = True
                Exit For
            End If
        Next i
        If Found = False Then Return 0
        ' Stored only on a match; after a loop that finds nothing, i would be 9.
        RegCounter = i
        Return i

    End Function
    ''' <summary>
    ''' Starts the PID transfer: StartTimerSpecial gets a 5000 ms interval and RegCounter restarts
    ''' at 0, so the first send is the lowest regulator with RegTyp 4. Both StartTimer and
    ''' StartTimerSpecial must exist when this is called.
    ''' </summary>
    Public Sub SendType4PIDValuesToArduino()
        Arduino.StartTimerSpecial.Interval = 5000
        RegCounter = 0
        AddHandler Arduino.StartTimerSpecial.Tick, AddressOf ArduinostartTimerSpecialTickHandler
        Arduino.StartTimerSpecial.Enabled = True
    End Sub
    ''' <summary>
    ''' Each call sends the PID values of the next regulator with RegTyp 4 and shows its number on
    ''' Label5. When GetNextType4Regulator returns 0, StartTimerSpecial is stopped and set to
    ''' Nothing, which ends the transfer. Example: with regulators 2 and 5 of type 4, the first two
    ''' calls send them and the third shuts the timer down.
    ''' </summary>
    Public Sub ArduinostartTimerSpecialTickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim RegNumber As Integer = GetNextType4Regulator()
        HuvudFormulär.Label5.Text = RegNumber
        HuvudFormulär.Label5.Refresh()
        If RegNumber > 0 Then
            Arduino.ArduinoBGForm.SendPIDValues(RegNumber, True, False, False)
            Exit Sub
        End If
        If Not IsNothing(Arduino.StartTimerSpecial) Then
            Arduino.StartTimerSpecial.Enabled = False
            Arduino.StartTimerSpecial = Nothing
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' StartTimer is disabled before the modal dialog, so its ticks cannot re-enter the start
    ''' sequence while the dialog's message loop runs. It is not re-enabled here.
    ''' </summary>
    Public Sub LetUserSelectComport()
        Dim MyForm As Form = New SelectComportFormulär()
        Arduino.StartTimer.Enabled = False
        MyForm.ShowDialog()
    End Sub

End Module
