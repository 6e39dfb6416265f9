Imports System.Threading
Imports System.Windows.Forms
''' <summary>
''' Runs the I/O card polling loop on a BackgroundWorker and passes its results to the user
''' interface. DoWork receives a ClassIOCommands object as its argument and initialises a ClassK8061
''' card object. It then loops on a label until cancellation: it reads averaged A/D values, writes
''' changed D/A outputs and the digital output byte, reads digital inputs every few passes, and
''' tunes its sleep to the card's tick ratio. Results reach the UI thread through ReportProgress
''' codes handled in ProgressChanged, and through SetPerFormanceText, which marshals to the labels.
''' Shared state lives in the command object and in IOCommand, K8061StatusForm and K8061.
''' </summary>
Public Class K8061BGWorkerFormulär
    Public Delegate Sub SetTextCallback(ByVal text1 As String, ByVal text2 As String)
    Public Sub SetPerFormanceText(ByVal text1 As String, ByVal text2 As String)
        If Me Is Nothing Then Exit Sub
        ' When called from the worker thread, Invoke re-enters this method on the UI thread, where
        ' InvokeRequired is false and the Else branch sets both labels.
        If Label1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetPerFormanceText)
            Me.Invoke(d, New Object() {text1, text2})
        Else
            ' Label2 first: the block timer reads Label2 once Label1 holds a number, and the form is
            ' never shown, so without a handle these lines run on the worker thread itself.
            Label2.Text = text2
            Label1.Text = text1
        End If
    End Sub


    ''' <summary>
    ''' Returns milliseconds since Windows started; the loop subtracts two readings to time its
    ''' ten-second status blocks.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As Long
    Public CountsPerSecond As Single = 0
    Public SleepTime As Integer = 0
    Private Sub BGWorkerFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Placeholders shown until the worker's first performance update.
        Label1.Text = "--"
        Label2.Text = "--"
    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) _
    Handles BackgroundWorker1.DoWork
        Dim K8061BGworker As New ClassK8061
        'array med vilka jag tänker visa på skärm am värdena i, vi kan anta att det 
        'är vilka vinklar den sväng om just nu. (i vart fall den A/D-kanal som i så fall skall 
        'läsa av denna information
        Dim stringar(8) As String
        Dim BinIn As Integer = 0
        Dim BinInPrev As Integer = 0
        Dim loopcounter As Integer = 0
        Dim BinInCounter As Integer = 0
        ' Digital inputs are read once every numberofsamples passes; with NumberOfADSamples = 4
        ' that is every 3 passes, and a value of 1 is raised from 0 to 1 so the counter can match.
        Dim numberofsamples As Integer = IOCommand.NumberOfADSamples - 1
        If numberofsamples = 0 Then
            numberofsamples = 1
        End If

        Dim Myiocommand As ClassIOCommands = e.Argument
        Myiocommand.Started = True
        K8061BGworker.Initiated = Myiocommand.Initiated
        K8061BGworker.CardAddress = Myiocommand.CardAddress
        Dim Blockstarttid As Long = 0
        Dim i8061Stat As Integer
        Dim infocounter As Integer = 0
        Dim sleeptimeinteger As Integer
        Dim CounterStepSize As Single = Myiocommand.CounterStepSize
        Dim previnfo As Boolean = False

        '###################################################
        i8061Stat = K8061BGworker.K8061Init(True, True, Myiocommand)
        ' Seeding the measured rate with the target rate makes the first status display show the
        ' set point instead of zero.
        K8061BGworker.CountsPerSecondActual = K8061BGworker.SetPoint
        ' A negative init result stays in CardAddress, and it is overwritten with the card's own
        ' address only on success.
        Myiocommand.CardAddress = i8061Stat
        If i8061Stat >= 0 Then
            Myiocommand.Initiated = K8061BGworker.Initiated
            Myiocommand.CardAddress = K8061BGworker.CardAddress

        End If
        ' Still 0 here, so in the -1 case the loop starts with no sleep and only the tick-ratio
        ' adjustment can raise it.
        Dim sleeptimesingle As Single = sleeptimeinteger
        Blockstarttid = GetTickCount() And &HFFFFFFFFL
        If i8061Stat >= 0 Then
            If K8061BGworker.SetPoint > 0 Then
                ' The 0.8 factor leaves time for the I/O work in each pass; for example, SetPoint
                ' 50 gives 1000 / 50 * 0.8 = 16 ms.
                sleeptimeinteger = 1000 / K8061BGworker.SetPoint * 0.8
            Else
                sleeptimeinteger = 1000
            End If
            sleeptimesingle = sleeptimeinteger


            ShowInitInfo(Myiocommand, K8061BGworker)
            K8061BGworker.CheckIOCardStatus(Myiocommand)
        ElseIf i8061Stat = -1 Then
            MsgBox("I/O-kort K8061 redan öppnat", vbOKOnly, "Problem med I/O-kort")


        Else
            MsgBox("I/O-kort K8061 gick inte att initiera", vbOKOnly, "Problem med I/O-kort")
            Myiocommand.Started = False
            Exit Sub
        End If
        ' Code 0 makes ProgressChanged copy the card address on the UI thread.
        BackgroundWorker1.ReportProgress(0)
        previnfo = True


