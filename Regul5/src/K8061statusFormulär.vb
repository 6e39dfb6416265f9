''' <summary>
''' Status panel of the K8061 card (Hjälp - I/O-kort). The card worker calls SetText from its own
''' thread on every pass while IOCommand.ShowIOStatusForm is set; it shows the sampling pace, the
''' averaged A/D values of channels 1 to 8 ("---" for channels not in use), the digital input and
''' output bytes and the four D/A values.
''' </summary>
Public Class K8061statusFormulär
    Public Delegate Sub SetTextCallback(ByVal SetPoint As String, ByVal CountsPerSecond As String, ByVal TickRatio As String,
        ByVal SleepTime As String, ByVal SleepTimeSingle As String, ByVal BlockUpdRate As String, ByVal NumberOfADSamples As String,
        ByVal AD1 As String, ByVal AD2 As String, ByVal AD3 As String, ByVal AD4 As String,
        ByVal AD5 As String, ByVal AD6 As String, ByVal AD7 As String, ByVal AD8 As String,
        ByVal BinIn As Integer, ByVal BinOut As Integer, ByVal DA1 As Integer, ByVal DA2 As Integer, ByVal DA3 As Integer, ByVal DA4 As Integer)

    Private TimingValueLabel(7) As Label
    Public ADValueLabel(8) As Label
    Private BinInLabel, BinOutLabel As Label
    Public DAValueLabel(4) As Label

    Public Sub New()
        InitializeComponent()
        Dim Rubriker() As String = {"", "Börvärde sampl/s", "Sampl/s", "Tick ratio", "Paus ms", "Paus ms (dec)", "Block/s", "Antal sampl"}
        For i As Integer = 1 To 7
            TimingValueLabel(i) = AddRow(TimingGroupBox, i, Rubriker(i), 110)
        Next
        For i As Integer = 1 To 8
            ADValueLabel(i) = AddRow(ADGroupBox, i, "AD" & Str(i), 60)
        Next
        BinInLabel = AddRow(DigitalGroupBox, 1, "Ingångar", 110)
        BinOutLabel = AddRow(DigitalGroupBox, 2, "Utgångar", 110)
        For i As Integer = 1 To 4
            DAValueLabel(i) = AddRow(DAGroupBox, i, "DA" & Str(i), 60)
        Next
    End Sub

    ''' <summary>
    ''' Adds a caption and a value label showing "--" as row Row of the box; returns the value label.
    ''' </summary>
    Private Function AddRow(ByVal Box As GroupBox, ByVal Row As Integer, ByVal Rubrik As String, ByVal ValueLeft As Integer) As Label
        Dim RubrikLabel As New Label()
        Dim ValueLabel As New Label()
        RubrikLabel.SetBounds(8, Row * 23 - 4, ValueLeft - 10, 17)
        RubrikLabel.Text = Rubrik
        ValueLabel.SetBounds(ValueLeft, RubrikLabel.Top, 60, 17)
        ValueLabel.BorderStyle = BorderStyle.FixedSingle
        ValueLabel.TextAlign = ContentAlignment.MiddleRight
        ValueLabel.Text = "--"
        Box.Controls.Add(RubrikLabel)
        Box.Controls.Add(ValueLabel)
        Return ValueLabel
    End Function

    ''' <summary>
    ''' When called from the worker thread, Invoke re-enters this method on the UI thread.
    ''' </summary>
    Public Sub SetText(ByVal SetPoint As String, ByVal CountsPerSecond As String, ByVal TickRatio As String,
        ByVal SleepTime As String, ByVal SleepTimeSingle As String, ByVal BlockUpdRate As String, ByVal NumberOfADSamples As String,
        ByVal AD1 As String, ByVal AD2 As String, ByVal AD3 As String, ByVal AD4 As String,
        ByVal AD5 As String, ByVal AD6 As String, ByVal AD7 As String, ByVal AD8 As String,
        ByVal BinIn As Integer, ByVal BinOut As Integer, ByVal DA1 As Integer, ByVal DA2 As Integer, ByVal DA3 As Integer, ByVal DA4 As Integer)
        If IsDisposed Then Exit Sub
        If InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetText)
            Me.Invoke(d, New Object() {SetPoint, CountsPerSecond, TickRatio, SleepTime, SleepTimeSingle, BlockUpdRate, NumberOfADSamples,
                                        AD1, AD2, AD3, AD4, AD5, AD6, AD7, AD8, BinIn, BinOut, DA1, DA2, DA3, DA4})
        Else
            Dim Timing() As String = {"", SetPoint, CountsPerSecond, TickRatio, SleepTime, SleepTimeSingle, BlockUpdRate, NumberOfADSamples}
            Dim AD() As String = {"", AD1, AD2, AD3, AD4, AD5, AD6, AD7, AD8}
            Dim DA() As Integer = {0, DA1, DA2, DA3, DA4}
            For i As Integer = 1 To 7
                TimingValueLabel(i).Text = Timing(i)
            Next
            For i As Integer = 1 To 8
                ADValueLabel(i).Text = AD(i)
            Next
            BinInLabel.Text = Str(BinIn)
            BinOutLabel.Text = Str(BinOut)
            For i As Integer = 1 To 4
                DAValueLabel(i).Text = Str(DA(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds K8061StatusForm inside HuvudFormulär.K8061StatusPanel, centred on the main window,
    ''' when they don't exist (at start, and after the worker has closed them).
    ''' </summary>
    Public Shared Sub ShowK8061StatusPanel()
        If HuvudFormulär.K8061StatusPanel Is Nothing Then
            K8061StatusForm = New K8061statusFormulär
            K8061StatusForm.TopLevel = False
            HuvudFormulär.K8061StatusPanel = New Panel
            HuvudFormulär.K8061StatusPanel.BorderStyle = BorderStyle.FixedSingle
            HuvudFormulär.Controls.Add(HuvudFormulär.K8061StatusPanel)
            HuvudFormulär.K8061StatusPanel.Size = K8061StatusForm.Size
            HuvudFormulär.K8061StatusPanel.Controls.Add(K8061StatusForm)
            K8061StatusForm.Show()
            HuvudFormulär.K8061StatusPanel.BringToFront()
            HuvudFormulär.K8061StatusPanel.Left = BasicInfo.WorkArea.Width / 2 - HuvudFormulär.K8061StatusPanel.Width / 2
            HuvudFormulär.K8061StatusPanel.Top = BasicInfo.WorkArea.Height / 2 - HuvudFormulär.K8061StatusPanel.Height / 2
        End If
    End Sub
End Class
