' The start screen's copy protection, the key reset and the menus' screens.
Imports System.Reflection

Public Class StartMenuTests

    ''' <summary>Raises a control's event the way a user's action does (OnClick, OnKeyDown ...).</summary>
    Friend Shared Sub Raise(ByVal c As Control, ByVal OnEvent As String, ByVal e As EventArgs)
        c.GetType().GetMethod(OnEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' Runs the action while closing the modal windows it opens (message boxes, dialogs); returns
    ''' "type:title" of each. Inside, if given, first runs on each modal window before it is closed.
    ''' </summary>
    Friend Shared Function Dialogs(ByVal action As Action, Optional ByVal inside As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String), failure As Exception = Nothing
        ' Windows already open (an outer dialog) are left alone; one disabled under another's modal
        ' window waits its turn (it can't close until then).
        Dim done As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Using t As New Timer With {.Interval = 150}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If f.Modal AndAlso f.Enabled AndAlso done.Add(f) Then
                                           seen.Add(f.GetType().Name & ":" & f.Text)
                                           Try
                                               If inside IsNot Nothing Then inside(f)
                                           Catch ex As Exception
                                               failure = ex
                                           End Try
                                           If Not f.IsDisposed Then f.Close()
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        If failure IsNot Nothing Then Throw failure
        Return seen
    End Function

    Private Shared Function ShownStartBild() As StartBild
        Dim f As StartBild = Global.Regul5.My.MyProject.Forms.StartBild
        Dialogs(Sub()
                    f.Show()
                    Application.DoEvents()
                End Sub)
        ' The key reset (today's date) gives fresh keys, so every test starts with all tries left.
        Dialogs(Sub() RegModul.DeleteRaspKeys(Now.ToString("yyyyMMdd")))
        Return f
    End Function

    <Fact>
    Public Sub StartScreenRunsTheCheckAndStaysLocked()
        Dim f As StartBild = ShownStartBild()
        Assert.NotNull(RegModul.KeyWorker)
        Assert.False(RegModul.KeyWorker.CheckCP())
        Assert.Equal("Hjälp", f.StartButton.Text)
        Assert.True(f.MotKodTextBox.Visible)
        Assert.Equal("Du har 3 försök kvar.", f.CCLabel1.Text)
    End Sub

    <Fact>
    Public Sub StopSignOpensTheKeyResetAndTodaysDateRenewsTheTries()
        Dim f As StartBild = ShownStartBild()
        Dialogs(Sub() f.CheckMotkod("x"))
        Assert.Equal(2, RegModul.KeyWorker.Value_6_Value)

        Raise(f.PictureBoxStop, "OnClick", EventArgs.Empty)
        Assert.True(f.DeleteTextBox.Visible)
        f.DeleteTextBox.Text = Now.ToString("yyyyMMdd")
        Raise(f.DeleteTextBox, "OnKeyDown", New KeyEventArgs(Keys.Return))
        Assert.Equal(3, RegModul.KeyWorker.Value_6_Value)

        ' Another day's date deletes nothing.
        Dialogs(Sub() f.CheckMotkod("x"))
        f.DeleteTextBox.Text = Now.AddDays(1).ToString("yyyyMMdd")
        Raise(f.DeleteTextBox, "OnKeyDown", New KeyEventArgs(Keys.Return))
        Assert.Equal(2, RegModul.KeyWorker.Value_6_Value)
    End Sub

    <Fact>
    Public Sub WrongCounterCodeCostsATryAndSaysSo()
        Dim f As StartBild = ShownStartBild()
        ' A code without three digits is turned away before the check and costs nothing.
        f.MotKodTextBox.Text = "12"
        Dim seen As List(Of String) = Dialogs(Sub() Raise(f.MotKodTextBox, "OnKeyDown", New KeyEventArgs(Keys.Return)))
        Assert.Equal({"MessageBoxForm:Felaktig motkod"}, seen)
        Assert.Equal(3, RegModul.KeyWorker.Value_6_Value)

        seen = Dialogs(Sub() f.CheckMotkod("x"))
        Assert.Equal({"MessageBoxForm:Felaktig motkod"}, seen)
        Assert.Equal(2, RegModul.KeyWorker.Value_6_Value)
        Assert.Equal("Du har 2 försök kvar.", f.CCLabel1.Text)
        Assert.False(RegModul.KeyWorker.CheckCP())
    End Sub

    ' With the data folder missing, the log file can't be made: that is said, and the wrong code still costs its try.
    <Fact>
    Public Sub WrongCounterCodeWithoutALogFileStillCostsATry()
        Dim f As StartBild = ShownStartBild()
        Dim Folder As String = BasicInfo.ProgramDatafolder
        BasicInfo.ProgramDatafolder = Folder & "\Saknas"
        Try
            Dim seen As List(Of String) = Dialogs(Sub() f.CheckMotkod("x"))
            Assert.Equal({"MessageBoxForm:Regul5", "MessageBoxForm:Felaktig motkod"}, seen)
            Assert.Equal("Du har 2 försök kvar.", f.CCLabel1.Text)
        Finally
            BasicInfo.ProgramDatafolder = Folder
        End Try
    End Sub

    <Fact>
    Public Sub SpentTriesCloseTheCodeBoxAndNeverUnlock()
        Dim f As StartBild = ShownStartBild()
        For i As Integer = 1 To 3
            Dialogs(Sub() f.CheckMotkod("x"))
        Next
        Assert.False(f.MotKodTextBox.Enabled)
        Assert.Equal("-", f.MotKodTextBox.Text)
        Assert.False(RegModul.KeyWorker.CheckCP())
        ' The spent keys are deleted; a restart makes a new ID code.
        Assert.False(RegModul.KeyWorker.CheckIfSubKey_1_KeyExists())
        Dialogs(Sub() RegModul.DeleteRaspKeys(Now.ToString("yyyyMMdd")))
        f.MotKodTextBox.Enabled = True
    End Sub

    ''' <summary>HMeny with the shipped configuration; then the main window through one of its buttons.</summary>
    Friend Shared Function InMainWindow(ByVal Knapp As Func(Of HMeny, Button), ByVal inside As Action(Of HuvudFormulär)) As List(Of String)
        ' From the shipped configuration, whatever another test loaded last.
        ConfigTests.LoadShipped()
        ShownStartBild()
        Dim Meny As HMeny = Global.Regul5.My.MyProject.Forms.HMeny
        Dialogs(Sub()
                    Meny.Show()
                    Application.DoEvents()
                End Sub)
        Assert.True(Knapp(Meny).Enabled)
        Dim seen As List(Of String) = Dialogs(Sub() Knapp(Meny).PerformClick(),
                                              Sub(f) If TypeOf f Is HuvudFormulär Then inside(CType(f, HuvudFormulär)))
        Meny.Hide()
        Return seen
    End Function

    Friend Shared Function MenuItem(ByVal Menu As ToolStripMenuItem, ByVal Text As String) As ToolStripMenuItem
        Return Menu.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = Text)
    End Function

    <Fact>
    Public Sub MainWindowMenusOpenTheirScreensAndStartStaysLocked()
        Dim PanelWidth, BoxRight, Mode As Integer, CloseBox As Boolean
        Dim Inner As New List(Of String)
        Dim seen As List(Of String) = InMainWindow(Function(m) m.ConfigViewButton,
            Sub(h)
                h.HjälpToolstripSubMenuItem(1).PerformClick()
                PanelWidth = h.PrestandaPanel.Width
                BoxRight = MyPrestandaForm.GroupBox3.Right
                CloseBox = MyPrestandaForm.ControlBox
                Inner.AddRange(Dialogs(Sub() h.HjälpToolstripSubMenuItem(4).PerformClick()))
                h.StartMenuItem.PerformClick()
                Mode = BasicInfo.PMode
                MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Contains(seen, Function(s) s.StartsWith("HuvudFormulär:"))
        Assert.Equal(BoxRight + 20, PanelWidth)
        ' Prestanda has no ✕ of its own, which would leave its panel over the menu: the menu removes it.
        Assert.False(CloseBox)
        Assert.Contains(Inner, Function(s) s.StartsWith("AboutBox:"))
        Assert.Equal(2, Mode)
        ' Avsluta ends the main window and hands the main menu back.
        Assert.Equal(0, BasicInfo.PMode)
        Assert.True(Global.Regul5.My.MyProject.Forms.HMeny.Enabled)
    End Sub

    ' Egenskaper → Rutor with no box chosen says so and opens no dialog; the main window goes on.
    <Fact>
    Public Sub BoxPropertiesWithNoBoxChosenOpensNoDialog()
        Dim Inner As New List(Of String), GoesOn As Boolean
        InMainWindow(Function(m) m.ConfigViewButton,
            Sub(h)
                ARP = 0
                ' Only windows still open raise FormClosing as Dialogs closes them: not the dialog that its
                ' Load has already closed (under Mono it stays modal and enabled until its loop sees it).
                Dialogs(Sub() h.PropertiesToolStripSubMenuItem(3).PerformClick(),
                        Sub(f) AddHandler f.FormClosing, Sub() Inner.Add(f.GetType().Name & ":" & f.Text))
                GoesOn = h.Visible And h.DialogResult = DialogResult.None
                MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Equal({"MessageBoxForm:Regul5"}, Inner)
        Assert.True(GoesOn)
    End Sub

    <Fact>
    Public Sub StartProgramRunsTheMainWindow()
        Dim Mode As Integer, Running As Boolean
        InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Mode = BasicInfo.PMode
                Running = h.BlockTimer.Enabled
                MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Equal(1, Mode)
        Assert.True(Running)
    End Sub

    ' A window manager maximizes the main window after it is shown: the page is laid out again on the final size.
    <Fact>
    Public Sub PageIsLaidOutAgainWhenTheWindowGetsItsSize()
        Dim Before, After As Double
        InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Before = RegModul.RegForm(1).Width / BasicInfo.WorkArea.Width
                h.WindowState = FormWindowState.Normal
                h.ClientSize = New Size(CInt(h.ClientSize.Width * 0.75), CInt(h.ClientSize.Height * 0.75))
                Application.DoEvents()
                After = RegModul.RegForm(1).Width / BasicInfo.WorkArea.Width
                MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Equal(Before, After, 2)
    End Sub

    ' A restore wipes the scale lines; the point a panel took while the window was being minimized lies off the screen.
    <Fact>
    Public Sub ScalesComeBackWhenTheirPointLiesOffTheScreen()
        Dim Pixel As Color
        InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Dim f As RegulatorFormulär = RegModul.RegForm(1), r = RegModul.Reg.Regulator(1)
                f.Refresh()
                f.ScreenSkalPoint = New Point(0, Screen.PrimaryScreen.Bounds.Bottom + 400)
                GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.PixelTimer, {EventArgs.Empty})
                ' The top of the Br scale.
                Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
                    g.CopyFromScreen(f.PointToScreen(New Point(r.X_Pos_Bor, r.Stapel_Topp_pos_y)), Point.Empty, New Size(1, 1))
                    Pixel = b.GetPixel(0, 0)
                End Using
                MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Equal(RegModul.Reg.RegRutEgenskaper.Skal_farg.ToArgb(), Pixel.ToArgb())
    End Sub

    <Fact>
    Public Sub OpenedFileGoesFirstInTheRecentListAndOpensFromIt()
        Dim Cfg As String = Nothing
        Dim First As ToolStripMenuItem = Nothing
        Dim Cancelled As List(Of String) = Nothing, SameList, Running As Boolean
        InMainWindow(Function(m) m.ConfigViewButton,
            Sub(h)
                Cfg = BasicInfo.ProgramDatafolder & "\Default.kfg"
                Dialogs(Sub() MenuModule.OpenFile(Cfg, False))
                First = CType(h.OpenMenuItem.DropDownItems(0), ToolStripMenuItem)
                KonfigFileMethods.Konfig_hamtad = False
                Dialogs(Sub() First.PerformClick())
                ' Öppna, then Cancel: nothing loaded, the list shown as it was, the timers still on.
                First = CType(h.OpenMenuItem.DropDownItems(0), ToolStripMenuItem)
                Cancelled = Dialogs(Sub() h.OpenMenuItem.PerformClick())
                SameList = First Is h.OpenMenuItem.DropDownItems(0) And First.Available
                Running = h.GrafikTimer.Enabled
                MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Equal(Cfg, First.Tag)
        Assert.True(KonfigFileMethods.Konfig_hamtad)
        Assert.Equal(1, Cancelled.Count)
        Assert.True(SameList)
        Assert.True(Running)
    End Sub

    <Fact>
    Public Sub RegulatorDialogsOpenWithTheirButtonsInsideAndReadable()
        Dim Outside, Small As New List(Of String)
        Dim seen As New List(Of String)
        InMainWindow(Function(m) m.StartButton,
            Sub(h)
                ' The forms size themselves when they load; the resize component lays the controls out for that size.
                ' Their text is readable (this main window is smaller than the README's screen, where it is 8 pt or more).
                Dim Check = Sub(f As Form)
                                For Each b As Control In f.Controls.OfType(Of Button)()
                                    If Not f.ClientRectangle.Contains(b.Bounds) Then Outside.Add(b.Name)
                                    If b.Font.SizeInPoints < 6.5 Then Small.Add(f.Name & "." & b.Name)
                                Next
                                ' Closed with its Avbryt, as a user does, which also clears BorOpen/OutOpen for the tests after.
                                For Each b As Button In f.Controls.Find("CloseKnapp", False)
                                    b.PerformClick()
                                Next
                            End Sub
                seen.AddRange(Dialogs(Sub() Raise(RegModul.RegForm(1), "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)), Check))
                ' The setpoint and output dialogs of FIC102 (manual), at their shipped sizes.
                seen.AddRange(Dialogs(Sub() RegModul.RegForm(2).Bör_knapp.PerformClick(), Check))
                seen.AddRange(Dialogs(Sub() RegModul.RegForm(2).UT_Knapp.PerformClick(), Check))
                MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Contains(seen, Function(s) s.StartsWith("PIDSetFormulär:"))
        Assert.Contains(seen, Function(s) s.StartsWith("BorFormulär:"))
        Assert.Contains(seen, Function(s) s.StartsWith("UtFormulär:"))
        Assert.Empty(Outside)
        Assert.Empty(Small)
    End Sub

End Class