NextBlock:

        ' Outputs are zeroed once per sleep request, because OutputOff is cleared right after.
        If Myiocommand.GoToSleep And Myiocommand.OutputOff Then
            '"ResetOutputs" används bara då man går till sleep eller sätter programmet i paus.
            IOCommand.BinByteOut = 0
            K8061BGworker.ResetOutputs(i8061Stat)
            Myiocommand.OutputOff = False
        End If
        If Not (Myiocommand.GoToSleep) Then
            If IOCommand.NumberOfADChannelsUsed > 0 Then
                K8061BGworker.ReadADValues(Myiocommand)
                For i = 1 To 8
                    Myiocommand.ADAverage(i) = Myiocommand.ADDAChannelInfo(i).Average
                Next
            End If
            If Myiocommand.ShowIOStatusForm Then
                If K8061StatusForm Is Nothing Then

                Else
                    For i = 1 To 8
                        stringar(i) = "---"
                    Next
                    For i = 1 To 8
                        ' ADUsedList maps a display slot to a channel number; slots holding 0
                        ' leave that channel showing "---".
                        Dim j As Integer = Myiocommand.ADUsedList(i)
                        If j > 0 Then
                            stringar(j) = Str(CInt(Myiocommand.ADAverage(j)))
                        End If
                    Next
                    If previnfo Then
                        K8061StatusForm.SetText(FormatNumber(K8061BGworker.SetPoint, 2), _
                        FormatNumber(K8061BGworker.CountsPerSecondActual, 2), _
                        FormatNumber(K8061BGworker.TickRatio, 3), _
                        Str(sleeptimeinteger), _
                        FormatNumber(sleeptimesingle, 3), Str(Myiocommand.BlockUpdRate), _
                        Str(Myiocommand.NumberOfADSamples), _
                        stringar(1), stringar(2), stringar(3), stringar(4), stringar(5), _
                        stringar(6), stringar(7), stringar(8), BinIn, Myiocommand.BinByteOut, _
                        Myiocommand.DAValues(1), Myiocommand.DAValues(2), Myiocommand.DAValues(3), _
                        Myiocommand.DAValues(4))
                    End If

                End If
            Else
                If K8061StatusForm Is Nothing Then
                Else
                    ' Code 1 closes the status form and panel on the UI thread when the status
                    ' display is switched off.
                    BackgroundWorker1.ReportProgress(1)
                End If
            End If
            BGWorkerForm.SetPerFormanceText(FormatNumber(K8061BGworker.CountsPerSecondActual, 2), Str(sleeptimeinteger))
            For i = 1 To 4
                ' Only changed D/A values are sent to the card, and the previous value is updated
                ' so the next pass skips the channel.
                If Not (Myiocommand.DAValues(i) = Myiocommand.DAValuesPrev(i)) Then
                    OutputAnalogChannel(i8061Stat, i, Myiocommand.DAValues(i))
                    Myiocommand.DAValuesPrev(i) = Myiocommand.DAValues(i)
                End If
            Next

            BinInCounter = BinInCounter + 1

            If BinInCounter = numberofsamples Then
                BinIn = ReadAllDigital(i8061Stat)
                If Not (BinIn = BinInPrev) Then
                    ' Bit 0x100 marks a digital-input report and the low byte carries the inputs,
                    ' so inputs 5 are sent as 261; codes 0, 1 and 2 never have that bit set.
                    BackgroundWorker1.ReportProgress(256 Or BinIn)
                    BinInPrev = BinIn
                End If

                BinInCounter = 0
            End If
            loopcounter = loopcounter + 1


            ' Unlike the D/A channels, the digital output byte is written on every pass.
            OutputAllDigital(i8061Stat, IOCommand.BinByteOut)
            IOCommand.BinByteOutPrev = IOCommand.BinByteOut


            'här kan vi själva styra med att kolla tick ratio
            'Om Tickratio < 1 och sleeptimesingle > 0.55 
            'så avaktivera. Om Tickratio > 1
            'så öka sleeptimesingle med steg 0.1 tills Tickratio < 1

            If K8061BGworker.TickRatio < 1 Then
                ' Reducing stops once the sleep is at or below 0.55, so the sleep cannot be
                ' stepped down past that point.
                If sleeptimesingle > 0.55 Then
                    sleeptimesingle -= CounterStepSize
                End If
            Else
                sleeptimesingle += CounterStepSize
            End If
            ' Conversion rounds to the nearest even integer, so with a step of 0.1, 16 falls to 15
            ' only after six steps, at 15.4.
            sleeptimeinteger = sleeptimesingle
            ' Roughly every ten seconds the card status is checked, the worker pauses once more,
            ' and a code 0 refresh is sent.
            If (((GetTickCount() And &HFFFFFFFFL) - Blockstarttid + &H100000000L) And &HFFFFFFFFL) > 10000 Then
                '----Displayinfo
                K8061BGworker.CheckIOCardStatus(Myiocommand)
                Thread.Sleep(sleeptimeinteger)
                Blockstarttid = GetTickCount() And &HFFFFFFFFL
                BackgroundWorker1.ReportProgress(0)
                infocounter = infocounter + 1
                ' On the eleventh block, about 110 seconds, the rate counters restart, and a ratio
                ' under 0.8 raises the slow A/D warning with code 2.
                If infocounter > 10 Then
                    K8061BGworker.ADCounter = 0
                    K8061BGworker.TickStart = 0
                    infocounter = 0
                    If K8061BGworker.TickRatio < 0.8 Then
                        BackgroundWorker1.ReportProgress(2)

                    End If
                End If
            End If
        Else
            For i = 1 To 4
                ' Setting the values to -1 makes each channel count as changed after waking, so it
                ' is rewritten unless its value is -1.
                Myiocommand.DAValuesPrev(i) = -1
            Next

        End If


        Thread.Sleep(sleeptimeinteger)

        ' Cancellation is checked only after the sleep, so stopping can take up to one sleep
        ' period.
        If BackgroundWorker1.CancellationPending Then
            IOCommand.BinByteOut = 0
            K8061BGworker.ResetOutputs(i8061Stat)
            If K8061StatusForm Is Nothing Then

            Else
                BackgroundWorker1.ReportProgress(1)
            End If
            e.Cancel = True
            GoTo jump

        End If
        GoTo nextblock
