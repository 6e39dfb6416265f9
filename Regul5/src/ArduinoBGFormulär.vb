Imports System.DateTime
Imports System.IO.Ports
Imports System.Threading
Imports System.Text
Imports System.Math
Imports Softgroup.NetResize
Imports RegModul
Imports Adda_Globals_Module

''' <summary>
''' The form owns the one SerialPort to the I/O board. The Send, Start and Stop methods write
''' newline-terminated ASCII commands to it. DataReceived reads whole lines and passes each one to
''' myShowStringMethod on the UI thread, which parses it into Arduino, Reg, A and B state and
''' updates this form and IO_Form.
''' </summary>
Public Class ArduinoBGFormulär
    Private ChannelLabel() As Label
    Private BinInChannelLabel() As Label
    Private DAChannelLabel() As Label
    ''' <summary>
    ''' CreateInfoLabels fills these arrays and indexes them by channel number starting at 1, so
    ''' element 0 stays Nothing; before Load runs, the whole arrays are Nothing.
    ''' </summary>
    Public ADValueLabel() As Label
    Public BinInStatusLabel() As Label
    Public DAValueLabel() As Label

    ''' <summary>
    ''' Running count of characters appended to IO_Form's text box for analog values; it is shown in
    ''' IO_Form.SeriallnTotalCountLabel.
    ''' </summary>
    Public SerialInTotalCount As Long
    ''' <summary>
    ''' WithEvents together with the Handles clause below wires DataReceived to
    ''' SerialPort_DataReceived; CloseSerialPort removes that handler.
    ''' </summary>
    Public WithEvents SerialPort As New SerialPort

    ''' <summary>
    ''' Built once and passed to BeginInvoke, so every received line is parsed on the form's UI
    ''' thread instead of the port's event thread.
    ''' </summary>
    Private myD1 As New myMethodDelegate(AddressOf myShowStringMethod)
    Public Delegate Sub myMethodDelegate(ByVal [text] As String) 'delegate declaration

    Private Sub ArduinoBGFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load comes again when ShowArduinoBGForm sets TopLevel = False; the labels are made once.
        If ADValueLabel Is Nothing Then Call CreateInfoLabels()

    End Sub

    ''' <summary>
    ''' SerialPort raises this event on a worker thread, so controls are never touched here; each
    ''' complete line is marshalled to myShowStringMethod.
    ''' </summary>
    Private Sub SerialPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        Dim myBuffer As String

        Try
            Do
                ' ReadLine blocks until the port's NewLine arrives, so a partial line waits for
                ' its remainder. BeginInvoke queues the lines, so they are parsed in arrival
                ' order, and this thread never waits on the UI thread while that one closes the
                ' port.
                myBuffer = SerialPort.ReadLine()
                Me.BeginInvoke(myD1, myBuffer)

                ' Keep reading while unread bytes remain, because one event can cover several
                ' lines.
                If SerialPort.BytesToRead = 0 Then Exit Do
            Loop
        Catch ex As Exception
            ' Any read or invoke failure, such as the port closing or the form being disposed,
            ' silently ends this batch.
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' The first character picks the message type. Outside setup mode only A, B, W and P lines are
    ''' used and any other line is dropped. In setup mode the line is searched for Ready,
    ''' ConfigReceived and Ping, and any line without Ping is echoed to the visible text boxes.
    ''' </summary>
    Public Sub myShowStringMethod(ByVal myString As String)

        Dim ADCnbr As Integer
        Dim DACnbr As Integer
        Dim BinInCnbr As Integer
        Dim BinOutCnbr As Integer
        Dim BinStatus As Integer

        Dim MessageType As String

        Dim SerialBufferSize As Integer
        Dim myData As Integer
        Dim myFloat As Single
        Dim OutputString As String
        Dim myExecTime As ULong
        Dim TimeDiff As TimeSpan

        SerialBufferSize = SerialPort.ReadBufferSize


        If Not Arduino.SetupMode Then
            Try
                MessageType = Strings.Left(myString, 1)
                Select Case MessageType
                    Case "A"
                        ' Card types 4 and 6 send one channel digit and then the value times ten,
                        ' e.g. "A2253" gives channel 2 = 25.3. A non-numeric field throws and
                        ' lands in the Catch below.
                        If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort OrElse IOCommand.IO_Korttyp = IOKorttyper.Propeller Then
                            ADCnbr = CInt(Mid(myString, 2, 1))
                            myFloat = CSng(Mid(myString, 3)) / 10
                            Arduino.ADValue(ADCnbr) = myFloat
                            If IO_Form.Visible Then
                                OutputString = Str(Arduino.ADValue(ADCnbr)) & vbCrLf
                                If Not IO_Form.txtSerialTextPausFlag Then IO_Form.txtSerialText.AppendText(OutputString)
                                SerialInTotalCount = SerialInTotalCount + Len(OutputString)
                                IO_Form.SeriallnTotalCountLabel.Text = Str(SerialInTotalCount)
                                IO_Form.ADValueLabel(ADCnbr).Text = Str(Arduino.ADValue(ADCnbr))
                            End If
                            If Me.Visible Then
                                txtSerialText.AppendText(Str(Arduino.ADValue(ADCnbr)) & vbCrLf)
                                ADValueLabel(ADCnbr).text = Str(myFloat)
                            End If
                        End If
                        ' Card type 5 uses a three-digit channel, e.g. "A0121234" gives A(12) =
                        ' 123.4. Exit Sub skips the display code that follows.
                        If IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                            ADCnbr = CInt(Mid(myString, 2, 3))
                            myFloat = CSng(Mid(myString, 5)) / 10
                            A(ADCnbr) = myFloat
                            If Me.Visible Then _
                                txtSerialText.AppendText(myString & vbCrLf)
                            Exit Sub
                        End If
                    Case "B"
                        ' Position 2 is the input and position 3 its status, e.g. "B31" sets input
                        ' 3 to True; any status other than 1 means False. This one-digit parse
                        ' is for every card type but 5.
                        If IOCommand.IO_Korttyp <> IOKorttyper.ArduinoMF50 Then
                            BinInCnbr = CInt(Mid(myString, 2, 1))
                            BinStatus = CInt(Mid(myString, 3, 1))
                            If BinStatus = 1 Then Arduino.BinInValue(BinInCnbr) = True Else Arduino.BinInValue(BinInCnbr) = False
                            If IO_Form.Visible Then
                                IO_Form.txtSerialText.AppendText(Str(Arduino.BinInValue(BinInCnbr)) & vbCrLf)
                                IO_Form.BinInStatusLabel(BinInCnbr).Text = Str(Arduino.BinInValue(BinInCnbr))
                            End If
                            If Me.Visible Then
                                txtSerialText.AppendText(Str(Arduino.BinInValue(BinInCnbr)) & vbCrLf)
                                BinInStatusLabel(BinInCnbr).Text = Str(BinStatus)
                            End If
                        End If
                        ' Card type 5 sends a three-digit channel from position 2 and a value
                        ' times ten from position 5; any nonzero value sets B True.
                        If IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                            BinOutCnbr = CInt(Mid(myString, 2, 3))
                            myFloat = CSng(Mid(myString, 5)) / 10
                            B(BinOutCnbr) = If(myFloat = 0, False, True)
                            If Me.Visible Then _
                                txtSerialText.AppendText(myString & vbCrLf)
                            Exit Sub
                        End If
                    Case "W" 'Executetime.
                        ADCnbr = CInt(Mid(myString, 2, 1))
                        ' Everything after the W, not just one digit, is taken as the execution
                        ' time.
                        Arduino.ExecTime = CLng(Mid(myString, 2))
                        If IO_Form.Visible Then
                            IO_Form.ExecTimeLabel.Text = Str(Arduino.ExecTime)
                        End If

                    Case "P" 'Board Manager Reg Output.
                        If IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                            ' Fixed-width record: position 2 is the controller number, and
                            ' five-character fields holding values times ten start at positions 3,
                            ' 8 and 13, plus 18, 23, 28 and 33 for the derivative terms. Only
                            ' lengths 38 and 18 are parsed; any other length beeps.
                            If Len(myString) = 38 Or Len(myString) = 18 Then

                                DACnbr = CInt(Mid(myString, 2, 1))
                                ' The output is taken from the board only while MA_STATUS is set,
                                ' but the label shows Utsignal either way.
                                If Reg.Regulator(DACnbr).MA_STATUS Then Reg.Regulator(DACnbr).Utsignal = CSng(Mid(myString, 3, 5)) / 10
                                HuvudFormulär.Label3.Text = Reg.Regulator(DACnbr).Utsignal
                                Reg.Regulator(DACnbr).pdu = CSng(Mid(myString, 8, 5)) / 10
                                HuvudFormulär.Label4.Text = Reg.Regulator(DACnbr).pdu
                                Reg.Regulator(DACnbr).idu = CSng(Mid(myString, 13, 5)) / 10
                                ' The derivative fields are read only for a controller with Dtid
                                ' above zero.
                                If Reg.Regulator(DACnbr).Dtid > 0 Then
                                    Reg.Regulator(DACnbr).Lutning = CSng(Mid(myString, 18, 5)) / 10
                                    Reg.Regulator(DACnbr).dduAfterGain = CSng(Mid(myString, 23, 5)) / 10
                                    Reg.Regulator(DACnbr).dduUnfiltered = CSng(Mid(myString, 28, 5)) / 10
                                    Reg.Regulator(DACnbr).dduFinal = CSng(Mid(myString, 33, 5)) / 10
                                End If

                            Else
                                Beep()
                            End If
                        End If
                End Select

            Catch ex As Exception
                ' Any parse failure, such as a non-numeric field or a channel outside the label or
                ' value arrays, beeps and drops the line.
                Beep()
                Exit Sub
            End Try
        Else
            ' Setup ends on a line containing Ready, or on card type 5 on any line once
            ' ConfigurationRecieved is set. This test runs before the ConfigReceived check, so the
            ' line that sets the flag ends setup only when the next line arrives.
            If InStr(myString, "Ready") > 0 Or (IOCommand.IO_Korttyp = 5 AndAlso Arduino.ConfigurationRecieved) Then Arduino.SetupMode = False
            If InStr(myString, "ConfigReceived") > 0 Then
                Arduino.ConfigurationRecieved = True
                If IO_Form.Visible Then IO_Form.ConfigOKLabel.Visible = True

            End If
            If InStr(myString, "Ping") > 0 Then
                Arduino.PingReceived = True
                If IO_Form.Visible Then
                    If IO_Form.Visible Then
                        ' Elapsed time since Ping stamped MyTime; e.g. sent at 10.000 s and
                        ' received at 10.045 s gives 45 milliseconds.
                        TimeDiff = DateTime.Now - Arduino.MyTime
                        myExecTime = timediff.TotalMilliseconds
                        IO_Form.txtSerialText.AppendText("Ping Mottagen" & Str(myExecTime) & " milliSekunder" & vbCrLf)
                    End If
                End If
            Else
                ' Setup-mode lines without Ping are shown as they are.
                If Me.Visible Then txtSerialText.AppendText(myString & vbCrLf)
                If IO_Form.Visible Then IO_Form.txtSerialText.AppendText(myString & vbCrLf)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Does nothing while no port is selected. A port that is already open goes through
    ''' CloseSerialPort first, which also detaches the DataReceived handler and waits one second;
    ''' the handler is then attached again.
    ''' </summary>
    Public Sub OpenSerialPort()
        If Arduino.selPort = "" Then
            Exit Sub
        End If
        If SerialPort.IsOpen Then
            Call CloseSerialPort()
            AddHandler SerialPort.DataReceived, AddressOf SerialPort_DataReceived
        End If
        Try

            With SerialPort
                .PortName = Arduino.selPort
                ' The baud rate is looked up from IOCommand.BaudRate by the stored speed index;
                ' the frame is 8 data bits, one stop bit, no parity and no handshake.
                .BaudRate = IOCommand.BaudRate(Arduino.CommunicationSpeedIndex)
                .DataBits = 8
                .StopBits = StopBits.One
                .Handshake = Handshake.None
                .Parity = Parity.None
                ' Code page 1252 maps every character to a single byte on the wire.
                .Encoding = System.Text.Encoding.GetEncoding(1252)
                .Open()
            End With
        Catch e As Exception
            ' An open failure, such as a missing or busy port, is swallowed and the port stays
            ' closed; callers can only tell through IsOpen.
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sends E and a line feed. Strings.Trim strips only spaces, so the line feed that ends the
    ''' command survives. A closed port is opened first; when that fails nothing is sent.
    ''' </summary>
    Public Sub Echo()
        If SerialPort.IsOpen Then
            SerialPort.Write(Trim("E" & Chr(10)))
        Else
            Call OpenSerialPort()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("E" & Chr(10)))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Echo with the M command, opening the port first when it is closed.
    ''' </summary>
    Public Sub BoardManager()
        If SerialPort.IsOpen Then
            SerialPort.Write(Trim("M" & Chr(10)))
        Else
            Call OpenSerialPort()
            If SerialPort.IsOpen Then SerialPort.Write(Trim("M" & Chr(10)))
        End If
    End Sub

    ''' <summary>
    ''' MyTime is stamped before sending so the reported time covers the whole round trip. When the
    ''' port is closed nothing is sent and PingSent is left unchanged.
    ''' </summary>
    Public Sub Ping()
        Arduino.MyTime = DateTime.Now
        If IO_Form.Visible Then IO_Form.txtSerialText.AppendText("Ping Skickad" & vbCrLf)

        If SerialPort.IsOpen Then
            SerialPort.Write(Trim("s" & Chr(10)))
            Arduino.PingSent = True
        End If

    End Sub

    ''' <summary>
    ''' Clamps the value to 0–180 and sends R, the channel, a three-digit value, E and a line feed.
    ''' E.g. channel 1 and 90: Str gives " 1", the value pads to "090", and Trim yields "1090", so
    ''' "R1090E" is sent.
    ''' </summary>
    Public Sub SendDAServoValue(ByVal Channel As Integer, ByVal Value As Integer)

        Dim ValueStr As String
        Dim CommandString As String
        Dim ChannelValueStr As String

        If Value > 180 Then Value = 180
        If Value < 0 Then Value = 0

        ValueStr = Strings.Trim(Str(Value)).PadLeft(3, "0")
        ChannelValueStr = Strings.Trim(Str(Channel) & ValueStr)
        CommandString = "R" & ChannelValueStr & "E" & Chr(10)

        Try
            If SerialPort.IsOpen Then
                SerialPort.Write(CommandString)
            Else
                Call OpenSerialPort()
                SerialPort.Write(CommandString)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Builds one message of "P" plus the controller number, followed by up to three sections
    ''' chosen by the flags: full settings (1), setpoint (2) and output (3).
    ''' </summary>
    Public Sub SendPIDValues(ByVal RegNr As Integer, ByVal SendAll As Boolean, ByVal SendBor As Boolean, ByVal SendUt As Boolean)
        Dim CommandString As String
        CommandString = ""



        ' Abörvärde takes the external value while LE_Status is set and the local setpoint
        ' otherwise; it is updated even when nothing is sent.
        If Reg.Regulator(RegNr).LE_Status Then
            Reg.Regulator(RegNr).Abörvärde = Reg.Regulator(RegNr).Externvärde
        Else
            Reg.Regulator(RegNr).Abörvärde = Reg.Regulator(RegNr).Börvärde
        End If

        ' This function sends to the board controller : The P & I - parts, MA - Status, Limit Min, Limit Max and SetPoints
        'Var reglerobjekt jag vill skicka till skicka.

        CommandString = "P" & Trim(RegNr.ToString)

        ' Full section: setpoint and output times ten in four digits, MA and LE flags, direction
        ' as "01" or "-1", gain ×100, Itid ×10 and Dtid ×100 in four digits, DFilter ×1000 in
        ' five, DBufferSize and the update rate in three. The digit formats round, e.g. setpoint
        ' 25.37 gives 253.7 and then "0254"; larger values just get more digits.
        If SendAll Then CommandString += "1"
        If SendAll Then CommandString += (Reg.Regulator(RegNr).Börvärde * 10).ToString("0000")
        If SendAll Then CommandString += (Reg.Regulator(RegNr).Utsignal * 10).ToString("0000") ' [styrsignal]
        If SendAll Then If Reg.Regulator(RegNr).MA_STATUS Then CommandString += "1" Else CommandString += "0" 'kopplas Reg[n]. [Styr]
        If SendAll Then If Reg.Regulator(RegNr).LE_Status Then CommandString += "1" Else CommandString += "0" '[externvärde]
        If SendAll Then If Reg.Regulator(RegNr).DR_status = 1 Then CommandString += "01" Else CommandString += "-1" '[reg. riktning] stigande/faller
        If SendAll Then CommandString += (Reg.Regulator(RegNr).Gain * 100).ToString("0000") '[förstärkning]
        If SendAll Then CommandString += (Reg.Regulator(RegNr).Itid * 10).ToString("0000") '[integraltid]
        If SendAll Then CommandString += (Reg.Regulator(RegNr).Dtid * 100).ToString("0000") '[deriveringstid]
        If SendAll Then CommandString += (Reg.Regulator(RegNr).DFilter * 1000).ToString("00000") '[Dämpfaktoring]
        If SendAll Then CommandString += (Reg.Regulator(RegNr).DBufferSize).ToString("000") '[Dämpfilter]
        If SendAll Then CommandString += (Reg.Regulator(RegNr).UtMax * 10).ToString("0000") '[ismax]
        If SendAll Then CommandString += (Reg.Regulator(RegNr).UtMin * 10).ToString("0000") '[ismin]
        If SendAll Then CommandString += (Reg.Regulator(RegNr).UpdateRateRegleringSetpoint).ToString("000") 'IsDiskret

        ' Setpoint and output sections each end with a line feed, e.g. controller 1 with only
        ' SendBor and setpoint 50 gives "P12" + "0500" + LF.
        If SendBor Then CommandString += "2"
        If SendBor Then CommandString += (Reg.Regulator(RegNr).Börvärde * 10).ToString("0000")
        If SendBor Then CommandString += Chr(10)

        If SendUt Then CommandString += "3"
        If SendUt Then CommandString += (Reg.Regulator(RegNr).Utsignal * 10).ToString("0000")
        If SendUt Then CommandString += Chr(10)


        ' The message is written only while IOCommand.Connected is set, and write errors are
        ' ignored.
        If IOCommand.Connected Then
            Try
                If (SerialPort.IsOpen = True) Then
                    SerialPort.Write(CommandString)

                Else
                    Call OpenSerialPort()
                    SerialPort.Write(CommandString)

                End If
            Catch ex As Exception
            End Try

        End If

        ' The built command is shown on the main form even when it was not sent.
        HuvudFormulär.Label6.Text = CommandString

    End Sub


    ''' <summary>
    ''' Sends T0 with a line feed, and only while the port is open.
    ''' </summary>
    Public Sub StopADReading()
        Dim CommandString As String
        CommandString = Trim("T" & "0" & Chr(10))

        If SerialPort.IsOpen Then SerialPort.Write(CommandString)
    End Sub

    ''' <summary>
    ''' Sends the board configuration as a fixed sequence of commands, with C last, after pausing
    ''' analog reading.
    ''' </summary>
    Public Sub SendSetup()

        Dim CommandString As String
        Dim BoolString As String
        Dim ADFilterByte As Integer

        ' Analog reading is stopped before the configuration commands are written.
        Call StopADReading()

        ' The flag is cleared so that the board's ConfigReceived reply, handled in
        ' myShowStringMethod during setup mode, can set it again. With the port closed the method
        ' ends here and ConfigurationSent is not set.
        Arduino.ConfigurationRecieved = False

        If Not SerialPort.IsOpen Then
            Exit Sub
        End If
        ' For each of the four analog channels: U with the used flag, S with the slope, O with the
        ' offset and F with the filter time. Str always writes a period as the decimal mark, e.g.
        ' slope 2.5 on channel 1 gives "S12.5".
        For AqNbr As Integer = 1 To 4
            If Arduino.ADUsed(AqNbr) > 0 Then BoolString = "1" Else BoolString = "0"
            CommandString = Strings.Trim("U" & Strings.Trim(Str(AqNbr)) & BoolString & Chr(10))

            If SerialPort.IsOpen Then
                SerialPort.Write(CommandString)
            Else
                Call OpenSerialPort()
                Call SerialPort.Write(CommandString)
            End If


            CommandString = Strings.Trim("S" & Strings.Trim(Str(AqNbr)) & Strings.Trim(Str(IOCommand.ADDAChannelInfo(AqNbr).ADslope)) & Chr(10))

            If SerialPort.IsOpen Then
                SerialPort.Write(CommandString)
            Else
                Call OpenSerialPort()
                Call SerialPort.Write(CommandString)
            End If


            CommandString = Strings.Trim("O" & Strings.Trim(Str(AqNbr)) & Strings.Trim(Str(IOCommand.ADDAChannelInfo(AqNbr).ADOffset)) & Chr(10))

            If SerialPort.IsOpen Then
                SerialPort.Write(CommandString)
            Else
                Call OpenSerialPort()
                Call SerialPort.Write(CommandString)
            End If


            CommandString = Strings.Trim("F" & Strings.Trim(Str(AqNbr)) & Strings.Trim(Str(Arduino.ADFilterTime(AqNbr)) & Chr(10)))

            If SerialPort.IsOpen Then
                SerialPort.Write(CommandString)
            Else
                Call OpenSerialPort()
                Call SerialPort.Write(CommandString)
            End If

        Next AqNbr

        ' Input n sets bit n−1, e.g. inputs 1 and 3 used gives 1 Or 4 = 5, sent as "b5".
        For BinAqNbr As Integer = 1 To 4
            If Arduino.BinInUsed(BinAqNbr) Then
                Select Case BinAqNbr
                    Case 1
                        ADFilterByte = ADFilterByte Or 1
                    Case 2
                        ADFilterByte = ADFilterByte Or 2
                    Case 3
                        ADFilterByte = ADFilterByte Or 4
                    Case 4
                        ADFilterByte = ADFilterByte Or 8
                End Select
            End If
        Next

        CommandString = Strings.Trim("b" & Strings.Trim(Str(ADFilterByte)) & Chr(10))

        If SerialPort.IsOpen Then
            SerialPort.Write(CommandString)
        Else
            Call OpenSerialPort()
            Call SerialPort.Write(CommandString)
        End If


        ' ADFilterByte is cleared of the input bits, then the bits of binary outputs 1 and 2 are
        ' OR-ed into it for the B command.
        ADFilterByte = 0
        For BinOutNbr As Integer = 1 To 2
            If Arduino.BinOutUsed(BinOutNbr) Then
                Select Case BinOutNbr
                    Case 1
                        ADFilterByte = ADFilterByte Or 1
                    Case 2
                        ADFilterByte = ADFilterByte Or 2
                    Case 3
                        ADFilterByte = ADFilterByte Or 4
                    Case 4
                        ADFilterByte = ADFilterByte Or 8
                End Select
            End If
        Next

        CommandString = Strings.Trim("B" & Strings.Trim(Str(ADFilterByte)) & Chr(10))

        If SerialPort.IsOpen Then
            SerialPort.Write(CommandString)
        Else
            Call OpenSerialPort()
            Call SerialPort.Write(CommandString)
        End If


        ' The remaining commands send the averaging count (A), the decimals (D) and the comma flag
        ' (K1 when BasicInfo.Comma is set, else K0), with C always last.
        CommandString = Strings.Trim("A" & Strings.Trim(Str(IOCommand.NbrOfADSamplesToAvg) & Chr(10)))

        If SerialPort.IsOpen Then
            SerialPort.Write(CommandString)
        Else
            Call OpenSerialPort()
            Call SerialPort.Write(CommandString)
        End If

        CommandString = Strings.Trim("D" & Strings.Trim(Str(Arduino.Decimals) & Chr(10)))

        If SerialPort.IsOpen Then
            SerialPort.Write(CommandString)
        Else
            Call OpenSerialPort()
            Call SerialPort.Write(CommandString)
        End If

        If BasicInfo.Comma Then CommandString = Strings.Trim("K1" & Chr(10)) Else CommandString = Strings.Trim("K0" & Chr(10))

        If SerialPort.IsOpen Then
            SerialPort.Write(CommandString)
        Else
            Call OpenSerialPort()
            Call SerialPort.Write(CommandString)
        End If

        CommandString = Strings.Trim("C" & Chr(10))

        If SerialPort.IsOpen Then
            SerialPort.Write(CommandString)
        Else
            Call OpenSerialPort()
            Call SerialPort.Write(CommandString)
        End If

        ' Set only after every command, including C, has been written.
        Arduino.ConfigurationSent = True
    End Sub

    ''' <summary>
    ''' The interval is GetUpdateInterval divided by the sample count, times 1000, e.g. 1 with 4
    ''' samples gives 250. A count of zero or below falls back to 1000000. It is sent through
    ''' Arduino.ArduinoBGForm rather than Me, so nothing is sent while that reference is Nothing.
    ''' </summary>
    Public Sub StartADReading()
        Dim CommandString As String
        Dim ADInterval As Long
        If IOCommand.NbrOfADSamplesToAvg > 0 Then
            ADInterval = CLng(BlockLista.GetUpdateInterval() / IOCommand.NbrOfADSamplesToAvg * 1000)
        Else
            ADInterval = 1000000
        End If

        CommandString = Strings.Trim("T" & Strings.Trim(Str(ADInterval)) & Chr(10))
        If Arduino.ArduinoBGForm IsNot Nothing Then
            If Arduino.ArduinoBGForm.SerialPort.IsOpen Then
                Arduino.ArduinoBGForm.SerialPort.Write(CommandString)
            Else
                Arduino.ArduinoBGForm.OpenSerialPort()
                If Arduino.ArduinoBGForm.SerialPort.IsOpen Then Arduino.ArduinoBGForm.SerialPort.Write(CommandString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the port list from the names the system reports and selects the last entry whose
    ''' description contains "Arduino".
    ''' </summary>
    Public Sub ReadPortNames()
        Dim ArduinoPortIndex As Integer
        Dim MyPortIndex As Integer
        Dim arduinoConnected As Boolean = False
        Dim strMyPortName As String = ""
        Dim NewIndex As Integer = 0
        Dim strPort As String = ""

        'This Sub are called from Load_BasicInfo and from Menumodule.MenuSystemInstanllningar_Click
        Arduino.MyPortsList.Clear()

        If Not (IO_Form Is Nothing) Then IO_Form.cbxSerialPort.Items.Clear()
        IOCommand.NumberOfUSBPorts = 0

        ' ReDim Preserve to an upper bound equal to the port count leaves one element more than
        ' there are ports, so the description lookup by index stays in range.
        If My.Computer.Ports.SerialPortNames.Count > Arduino.PortDescriptionArray.Count Then ReDim Preserve Arduino.PortDescriptionArray(My.Computer.Ports.SerialPortNames.Count)
        For Each MyPortName In My.Computer.Ports.SerialPortNames
            NewIndex = Arduino.MyPortsList.Count
            ' The name is padded to nine characters so descriptions line up, and a space always
            ' follows it, e.g. "COM3" plus six spaces followed by its description.
            strPort = MyPortName.PadRight(9) & " "
            Arduino.MyPortsList.Add(strPort & Arduino.PortDescriptionArray(NewIndex))
            If Not IO_Form Is Nothing Then IO_Form.cbxSerialPort.Items.Add(Arduino.MyPortsList.Last)
            IOCommand.NumberOfUSBPorts += 1
            ReDim Preserve IOCommand.PortNames(IOCommand.NumberOfUSBPorts)
            IOCommand.PortNames(IOCommand.NumberOfUSBPorts - 1) = MyPortName
        Next


        If IOCommand.NumberOfUSBPorts > 0 Then
            ' The loop does not stop at a match, so the last matching entry wins; with no match
            ' the combo box selects index 0.
            For MyPortIndex = 0 To Arduino.MyPortsList.Count - 1
                If InStr(Arduino.MyPortsList(MyPortIndex), "Arduino") > 0 Then
                    ArduinoPortIndex = MyPortIndex
                    arduinoConnected = True
                End If
            Next

            If Not (IO_Form Is Nothing) Then IO_Form.cbxSerialPort.SelectedIndex = ArduinoPortIndex
        End If


        ' With no match selPort is cleared, which turns OpenSerialPort into a no-op.
        If arduinoConnected Then
            Arduino.selPort = IOCommand.PortNames(ArduinoPortIndex)
        Else
            Arduino.selPort = ""
        End If

    End Sub

    ''' <summary>
    ''' Creates four analog rows, four binary input rows and two D/A rows, each a channel number
    ''' label paired with a value label showing "--", laid out under the designer's header labels.
    ''' </summary>
    Private Sub CreateInfoLabels()

        Dim MyIndex As Integer
        ' ReDim(5) gives indices 0–5, of which only 1–4 are filled, so a channel number can index
        ' the array directly.
        ReDim ChannelLabel(5)
        ReDim ADValueLabel(5)

        For MyIndex = 1 To 4
            ChannelLabel(MyIndex) = New Label()
            ChannelLabel(MyIndex).Width = 25
            ChannelLabel(MyIndex).Height = 17
            ChannelLabel(MyIndex).BorderStyle = BorderStyle.FixedSingle
            ChannelLabel(MyIndex).TextAlign = ContentAlignment.MiddleCenter
            ChannelLabel(MyIndex).Text = Str(MyIndex)

            ADValueLabel(MyIndex) = New Label()
            ADValueLabel(MyIndex).Width = 40
            ADValueLabel(MyIndex).Height = 17
            ADValueLabel(MyIndex).BorderStyle = BorderStyle.FixedSingle
            ADValueLabel(MyIndex).TextAlign = ContentAlignment.MiddleCenter
            ADValueLabel(MyIndex).Text = "--"


            Me.FilterGroupBox.Controls.Add(ChannelLabel(MyIndex))
            Me.FilterGroupBox.Controls.Add(ADValueLabel(MyIndex))

            ChannelLabel(MyIndex).Left = Label3.Left + 10
        Next
        ' The first row sits 5 px below the header and each 17 px row is followed by a 3 px gap;
        ' with Label3's bottom at 32, the rows start at 37, 57, 77 and 97.
        ChannelLabel(1).Top = Label3.Bottom + 5
        For MyIndex = 2 To 4
            ChannelLabel(MyIndex).Top = ChannelLabel(MyIndex - 1).Bottom + 3
        Next
        For MyIndex = 1 To 4
            ADValueLabel(MyIndex).Top = ChannelLabel(MyIndex).Top
            ADValueLabel(MyIndex).Left = Label1.Left + 15
        Next



        ReDim BinInChannelLabel(5)
        ReDim BinInStatusLabel(5)
        For MyIndex = 1 To 4
            BinInChannelLabel(MyIndex) = New Label()
            BinInChannelLabel(MyIndex).Width = 25
            BinInChannelLabel(MyIndex).Height = 17
            BinInChannelLabel(MyIndex).BorderStyle = BorderStyle.FixedSingle
            BinInChannelLabel(MyIndex).TextAlign = ContentAlignment.MiddleCenter
            BinInChannelLabel(MyIndex).Text = Str(MyIndex)

            BinInStatusLabel(MyIndex) = New Label()
            BinInStatusLabel(MyIndex).Width = 40
            BinInStatusLabel(MyIndex).Height = 17
            BinInStatusLabel(MyIndex).BorderStyle = BorderStyle.FixedSingle
            BinInStatusLabel(MyIndex).TextAlign = ContentAlignment.MiddleCenter
            BinInStatusLabel(MyIndex).Text = "--"


            Me.BinInGroupBox.Controls.Add(BinInChannelLabel(MyIndex))
            Me.BinInGroupBox.Controls.Add(BinInStatusLabel(MyIndex))

            BinInChannelLabel(MyIndex).Left = Label4.Left + 10
        Next
        BinInChannelLabel(1).Top = Label4.Bottom + 5
        For MyIndex = 2 To 4
            BinInChannelLabel(MyIndex).Top = BinInChannelLabel(MyIndex - 1).Bottom + 3
        Next
        For MyIndex = 1 To 4
            BinInStatusLabel(MyIndex).Top = ChannelLabel(MyIndex).Top
            BinInStatusLabel(MyIndex).Left = Label2.Left + 5
        Next

        ReDim DAChannelLabel(3)
        ReDim DAValueLabel(3)

        For MyIndex = 1 To 2
            DAChannelLabel(MyIndex) = New Label()
            DAChannelLabel(MyIndex).Width = 25
            DAChannelLabel(MyIndex).Height = 17
            DAChannelLabel(MyIndex).BorderStyle = BorderStyle.FixedSingle
            DAChannelLabel(MyIndex).TextAlign = ContentAlignment.MiddleCenter
            DAChannelLabel(MyIndex).Text = Str(MyIndex)

            DAValueLabel(MyIndex) = New Label()
            DAValueLabel(MyIndex).Width = 40
            DAValueLabel(MyIndex).Height = 17
            DAValueLabel(MyIndex).BorderStyle = BorderStyle.FixedSingle
            DAValueLabel(MyIndex).TextAlign = ContentAlignment.MiddleCenter
            DAValueLabel(MyIndex).Text = "--"

            Me.DAGroupBox.Controls.Add(DAChannelLabel(MyIndex))
            Me.DAGroupBox.Controls.Add(DAValueLabel(MyIndex))

            DAChannelLabel(MyIndex).Left = Label6.Left + 10
            DAValueLabel(MyIndex).Left = Label5.Left + 15
        Next
        DAChannelLabel(1).Top = Label6.Bottom + 5
        DAValueLabel(1).Top = DAChannelLabel(1).Top
        DAChannelLabel(2).Top = DAChannelLabel(1).Bottom + 3
        DAValueLabel(2).Top = DAChannelLabel(2).Top
    End Sub

    ''' <summary>
    ''' The form starts hidden, so the Me.Visible checks in myShowStringMethod skip this form's text
    ''' box and labels until it is shown.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Visible = False
    End Sub

    Private Sub ArduinoBGFormulär_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        IOCommand.ShowIOStatusForm = False
        CloseArduinoBGForm()
        UpdateMenuToolstripCheckmarks()
    End Sub

    ''' <summary>
    ''' On card type 5 the value is sent times ten with no clamp. Other cards apply the channel's
    ''' ScaledDAslope and DAOffset and clamp to 0–255, e.g. slope 2.55, offset 0 and value 50 give
    ''' 127.5; CInt rounds half to even, so channel 2 sends "a2128E".
    ''' </summary>
    Public Sub SendAnalogOut(ByVal Value As Single, ByVal Channel As Integer)
        Dim IValue As Integer
        Dim ValueStr As String
        Dim CommandString As String
        Dim ChannelValueStr As String

        If IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
            IValue = CInt(Value * 10)

        Else
            IValue = CInt(Value * IOCommand.ADDAChannelInfo(Channel).ScaledDAslope + IOCommand.ADDAChannelInfo(Channel).DAOffset)
        End If
        If IOCommand.IO_Korttyp <> IOKorttyper.ArduinoMF50 Then
            If IValue > 255 Then
                IValue = 255
            ElseIf IValue < 0 Then
                IValue = 0
            End If
        End If

        ValueStr = Strings.Trim(Str(IValue)).PadLeft(3, "0")
        ChannelValueStr = Strings.Trim(Str(Channel) & ValueStr)
        CommandString = "a" & ChannelValueStr & "E" & Chr(10)

        Try
            ' Unlike the other senders this method does not open the port; if Write throws, the
            ' labels below are not updated.
            SerialPort.Write(CommandString)
            HuvudFormulär.Label1.Text = CommandString
            Me.Label1.Text = Str(IValue)
            If Arduino.ArduinoBGForm IsNot Nothing Then Me.DAValueLabel(Channel).Text = Str(IValue)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Sends P, the channel, 1 or 0 and a line feed, e.g. channel 2 on gives "P21".
    ''' </summary>
    Public Sub SendBinaryOut(ByVal Status As Boolean, ByVal Channel As Integer)

        Dim CommandString As String
        Dim OnOff As String

        If Status = True Then
            OnOff = "1"
        Else
            OnOff = "0"
        End If


        If SerialPort.IsOpen Then
            SerialPort.Write("P" & Strings.Trim(Str(Channel)) & OnOff & Chr(10))
        Else
            Call OpenSerialPort()
            If SerialPort.IsOpen Then SerialPort.Write("P" & Strings.Trim(Str(Channel)) & OnOff & Chr(10))
        End If
    End Sub

    ''' <summary>
    ''' Only channels 1 and 2 are handled. A zero analog value still goes through SendAnalogOut's
    ''' scaling, so a board that is not card type 5 receives DAOffset clamped to 0–255.
    ''' </summary>
    Public Sub TurnOffOutPuts()
        For DAValue As Integer = 1 To 2
            If Arduino.DAUsed(DAValue) Then SendAnalogOut(0, DAValue)
            If Arduino.BinOutUsed(DAValue) Then SendBinaryOut(False, DAValue)
        Next
    End Sub


    ''' <summary>
    ''' Detaches the DataReceived handler so no further lines are parsed, waits one second on the
    ''' calling thread, then closes the port if it is open.
    ''' </summary>
    Public Sub CloseSerialPort()


        RemoveHandler SerialPort.DataReceived, AddressOf SerialPort_DataReceived
        Thread.Sleep(1000)
        If SerialPort.IsOpen Then SerialPort.Close()

    End Sub

End Class
