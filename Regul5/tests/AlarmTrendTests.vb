' Alarms: the main window's AlarmTimer feeding the alarm window, and the rules of ClassLarmHantering
' (limit crossed, acknowledged, cleared, binary alarm). Trends: the trend window's grid and curve boxes.
Public Class AlarmTrendTests

    ' Regulator 1 is a shown PID regulator with limits 20 / 80 and its panel; a fresh alarm list of
    ' 10 rows, no sound, no start delay.
    Private Shared Sub SetUp()
        RegModul.Reg = New RegulatorInfo(12)
        RegModul.LarmHantering = New ClassLarmHantering
        LarmHantering.SoundUsed = False
        LarmHantering.SupressTime = 0
        RegulatorObjekt.CreateLarmLista()
        RegForm(1) = New RegulatorFormulär(1)
        With Reg.Regulator(1)
            .RegTyp = RegulatorTypeEnum.PID_Reg : .Used = True : .KretsNamn = "LIC-01"
            .LågLarm = 20 : .HögLarm = 80 : .Ärvärde = 50
        End With
        Global.Regul5.My.MyProject.Forms.HuvudFormulär.LarmfönstertoolstripMenuItem = New ToolStripMenuItem
        B(LarmHantering.LarmToB) = False
    End Sub

    <Fact>
    Public Sub RegulatorPastItsHighLimitShowsInTheAlarmWindowAndIsAcknowledged()
        SetUp()
        Dim Huvud As HuvudFormulär = Global.Regul5.My.MyProject.Forms.HuvudFormulär
        Dim Larm As LarmFormulär = Global.Regul5.My.MyProject.Forms.LarmFormulär
        Larm.Show()
        Reg.Regulator(1).Ärvärde = 90
        Huvud.AlarmTimer.Interval = 10
        Huvud.AlarmTimer.Enabled = True
        Dim Start As Date = Now
        While Larmlista(1).LarmStatus = 0 AndAlso (Now - Start).TotalSeconds < 5
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Huvud.AlarmTimer.Enabled = False
        Dim Rad As DataGridViewRow = Larm.DataGridView1.Rows(0)
        Assert.Equal(LarmHantering.NumberOfGridRows, Larm.DataGridView1.Rows.Count)
        Assert.Equal("LIC-01", CStr(Rad.Cells(1).Value))
        Assert.Equal("Hög", CStr(Rad.Cells(2).Value))
        Assert.Equal(LarmHantering.Color_ett, Rad.DefaultCellStyle.ForeColor)
        Assert.True(B(LarmHantering.LarmToB))

        LarmHantering.KvitteraLarm()
        Assert.Equal(LarmHantering.Color_två, Rad.DefaultCellStyle.ForeColor)
        Assert.Equal(2, Reg.Regulator(1).HöglarmStatus)
        Assert.False(B(LarmHantering.LarmToB))
        Larm.Close()
    End Sub

    ' Larmgränser: the limit dialog of the active regulator (ARP) writes a typed high limit on OK.
    <Fact>
    Public Sub LimitDialogWritesTheTypedHighLimitToTheRegulator()
        SetUp()
        BasicInfo.WorkArea = New Rectangle(0, 24, 1200, 700)
        ARP = 1
        Dim d As New LarmSetFormulär(1)
        d.Show()
        d.HText.Text = "70"
        d.OKKnapp.PerformClick()
        Assert.Equal(70.0F, Reg.Regulator(1).HögLarm)
        Assert.Equal(20.0F, Reg.Regulator(1).LågLarm)
        Assert.True(d.IsDisposed)
    End Sub

    ' Percent mode on a loop scaled 0..200: a low limit typed (Enter) is taken as percent, and the
    ' high limit the dialog shows is kept as it was.
    <Fact>
    Public Sub LimitDialogInPercentModeTakesTheTypedPercent()
        SetUp()
        Reg.Procent = True
        Reg.Regulator(1).Slope = 2
        Dim d = LimitDialog()
        d.LText.Text = "30"
        StartMenuTests.Raise(d.LText, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        d.OKKnapp.PerformClick()
        Assert.Equal(30.0F, Reg.Regulator(1).LågLarm)
        Assert.Equal(80.0F, Reg.Regulator(1).HögLarm)
    End Sub

    ' The limit dialog of regulator 1 (after SetUp and any scaling the test sets), shown.
    Private Shared Function LimitDialog() As LarmSetFormulär
        BasicInfo.WorkArea = New Rectangle(0, 24, 1200, 700)
        ARP = 1
        Dim d As New LarmSetFormulär(1)
        d.Show()
        Return d
    End Function

    ' Runs Act with the thread in culture Namn and BasicInfo's decimal separator to match.
    Private Shared Sub InCulture(Namn As String, Act As Action)
        Dim Kultur = Threading.Thread.CurrentThread.CurrentCulture, Sep As Char = BasicInfo.NumberDecimalSeparator
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(Namn)
        BasicInfo.NumberDecimalSeparator = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        Try
            Act()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Kultur
            BasicInfo.NumberDecimalSeparator = Sep
        End Try
    End Sub

    ' Engineering units with a comma decimal: the dialog shows 121,5 for a high limit of 81 % on a
    ' loop scaled 0..150, and OK with nothing typed keeps 81.
    <Fact>
    Public Sub LimitDialogKeepsTheHighLimitItShowsWithACommaDecimal()
        SetUp()
        Reg.Regulator(1).Slope = 1.5F : Reg.Regulator(1).HögLarm = 81
        InCulture("sv-SE", Sub()
                               Dim d = LimitDialog()
                               Assert.Equal("121,5", d.HText.Text)
                               d.OKKnapp.PerformClick()
                           End Sub)
        Assert.Equal(81.0F, Reg.Regulator(1).HögLarm)
    End Sub

    ' A loop scaled 0..2000 shown without decimals (en-US): limits 60 / 80 % are 1200 / 1600, and
    ' Enter on the low limit as shown, then Verkställ, keeps 60 / 80.
    <Fact>
    Public Sub LimitDialogReadsBackLimitsOfAThousandOrMore()
        SetUp()
        With Reg.Regulator(1)
            .Slope = 20 : .Ärvdec = 0 : .LågLarm = 60
        End With
        InCulture("en-US", Sub()
                               Dim d = LimitDialog()
                               StartMenuTests.Raise(d.LText, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                               d.VerkställKnapp.PerformClick()
                           End Sub)
        Assert.Equal(60.0F, Reg.Regulator(1).LågLarm)
        Assert.Equal(80.0F, Reg.Regulator(1).HögLarm)
    End Sub

    ' Limits 20 / 80: a low limit of 90 typed (Enter), then a high limit of 10, are refused like an
    ' out-of-range entry, so Verkställ leaves 20 / 80 in the regulator.
    <Fact>
    Public Sub LimitDialogRefusesTypedLimitsThatCross()
        SetUp()
        Dim d = LimitDialog()
        d.LText.Text = "90"
        StartMenuTests.Raise(d.LText, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        d.HText.Text = "10"
        StartMenuTests.Raise(d.HText, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        d.VerkställKnapp.PerformClick()
        Assert.Equal(20.0F, Reg.Regulator(1).LågLarm)
        Assert.Equal(80.0F, Reg.Regulator(1).HögLarm)
    End Sub

    ' A high limit of 150 % typed, then OK: the dialog stays open with the high box marked red.
    <Fact>
    Public Sub LimitDialogMarksARefusedHighLimitOnOK()
        SetUp()
        Dim d = LimitDialog()
        d.HText.Text = "150"
        d.OKKnapp.PerformClick()
        Assert.False(d.IsDisposed)
        Assert.Equal(Color.Red, d.HText.BackColor)
    End Sub

    ' Alarm window settings: OK puts the edited copy in place and rebuilds the alarm list.
    <Fact>
    Public Sub AlarmWindowSettingsTakeEffectOnOK()
        SetUp()
        Dim d As New LarmInstForm
        d.Show()
        d.L_list_textbox.Text = "15"
        d.LarmAutoCheck.Checked = True
        d.OKButton.PerformClick()
        Assert.Equal(15, LarmHantering.NumberOfGridRows)
        Assert.True(LarmHantering.auto_size)
        Assert.Equal(15, Larmlista.GetUpperBound(0))
    End Sub

    ' Alarm window settings: a sound file picked in the file dialog, then Avbryt, leave the alarm's
    ' sound as it was.
    <Fact>
    Public Sub SoundFilePickedThenAvbrytKeepsTheAlarmSound()
        SetUp()
        Dim d As New LarmInstForm
        d.Show()
        Dim Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Wav As String = Path.Combine(Path.GetTempPath(), "Larm.wav")
        File.WriteAllBytes(Wav, {})
        StartMenuTests.Dialogs(Sub() StartMenuTests.Raise(d.SoundFileTextBox, "OnClick", EventArgs.Empty),
            Sub(f)
                CType(GetType(FileDialog).GetField("fileNameComboBox", Flags).GetValue(d.OpenFileDialog1), ComboBox).Text = Wav
                CType(GetType(FileDialog).GetField("openSaveButton", Flags).GetValue(d.OpenFileDialog1), Button).PerformClick()
            End Sub)
        Assert.Equal("Larm.wav", d.SoundFileTextBox.Text)
        d.AvbrytButton.PerformClick()
        File.Delete(Wav)
        Assert.Equal("Siren.mp3", LarmHantering.Soundfile)
    End Sub

    ' Binary alarm settings: a row added with flag B(300) reaches LarmHantering on OK.
    <Fact>
    Public Sub BinaryAlarmSetupAddsAnAlarmOnItsFlag()
        SetUp()
        Dim d As New BinLarmSetupFormulär
        d.Show()
        d.AddRowButton.PerformClick()
        d.DataGridView1.Rows(0).Cells(1).Value = "B(300)"
        d.DataGridView1.Rows(0).Cells(2).Value = "Nivå hög"
        d.OKButton.PerformClick()
        Assert.Equal(1, LarmHantering.NumberOfBinAlarms)
        Assert.Equal(300, LarmHantering.BinLarm(1).BIndex)
        Assert.Equal("Nivå hög", LarmHantering.BinLarm(1).LarmText)
    End Sub

    <Fact>
    Public Sub LowLimitCrossedGivesOneAlarmUntilClearedAfterAcknowledge()
        SetUp()
        Reg.Regulator(1).Ärvärde = 10
        LarmHantering.Alarmhandler(1)
        LarmHantering.Alarmhandler(1)
        Assert.Equal(1, Reg.Regulator(1).LåglarmStatus)
        Assert.Equal(1, Larmlista(1).LarmTyp)
        Assert.Equal(0, Larmlista(2).LarmStatus)

        ' Back inside the limit but not acknowledged: the alarm stays.
        Reg.Regulator(1).Ärvärde = 50
        LarmHantering.Alarmhandler(1)
        Assert.Equal(1, Larmlista(1).LarmStatus)

        LarmHantering.KvitteraLarm()
        LarmHantering.Alarmhandler(1)
        Assert.Equal(0, Reg.Regulator(1).LåglarmStatus)
        Assert.Equal(3, Larmlista(1).LarmStatus)
        LarmHantering.RensaLarmLista()
        Assert.Equal(0, Larmlista(1).LarmStatus)

        ' Cleared, so the next crossing is a new alarm.
        Reg.Regulator(1).Ärvärde = 10
        LarmHantering.Alarmhandler(1)
        Assert.Equal(1, Larmlista(1).LarmStatus)

        ' A jump past the high limit clears the acknowledged low alarm but keeps the new high one.
        LarmHantering.KvitteraLarm()
        Reg.Regulator(1).Ärvärde = 90
        LarmHantering.Alarmhandler(1)
        Assert.Equal(1, Larmlista(1).LarmStatus)
    End Sub

    <Fact>
    Public Sub AcknowledgedAlarmStaysWhileValueIsOutsideItsLimit()
        SetUp()
        Reg.Regulator(1).Ärvärde = 95
        LarmHantering.Alarmhandler(1)
        LarmHantering.KvitteraLarm()
        LarmHantering.Alarmhandler(1)
        Assert.Equal(2, Reg.Regulator(1).HöglarmStatus)
        Assert.Equal(2, Larmlista(1).LarmStatus)
    End Sub

    <Fact>
    Public Sub BinaryAlarmIsRaisedOnceAcknowledgedAndClearedWhenItsInputFalls()
        SetUp()
        LarmHantering.NumberOfBinAlarms = 1
        LarmHantering.CreateBinAlarmObjects(1)
        LarmHantering.BinLarm(1).BIndex = 300
        B(300) = True
        LarmHantering.BinLarmHandler()
        LarmHantering.BinLarmHandler()
        Assert.Equal(11, Larmlista(1).LarmStatus)
        Assert.Equal(11, Larmlista(1).Regnummer)
        Assert.Equal(4, Larmlista(1).LarmTyp)
        Assert.Equal(0, Larmlista(2).LarmStatus)

        LarmHantering.KvitteraLarm()
        Assert.Equal(12, LarmHantering.BinLarm(1).Status)
        LarmHantering.AvmarkeraBinLarm()
        Assert.Equal(12, Larmlista(1).LarmStatus)

        B(300) = False
        LarmHantering.AvmarkeraBinLarm()
        Assert.Equal(13, Larmlista(1).LarmStatus)
        LarmHantering.RensaLarmLista()
        Assert.Equal(10, LarmHantering.BinLarm(1).Status)
        Assert.Equal(0, Larmlista(1).LarmStatus)

        ' An entry pushed off the full list frees its input for a new alarm.
        B(300) = True
        LarmHantering.BinLarmHandler()
        For n As Integer = 1 To LarmHantering.NumberOfGridRows : LarmHantering.NyttLarm(1, 2) : Next
        Assert.Equal(10, LarmHantering.BinLarm(1).Status)
    End Sub

    ' Trend Nr (1 if not given) with two curves on page 1, built as InitiateMainPage builds a trend
    ' window.
    Private Shared Function TrendWindow(Optional ByVal Nr As Integer = 1) As TrendChartFormulär
        SetUp()
        BasicInfo.VBild = 1
        Trend(0) = New ClassTrender(0)
        Trend(1) = New ClassTrender(1)
        Trend(Nr) = New ClassTrender(Nr)
        Trend(Nr).AntalKurvor = 2
        Trend(Nr).Synlig(1) = True
        TrendChartForm(Nr) = New TrendChartFormulär(Nr)
        Dim f As TrendChartFormulär = TrendChartForm(Nr)
        f.UserChartControl11.InitializeGraph(Nr)
        f.Show()
        f.ApplyTrendConfiguration(1)
        Return f
    End Function

    ' A click on the trend window's chart chooses it, its context menu switches the grid, a curve's
    ' check box hides the curve.
    <Fact>
    Public Sub TrendWindowIsChosenByAClickSwitchesGridAndHidesACurve()
        Dim f As TrendChartFormulär = TrendWindow()
        ATP = 0
        StartMenuTests.Raise(f.UserChartControl11, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Equal(1, ATP)
        Dim Rutnät As Boolean = Trend(1).GridOn(1)
        f.RutnätAvPåToolStripMenuItem.PerformClick()
        Assert.Equal(Not Rutnät, Trend(1).GridOn(1))
        Assert.Equal(Not Rutnät, f.RutnätAvPåToolStripMenuItem.Checked)

        Assert.Equal(Trend(1).Kurva(1).CVisible, f.KCheckBox(1).Checked)
        f.KCheckBox(1).Checked = Not f.KCheckBox(1).Checked
        Assert.Equal(f.KCheckBox(1).Checked, Trend(1).Kurva(1).CVisible)
        f.Close()
    End Sub

    ' Trend properties: a text typed in the text editor stays after Verkställ, an unticked text is
    ' hidden by it, and a changed curve count rebuilds the trend window's labels (which says so).
    <Fact>
    Public Sub TrendTextFromItsEditorStaysAndItsCheckBoxHidesItAfterVerkställ()
        Dim f As TrendChartFormulär = TrendWindow()
        If BildEgenskaper(1) Is Nothing Then RegulatorObjekt.CreateBilder()
        ATP = 1
        Dim p As TR_VAL_GEM_EG = Global.Regul5.My.MyProject.Forms.TR_VAL_GEM_EG
        p.Show()
        Dim t As New TrendTexterSetup(1, 1, 1)
        t.Show()
        t.TrendTextBox.Text = "Nivå i tanken"
        t.Close()
        p.TrendTextCheckBox_1.Checked = False
        p.Ant_kurv_text.Text = "3"
        Dim seen As List(Of String) = StartMenuTests.Dialogs(Sub() p.ApplyButton.PerformClick())
        p.AvbrytButton.PerformClick()
        f.Close()
        Assert.Equal("Nivå i tanken", Trend(1).TrendText.Text(1))
        Assert.False(Trend(1).TrendText.Synlig(1))
        Assert.Contains(seen, Function(s) s.StartsWith("MessageBoxForm:"))
    End Sub

    ' A curve's A() and thickness boxes hold a number longer than an Integer to their limits.
    <Fact>
    Public Sub CurveDialogHoldsALongTypedNumberToTheBoxLimits()
        Dim f As TrendChartFormulär = TrendWindow()
        ATP = 1
        Trend(1).Kurva(1).Sigtyp = 3
        Dim k As New TRSVLFRM(f, 1)
        k.Show()
        k.GroupBox1.Controls.OfType(Of TextBox)().Single().Text = "99999999999"
        k.TjockTextBox.Text = "99999999999"
        k.OKButton.PerformClick()
        f.Close()
        Assert.Equal(500, Trend(1).Kurva(1).Signummer)
        Assert.Equal(10, Trend(1).Kurva(1).Tjocklek)
    End Sub

    ' A curve count raised twice before the return to the main menu: each Verkställ rebuilds the
    ' trend window's rows in place of the old ones, without a crash.
    <Fact>
    Public Sub CurveCountRaisedTwiceRebuildsTheTrendRows()
        Dim f As TrendChartFormulär = TrendWindow()
        If BildEgenskaper(1) Is Nothing Then RegulatorObjekt.CreateBilder()
        ATP = 1
        Dim p As TR_VAL_GEM_EG = Global.Regul5.My.MyProject.Forms.TR_VAL_GEM_EG
        p.Show()
        p.Ant_kurv_text.Text = "3"
        StartMenuTests.Dialogs(Sub() p.ApplyButton.PerformClick())
        p.Ant_kurv_text.Text = "4"
        StartMenuTests.Dialogs(Sub() p.ApplyButton.PerformClick())
        p.AvbrytButton.PerformClick()
        Assert.Equal(3, f.Controls.OfType(Of CheckBox)().Count())
        f.Close()
    End Sub

    ' Trend 2's window on picture 1 takes trend 2's label font when its settings are applied.
    <Fact>
    Public Sub TrendWindowTakesItsOwnTrendsLabelFont()
        Dim f As TrendChartFormulär = TrendWindow(2)
        Trend(2).FontAutoSize_t = False
        Trend(2).FontTextrutor(1) = New Font(FontFamily.GenericSerif, 13)
        f.ApplyTrendConfiguration(1)
        Assert.Equal(13.0F, f.TagLabel(1).Font.Size)
        f.Close()
    End Sub

    ' A modal alarm dialog closed by its Avbryt button hands the window below back (under Mono a
    ' form ended by Dispose alone left its owner disabled).
    <Fact>
    Public Sub BinaryAlarmDialogCancelledLeavesTheOwnerUsable()
        SetUp()
        Dim Owner As New Form
        Owner.Show()
        StartMenuTests.Dialogs(Sub() Call New BinLarmSetupFormulär().ShowDialog(),
                               Sub(d) CType(d, BinLarmSetupFormulär).AvbrytButton.PerformClick())
        Assert.True(Owner.Enabled)
        Owner.Close()
    End Sub

End Class