jump:

        ' Sent even when code 1 was already reported above; the handler does nothing for a form or
        ' panel that is already Nothing.
        BackgroundWorker1.ReportProgress(1)

        CloseDevices()
        BackgroundWorker1.Dispose()
        ' Marks the command object as idle once the card devices are closed.
        Myiocommand.Started = False


    End Sub
    Private Sub ShowInitInfo(ByRef Myiocommand As ClassIOCommands, ByRef K8061BGworker As ClassK8061)
        Myiocommand.CardAddress = K8061BGworker.CardAddress
      

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Dim pp As Integer = e.ProgressPercentage
        If pp = 1 Then
            If K8061StatusForm Is Nothing Then

            Else
                K8061StatusForm.Dispose()
                K8061StatusForm = Nothing
            End If
            If HuvudFormulär.K8061StatusPanel Is Nothing Then

            Else
                HuvudFormulär.K8061StatusPanel.Dispose()

                HuvudFormulär.K8061StatusPanel = Nothing
            End If
            UpdateMenuToolstripCheckmarks()
        End If

        ' Checked on the masked bit, so it doesn't collide with the exact codes 0, 1 and 2.
        If (pp And &H100) <> 0 Then
            K8061.BinByteIn = pp And &HFF
        End If
        If pp = 2 Then
            Dim IOKortInfoFormulär2 As New IOKortInfoFormulär("A/D-omvandlaren hinner inte uppdatera tillräckligt fort. Se Inställningar - IO-Setup i huvudmenyn.", IOCommand.Infotid * 2000, "Problem med A/D-omvandling på I/O-kort.")
            ' ShowDialog blocks the UI thread until the warning form is closed.
            IOKortInfoFormulär2.ShowDialog()
            IOKortInfoFormulär2.Dispose()

        End If
        If pp = 0 Then
            K8061.CardAddress = IOCommand.CardAddress
            ' Progress information is decoded only in PMode 1.
            If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
                DecodeProgressInfo()
            End If
        End If

    End Sub
End Class
