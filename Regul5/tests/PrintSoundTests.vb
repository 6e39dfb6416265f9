' Printing (cups-pdf is the printer: a print is a PDF in ~/PDF), screen copies, sounds and the
' block list's real elapsed time: the jobs that rest on the Windows stand-ins.
Public Class PrintSoundTests

    Private Shared ReadOnly PdfFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>
    ''' Lets the windows draw themselves (a screen copy copies the screen), runs the print and waits
    ''' (at most 30 s) for the new PDF it makes; returns its size.
    ''' </summary>
    Private Shared Function PrintedPdf(ByVal print As Action) As Long
        Directory.CreateDirectory(PdfFolder)
        Dim Before As New HashSet(Of String)(Directory.GetFiles(PdfFolder, "*.pdf"))
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < 1000
            Application.DoEvents()
        End While
        print()
        sw.Restart()
        While sw.ElapsedMilliseconds < 30000
            Dim Nya = Directory.GetFiles(PdfFolder, "*.pdf").Where(Function(p) Not Before.Contains(p)).ToArray()
            ' cups-pdf writes the file in steps: it is done when its size stays the same for 0.5 s.
            If Nya.Length > 0 AndAlso New FileInfo(Nya(0)).Length > 0 Then
                Dim Size As Long = New FileInfo(Nya(0)).Length
                Threading.Thread.Sleep(500)
                If New FileInfo(Nya(0)).Length = Size Then Return Size
            End If
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        Throw New Xunit.Sdk.XunitException("No PDF in " & PdfFolder & ": is cups-pdf the default printer?")
    End Function

    ''' <summary>The main window in run mode (HMeny's Starta Programmet); the print inside it, then Avsluta.</summary>
    Private Shared Function PrintedInMainWindow(ByVal print As Action(Of HuvudFormulär)) As Long
        Dim Size As Long
        StartMenuTests.InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Size = PrintedPdf(Sub() print(h))
                h.ArkivToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "Avsluta").PerformClick()
            End Sub)
        Return Size
    End Function

    <Fact>
    Public Sub ScreenCopyOfTheMainWindowPrintsAPdf()
        Dim Kopia As Bitmap = Nothing
        Assert.True(PrintedInMainWindow(
            Sub(h)
                Kopia = h.GetFormImage()
                h.ArkivToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "Bildskärmskopia").PerformClick()
            End Sub) > 1000)
        ' The copy covers the whole window, down to its lower right corner.
        Assert.Equal(255, CInt(Kopia.GetPixel(Kopia.Width - 5, Kopia.Height - 5).A))
    End Sub

    <Fact>
    Public Sub TrendSkrivUtPrintsAPdf()
        Assert.True(PrintedInMainWindow(Sub(h) Enumerable.Range(1, 20).Select(Function(i) RegModul.TrendChartForm(i)).First(Function(t) t.Visible).SkrivUtToolStripMenuItem.PerformClick()) > 1000)
    End Sub

    ' The graphics list through its print dialog (OK on the default printer) and ClassDataGridViewPrinter.
    <Fact>
    Public Sub GraphicsListPrintsAPdf()
        Assert.True(PrintedInMainWindow(
            Sub(h)
                Dim g As New GrafikListaFormulär
                g.Show()
                StartMenuTests.Dialogs(Sub() g.PrintButton.PerformClick(), Sub(f) f.AcceptButton.PerformClick())
                g.Dispose()
            End Sub) > 1000)
    End Sub

    <Fact>
    Public Sub PidTestScreenCopyPrintsAPdf()
        Dim Size As Long
        Dim Meny As HMeny = Global.Regul5.My.MyProject.Forms.HMeny
        StartMenuTests.Dialogs(Sub() Meny.Show())
        StartMenuTests.Dialogs(Sub() Meny.PID_Button.PerformClick(),
                               Sub(f) If TypeOf f Is PIDTestFormulär Then Size = PrintedPdf(Sub() CType(f, PIDTestFormulär).PrintButton.PerformClick()))
        Meny.Hide()
        Assert.True(Size > 1000)
    End Sub

    ' The shipped configuration's alarm sound (Ljud\Larm.wav) and a page sound are opened by the MCI
    ' stand-in: the devices they open close with 0 (MCI's "done").
    <Fact>
    Public Sub AlarmSoundAndPageSoundPlayFromTheSoundFolder()
        ConfigTests.LoadShipped()
        Assert.True(LarmHantering.SoundUsed)
        Dim Huvud As HuvudFormulär = Global.Regul5.My.MyProject.Forms.HuvudFormulär
        Huvud.InitiateAlarmSound()
        Huvud.StartAlarmSound()
        Assert.Equal(0, Sound.mciSendString("Close Sound0", 0, 0, 0))

        Dim Ljud As New ClassRegulSound With {.SoundAlias = "Ljud7", .SoundPathAndFileName = "C:\Ljud\Larm.wav"}
        Ljud.PlaySoundOnce()
        Assert.Equal(0, Sound.mciSendString("Close Ljud7", 0, 0, 0))
    End Sub

    ' A 3 s WAV file (8000 bytes a second): the sound dialog reads its length through Shell.Application.
    <Fact>
    Public Sub SoundDialogReadsTheLengthOfAWavFile()
        ConfigTests.LoadShipped()
        Dim Wav As String = Path.Combine(Path.GetTempPath(), "Regul5Test3s.wav")
        Using w As New BinaryWriter(File.Create(Wav))
            w.Write("RIFF".ToCharArray()) : w.Write(36 + 24000) : w.Write("WAVEfmt ".ToCharArray())
            w.Write(16) : w.Write(1S) : w.Write(1S) : w.Write(8000) : w.Write(8000) : w.Write(1S) : w.Write(8S)
            w.Write("data".ToCharArray()) : w.Write(24000) : w.Write(New Byte(23999) {})
        End Using
        Dim Ljud As New ClassRegulSound With {.SoundPathAndFileName = Wav}
        Dim f As New SoundSetupFormulär(1, Ljud, 1)
        f.Show()
        f.Dispose()
        File.Delete(Wav)
        Assert.Equal(3, Ljud.SoundLength)
    End Sub

    ' A TIMER block (B1 on, B2 after 1 s) on the tick count of libkernel32.so; the shipped list is put back.
    <Fact>
    Public Sub TimerBlockSwitchesOnAfterItsTimeHasPassed()
        Dim Shipped As ClassblockListor = RegModul.BlockLista
        RegulatorObjekt.CreateBlockLista()
        RegulatorObjekt.CreateBlockTyper()
        With RegModul.BlockLista
            .FirstTimeFlag = False
            .NumberOfBlocks = 1
            .Block(1).Btyp = 34 : .Block(1).Ipar1 = 1 : .Block(1).Ipar2 = 2 : .Block(1).FPar1 = 1
        End With
        RegModul.B(1) = True : RegModul.B(2) = False
        Try
            RegModul.Blocks.ExecuteBlockList()
            Threading.Thread.Sleep(200)
            RegModul.Blocks.ExecuteBlockList()
            Assert.False(RegModul.B(2))
            Threading.Thread.Sleep(1000)
            RegModul.Blocks.ExecuteBlockList()
            Assert.True(RegModul.B(2))
            ' Its input B(1) going False drops the output.
            RegModul.B(1) = False
            RegModul.Blocks.ExecuteBlockList()
            Assert.False(RegModul.B(2))
        Finally
            RegModul.BlockLista = Shipped
        End Try
    End Sub

End Class
