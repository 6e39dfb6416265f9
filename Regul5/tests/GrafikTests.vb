' Process pictures: graphics objects on the pages (ClassGrafik), their editors, the graphics list
' and the linearisation tables.
Public Class GrafikTests
    Implements IDisposable
    Private ReadOnly Mode As Integer = RegModul.BasicInfo.PMode, Bild As Integer = RegModul.BasicInfo.VBild

    ''' <summary>Each test leaves the program's mode and page as it found them.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RegModul.BasicInfo.PMode = Mode
        RegModul.BasicInfo.VBild = Bild
    End Sub

    ''' <summary>Empties page Bild, shows it in the given mode (1 run, 2 configure).</summary>
    Private Shared Sub Prepare(ByVal Mode As Integer, ByVal Bild As Integer)
        If RegModul.BildEgenskaper(Bild) Is Nothing Then RegulatorObjekt.CreateBilder()
        RegModul.BasicInfo.WorkArea = New Rectangle(0, 30, 1200, 800)
        RegModul.BasicInfo.PMode = Mode
        RegModul.BasicInfo.VBild = Bild
        RegModul.Grafik.RemoveAllGraphicObjectsOnScreen(Bild)
        RegModul.Grafik.Grafiklista(Bild).Clear()
        RegModul.Grafik.AddDummyObjectToList(Bild)
        RegModul.Grafik.EditFormOpen = False
    End Sub

    <Fact>
    Public Sub ValueDisplayIsPlacedOnItsPageAndFollowsItsSignalOnItsOwnTimer()
        Prepare(1, 3)
        RegModul.A(7) = 42.5F
        Dim v As New ClassGrafikVärde With {.SigTyp = 6, .SigNummer = 7, .DecAntal = 1, .PreText = "T=", .OwnTimerUsed = True, .UpdateRate = 50}
        RegModul.Grafik.AddVärdeObjectToList(v, 3)
        RegModul.Grafik.CreateAndDrawAllObjects(3)
        Global.Regul5.My.MyProject.Forms.HuvudFormulär.GrafikTimer.Enabled = False ' only the object's own timer
        Try
            Assert.Same(Global.Regul5.My.MyProject.Forms.HuvudFormulär, v.VärdeLabel.Parent)
            Assert.Equal(v.Tag, CInt(v.VärdeLabel.Tag))
            Dim Expected As String = "T=" & FormatNumber(42.5, 1)
            Dim Until As Date = Now.AddSeconds(5)
            Do While v.VärdeLabel.Text <> Expected AndAlso Now < Until
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            Assert.Equal(Expected, v.VärdeLabel.Text)
        Finally
            RegModul.Grafik.StopGrafikTimers(3)
        End Try
    End Sub

    ' The shipped page 1 in run mode, started from the main menu: the value display and the bar
    ' follow regulator 1 on the main window's graphics timer, from the first tick on.
    <Fact>
    Public Sub RunModePageObjectsFollowTheirSignalsFromTheStart()
        Dim Expected, Shown As String, ExpectedTop, BarTop As Integer
        StartMenuTests.InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Dim v As ClassGrafikVärde = RegModul.Grafik.Grafiklista(1).OfType(Of ClassGrafikVärde)().First()
                Dim s As ClassGrafikStapel = RegModul.Grafik.Grafiklista(1).OfType(Of ClassGrafikStapel)().First()
                Dim Deadline As Date = Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                    Expected = RegModul.Grafik.CreateVärdelabelText(v)
                    ' An upward bar keeps its foot: its top is YposP + LängdP - the output's length.
                    ExpectedTop = s.YposP + s.LängdP - CInt(RegModul.Reg.Regulator(s.SigNummer).Utsignal / 100 * s.LängdP)
                Loop Until (v.VärdeLabel.Text = Expected And s.StapelLabel.Top = ExpectedTop) Or Now > Deadline
                Shown = v.VärdeLabel.Text
                BarTop = s.StapelLabel.Top
                h.ArkivToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "Avsluta").PerformClick()
            End Sub)
        Assert.Equal(Expected, Shown)
        Assert.Equal(ExpectedTop, BarTop)
    End Sub

    ' Bilder → Bild 2 → Processbild: the regulator panels shown again draw their scales, and the
    ' page's objects are updated again.
    <Fact>
    Public Sub PanelsShownAgainAfterAPageSwitchDrawTheirScales()
        Dim Drawn, Ticking As Boolean
        StartMenuTests.InMainWindow(Function(m) m.StartButton,
            Sub(h)
                h.PageMenuItem(2).PerformClick()
                h.PageMenuItem(1).PerformClick()
                Dim Until As Date = Now.AddSeconds(5)
                Do
                    Application.DoEvents()
                    Drawn = RegModul.RegForm(1).SkalorRitade
                Loop Until Drawn OrElse Now > Until
                Ticking = h.GrafikTimer.Enabled     ' the page's value displays follow their signals
                h.ArkivToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "Avsluta").PerformClick()
            End Sub)
        Assert.True(Drawn)
        Assert.True(Ticking)
    End Sub

    <Fact>
    Public Sub BarMadeInItsEditorIsAddedToThePageAndShown()
        Prepare(2, 4)
        Dim s As New ClassGrafikStapel(0) With {.SigTyp = 5, .SigNummer = 1}
        Dim f As New GrafikStapelFormulär(4, s, -1)
        f.Show()
        Application.DoEvents()
        f.ApplyButton.PerformClick()
        f.OKButton.PerformClick()
        Assert.Equal(2, RegModul.Grafik.Grafiklista(4).Count)
        Assert.Same(s, RegModul.Grafik.Grafiklista(4)(1))
        Assert.Same(Global.Regul5.My.MyProject.Forms.HuvudFormulär, s.StapelLabel.Parent)
        Assert.Equal(s.Tag, CInt(s.StapelLabel.Tag))
        Assert.Equal(1, s.ThisItemNr)
    End Sub

    ' Run mode: a bar at 50 % that is dragged keeps its full length and its foot.
    <Fact>
    Public Sub BarDraggedInRunModeKeepsItsLengthAndFoot()
        Prepare(1, 14)
        RegModul.A(9) = 50.0F
        Dim s As New ClassGrafikStapel(0) With {.SigTyp = 5, .SigNummer = 9}
        RegModul.Grafik.AddStapelObjectToList(s, 14)
        RegModul.Grafik.CreateAndDrawAllObjects(14)
        RegModul.Grafik.StopGrafikTimers(14)
        Dim Foot As Integer = s.YposP + s.LängdP
        s.Updatestapellabel(14, 1, True)
        s.ShowNewLabelPositionAndSize()     ' as each drag step does
        s.Updatestapellabel(14, 1, True)
        Assert.Equal(110, s.LängdP)
        Assert.Equal(Foot, s.StapelLabel.Bottom)
    End Sub

    ' The program joins the image path with backslashes; libgdiplus opens it (libwinpath.so).
    <Fact>
    Public Sub RotameterEditorShowsTheShippedBackgroundPicture()
        ConfigTests.LoadShipped()
        Dim f As New GrafikRotameterFormulär(1, New ClassGrafikRotameter(0), -1)
        Try
            Assert.Empty(StartMenuTests.Dialogs(Sub() f.Show()))
            Assert.NotNull(f.PictureBox1.BackgroundImage)
            Assert.Equal("RotameterDefault.png", f.FileTextBox.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' A rotating picture from an indexed (GIF) file is loaded and drawn turned.
    <Fact>
    Public Sub RotatingPictureFromAGifFileIsDrawn()
        Prepare(2, 11)
        Dim Gif As String = IO.Path.Combine(IO.Path.GetTempPath(), "r5-bildvinkel.gif")
        Using b As New Bitmap(20, 10)
            b.Save(Gif, System.Drawing.Imaging.ImageFormat.Gif)
        End Using
        Dim r As New ClassGrafikBildVinkel With {.NewImageFileName = Gif}
        RegModul.Grafik.AddBildVinkelObjectToList(r, 11)
        RegModul.Grafik.CreateAndPlaceBildVinkelPanel(r)
        r.DrawImage(r.MyImage, r.BildVinkelPictureBox, 45, 1, True, True)
        Assert.Equal(Gif, r.ImageNameValidated)
    End Sub

    ' A new gauge from the list (no object, the list's tag) is added after the page's objects.
    <Fact>
    Public Sub GaugeMadeInItsEditorKeepsThePageObjects()
        Prepare(2, 9)
        Dim v As New ClassGrafikVärde With {.SigTyp = 6, .SigNummer = 7}
        RegModul.Grafik.AddVärdeObjectToList(v, 9)
        Dim f As New GrafikManometerFormular(9, Nothing, 0)
        f.Show()
        Application.DoEvents()
        f.GroupBox1.Controls.OfType(Of RadioButton)().First().PerformClick()   ' Börvärde
        f.GroupBox2.Controls.OfType(Of RadioButton)().First().PerformClick()   ' regulator 1
        f.ApplyButton.PerformClick()
        f.OKButton.PerformClick()
        Assert.Equal(3, RegModul.Grafik.Grafiklista(9).Count)
        Assert.Same(v, RegModul.Grafik.Grafiklista(9)(1))
    End Sub

    <Fact>
    Public Sub ValueDisplayEditorStoresCommentAndOwnTimer()
        Prepare(2, 10)
        Dim v As New ClassGrafikVärde With {.SigTyp = 6, .SigNummer = 7}
        Dim f As New GrafikVärdeFormulär(10, v, -1)
        f.Show()
        Application.DoEvents()
        Try
            f.CommentTextBox.Text = "Nivå i tanken"
            f.OwnTimerUsedCheckBox.Checked = True
            Assert.True(f.UpdateRateTextBox.Enabled)
            f.UpdateRateTextBox.Text = "4"
            StartMenuTests.Raise(f.UpdateRateTextBox, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("Nivå i tanken", v.Comment)
            Assert.True(v.OwnTimerUsed)
            Assert.Equal(4.0F, v.UpdateRate)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Run mode: a scroll bar made in its editor (Verkställ, then OK) on FIC102's setpoint holds one
    ' track bar, and dragging it to 80 % sets the setpoint.
    <Fact>
    Public Sub ScrollBarMadeInItsEditorHasOneTrackBarThatSetsItsSignal()
        Dim Bars As List(Of TrackBar) = Nothing, Setpoint, Old As Single
        StartMenuTests.InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Old = RegModul.Reg.Regulator(2).Börvärde
                Dim s As New ClassGrafikScrollBar(0) With {.SigTyp = 1, .SigNummer = 2}
                Dim f As New GrafikScrollBarFormulär(1, s, -1)
                f.Show()
                Application.DoEvents()
                f.ApplyButton.PerformClick()
                f.OKButton.PerformClick()
                Bars = s.ScrollBarPanel.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.OfType(Of TrackBar)()).ToList()
                s.GrafikTimerTickHandler(Nothing, EventArgs.Empty)
                Bars(0).Value = 800
                s.GrafikTimerTickHandler(Nothing, EventArgs.Empty)
                Setpoint = RegModul.Reg.Regulator(2).Börvärde
                RegModul.Reg.Regulator(2).Börvärde = Old
                RegModul.Grafik.DeleteGraphicObject(1, s.Tag)
                h.ArkivToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "Avsluta").PerformClick()
            End Sub)
        Assert.Single(Bars)
        Assert.Equal(80.0F, Setpoint)
    End Sub

    ' A page's scroll bar without its indicator is built and updated, and its 3D frame lies on the
    ' chart in its panel.
    <Fact>
    Public Sub ScrollBarWithoutIndicatorIsBuiltWithItsFrame()
        Prepare(2, 10)
        RegModul.A(5) = 30.0F
        Dim s As New ClassGrafikScrollBar(0) With {.SigTyp = 6, .SigNummer = 5, .StyrA = False, .Indikator = False}
        RegModul.Grafik.AddScrollBarObjectToList(s, 10)
        RegModul.Grafik.CreateAndDrawAllObjects(10)
        RegModul.Grafik.StopGrafikTimers(10)
        s.UpdateScrollBarPanel(10, 1, True)
        Dim Drawn = CType(GetType(com.quinncurtis.chart2dnet.ChartView).GetField("ChartObjects", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(s.userchartcontrol11), IEnumerable)
        Assert.Contains(s.frame3d, Drawn.Cast(Of Object)())
    End Sub

    ' Configure mode: a left-button drag on a scroll bar's caption, the cursor still where it was
    ' pressed, leaves the panel in its place on the page and the caption in its place in the panel.
    <Fact>
    Public Sub ScrollBarCaptionDragMovesOnlyItsPanel()
        Prepare(2, 10)
        Dim s As New ClassGrafikScrollBar(0) With {.SigTyp = 6, .SigNummer = 5, .XposP = 600, .YposP = 600}
        RegModul.Grafik.AddScrollBarObjectToList(s, 10)
        RegModul.Grafik.CreateAndDrawAllObjects(10)
        RegModul.Grafik.StopGrafikTimers(10)
        Dim Panel As Point = s.ScrollBarPanel.Location, Caption As Point = s.BarTextLabel.Location
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        s.HandleDynamicLabelMouseDown(s.BarTextLabel, e)
        s.HandleDynamicLabelMouseMove(s.BarTextLabel, e)
        Assert.Equal(Panel, s.ScrollBarPanel.Location)
        Assert.Equal(Caption, s.BarTextLabel.Location)
    End Sub

    ' Rightward, at 100 % the circle (as wide as the tube is high) reaches the tube's right end.
    <Fact>
    Public Sub RightwardRotameterTravelEndsAtTheTubesRightEnd()
        Dim r As New ClassGrafikRotameter(0) With {.Riktning = 2, .PanelBreddP = 400, .PanelHöjdP = 40}
        r.ConvertRotAreaToPixels()
        r.CalcScalePositions()
        Assert.Equal(r.RotBreddP, r.ScaleLength + r.RotLängdP)   ' 80 = 46 + 34
    End Sub

    ' Run mode: the line's stroke sits on the signal's position, 20 % up from the foot.
    <Fact>
    Public Sub LineStrokeFollowsItsSignal()
        Prepare(1, 12)
        RegModul.A(8) = 20.0F
        Dim l As New ClassGrafikLinje(0) With {.SigTyp = 6, .SigNummer = 8}
        RegModul.Grafik.AddLinjeObjectToList(l, 12)
        RegModul.Grafik.CreateAndDrawAllObjects(12)
        RegModul.Grafik.StopGrafikTimers(12)
        l.GrafikTimerTickHandler(Nothing, EventArgs.Empty)
        Assert.InRange(l.StreckLabel.Top + l.Tjocklek / 2, l.YPosP + l.LängdP * 0.8 - 1, l.YPosP + l.LängdP * 0.8 + 1)
    End Sub

    ' A double-click on a control of the page, as the page raises it.
    Private Shared Sub DoubleClick(ByVal c As Control)
        GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0)})
    End Sub

    <Fact>
    Public Sub DoubleClickOnAPlacedObjectOpensItsEditor()
        Prepare(2, 8)
        Dim s As New ClassGrafikStapel(0) With {.SigTyp = 5, .SigNummer = 1}
        RegModul.Grafik.AddStapelObjectToList(s, 8)
        RegModul.Grafik.CreateAndDrawAllObjects(8)
        DoubleClick(s.StapelLabel)
        Application.DoEvents()
        Dim f = Application.OpenForms.OfType(Of GrafikStapelFormulär).FirstOrDefault()
        Try
            Assert.NotNull(f)
            Assert.True(RegModul.Grafik.EditFormOpen)
        Finally
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LinearisationEditorSavesTheTableItShows()
        If RegModul.BlockLista Is Nothing Then RegulatorObjekt.CreateBlockLista()
        If RegModul.BlockLista.LinTabell.Length < 4 Then RegModul.BlockLista.CreateLinTabeller()
        RegModul.BlockLista.SelectedLinTable = 3
        Dim OldName As String = RegModul.BlockLista.LinTabell(3).Namn
        Dim OldOffset As Single = RegModul.BlockLista.LinTabell(3).Offset(1)
        Dim f As New LinForm(False)
        f.Show()
        Application.DoEvents()
        Try
            f.LinTextBox.Text = "Nivå"
            f.UtPtTextBox(2).Text = "70"
            StartMenuTests.Raise(f.UtPtTextBox(2), "OnKeyDown", New KeyEventArgs(Keys.Enter))
            f.OKButton.PerformClick()
            Assert.Equal("Nivå", RegModul.BlockLista.LinTabell(3).Namn)
            With RegModul.BlockLista.LinTabell(3)
                Assert.Equal(70.0F, .XValueInPt(1) + .Offset(1), 3)  ' the typed output is X + offset
            End With
        Finally
            RegModul.BlockLista.LinTabell(3).Namn = OldName
            RegModul.BlockLista.LinTabell(3).Offset(1) = OldOffset
            f.Dispose()
        End Try
    End Sub

    ' A new point count, then AVBRYT: the table keeps its count and its points.
    <Fact>
    Public Sub LinearisationEditorCancelKeepsThePointCount()
        If RegModul.BlockLista Is Nothing Then RegulatorObjekt.CreateBlockLista()
        If RegModul.BlockLista.LinTabell.Length < 4 Then RegModul.BlockLista.CreateLinTabeller()
        RegModul.BlockLista.SelectedLinTable = 3
        Dim Old As Lintabeller = RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockLista.LinTabell(3))
        Dim f As New LinForm(False)
        f.Show()
        Application.DoEvents()
        Try
            f.PointsCountTextBox.Text = "2"
            StartMenuTests.Raise(f.PointsCountTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            f.CloseButton.PerformClick()
            Assert.Equal(Old.NumberOfBreakPoints, RegModul.BlockLista.LinTabell(3).NumberOfBreakPoints)
            Assert.Equal(Old.XValueInPt, RegModul.BlockLista.LinTabell(3).XValueInPt)
        Finally
            RegModul.BlockLista.LinTabell(3) = Old
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub GraphicsListShowsThePageObjectsWithTheirSignalType()
        Prepare(2, 5)
        RegModul.Grafik.AddVärdeObjectToList(New ClassGrafikVärde With {.SigTyp = 6, .SigNummer = 7}, 5)
        Dim f As New GrafikListaFormulär
        f.Show()
        Application.DoEvents()
        Try
            Assert.Equal("Värdesvisning", f.DataGridView1.Rows(0).Cells(0).Value)
            Assert.Equal("A()", f.DataGridView1.Rows(0).Cells(3).Value)
            Assert.Equal(1, f.DataGridView1.Rows(0).Cells(5).Value)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' A picture display (bildvisning) has one file per image, no single file name.
    <Fact>
    Public Sub GraphicsListShowsAPictureDisplay()
        Prepare(2, 6)
        RegModul.Grafik.AddBildVisningObjectToList(New ClassGrafikBildVisning(1) With {.AIndex = 4}, 6)
        Dim f As New GrafikListaFormulär
        f.Show()
        Application.DoEvents()
        Try
            Assert.Equal("Bildvisning", f.DataGridView1.Rows(0).Cells(0).Value)
            Assert.Equal("A()", f.DataGridView1.Rows(0).Cells(3).Value)
            Assert.Equal("A  4", f.DataGridView1.Rows(0).Cells(4).Value)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Deleting the last row (the list owns its question, so the box stays above the TopMost list),
    ' then clicking a remaining one, chooses that row's object.
    <Fact>
    Public Sub GraphicsListRowClickAfterDeletingTheLastRow()
        Prepare(2, 13)
        For n = 1 To 2
            RegModul.Grafik.AddVärdeObjectToList(New ClassGrafikVärde With {.SigTyp = 6, .SigNummer = n}, 13)
        Next
        RegModul.Grafik.CreateAndDrawAllObjects(13)
        Dim f As New GrafikListaFormulär
        f.Show()
        Application.DoEvents()
        Try
            Dim Click = Sub(Row As Integer)
                            f.DataGridView1.CurrentCell = f.DataGridView1.Rows(Row).Cells(0)
                            StartMenuTests.Raise(f.DataGridView1, "OnCellClick", New DataGridViewCellEventArgs(0, Row))
                        End Sub
            Click(1)
            StartMenuTests.Dialogs(Sub() f.DeleteButton.PerformClick(),
                                   Sub(d)
                                       Assert.Same(f, d.Owner)
                                       d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Yes").PerformClick()
                                   End Sub)
            Click(0)
            Assert.Equal(RegModul.Grafik.Grafiklista(13)(1).Tag, f.ObjectTag)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' A click and a right-click on a column header choose, hide and throw nothing. The handlers
    ' get them as the grid raises them on Windows (Mono raises no cell events for headers).
    <Fact>
    Public Sub GraphicsListClicksOnAColumnHeaderDoNothing()
        Prepare(2, 13)
        RegModul.Grafik.AddVärdeObjectToList(New ClassGrafikVärde With {.SigTyp = 6, .SigNummer = 1}, 13)
        RegModul.Grafik.CreateAndDrawAllObjects(13)
        Dim f As New GrafikListaFormulär
        f.Show()
        Application.DoEvents()
        Try
            Dim Handle = Sub(Name As String, e As EventArgs) GetType(GrafikListaFormulär).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.DataGridView1, e})
            Handle("DataGridView1_CellClick", New DataGridViewCellEventArgs(0, -1))
            Handle("DataGridView1_CellMouseDown", New DataGridViewCellMouseEventArgs(0, -1, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
            Assert.False(f.EditButton.Enabled)
            Assert.True(RegModul.Grafik.Grafiklista(13)(1).Used)
        Finally
            f.Dispose()
        End Try
    End Sub

    ' Ta bort: a picture display's panel leaves the page with its object.
    <Fact>
    Public Sub DeletedPictureDisplayLeavesThePage()
        Prepare(2, 11)
        Dim v As New ClassGrafikBildVisning(0)
        RegModul.Grafik.AddBildVisningObjectToList(v, 11)
        RegModul.Grafik.CreateAndDrawAllObjects(11)
        Dim Panel As Panel = v.BildVisningPanel
        RegModul.Grafik.DeleteGraphicObject(11, v.Tag)
        Assert.True(Panel.IsDisposed)
    End Sub

    ' Lägg till objekt: the type chooser disposes itself inside its modal loop before the chosen
    ' editor opens (closed only, Mono hands the editor's activation and keyboard back to the main
    ' window under openbox).
    <Fact>
    Public Sub AddedObjectsEditorOpensAfterTheTypeChooserHasDisposedItself()
        Prepare(2, 7)
        Dim f As New GrafikListaFormulär
        f.Show()
        Application.DoEvents()
        Dim ChooserDisposed As Boolean
        StartMenuTests.Dialogs(Sub() f.AddButton.PerformClick(),
                               Sub(d)
                                   d.Controls.OfType(Of RadioButton)().First(Function(r) r.Text = "Värdesvisning").PerformClick()
                                   ChooserDisposed = d.IsDisposed
                               End Sub)
        Application.OpenForms.OfType(Of GrafikVärdeFormulär)().Single().Dispose()
        f.Dispose()
        Assert.True(ChooserDisposed)
    End Sub

    ' Editera and a double-click on the page: a blank dialog that disposes itself as it closes runs
    ' before the editor opens (else Mono hands the editor's keyboard back to the main window once any
    ' dialog has ended), and the windows it disabled are enabled again. It runs, as in the program,
    ' while a modal window (here Huvud, given the X keyboard focus as a window manager does) is the
    ' active one, where Mono ignores a Close; a blank dialog left open is ended by the timer so the
    ' run goes on.
    <Fact>
    Public Sub EditeraOpensTheEditorAfterADialogThatDisposedItself()
        Prepare(2, 7)
        RegModul.Grafik.AddVärdeObjectToList(New ClassGrafikVärde With {.SigTyp = 6, .SigNummer = 7}, 7)
        Dim f As New GrafikListaFormulär, Huvud As New Form, Active As Form = Nothing, LeftOpen As Boolean
        Dim Steps As New List(Of Boolean)
        AddHandler f.EnabledChanged, Sub() Steps.Add(f.Enabled)
        AddHandler Huvud.Shown, Sub()
                                    Dim X11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
                                    Dim Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
                                    X11.GetMethod("XSetInputFocus", Flags).Invoke(Nothing, {X11.GetField("DisplayHandle", Flags).GetValue(Nothing), Huvud.Handle, 1, IntPtr.Zero})
                                    Active = Form.ActiveForm
                                    f.Show()
                                    Application.DoEvents()
                                    f.OpenGrafikObjectForm(1, 7)
                                    Application.OpenForms.OfType(Of GrafikVärdeFormulär)().Single().Dispose()
                                    RegModul.Grafik.CreateAndDrawAllObjects(7) ' and a double-click on the object on the page
                                    DoubleClick(RegModul.Grafik.Grafiklista(7)(1).VärdeLabel)
                                    Huvud.DialogResult = DialogResult.OK
                                End Sub
        Using t As New Timer With {.Interval = 3000}
            AddHandler t.Tick, Sub()
                                   For Each d As Form In Application.OpenForms.OfType(Of Form)().Where(Function(o) o.Modal AndAlso o IsNot Huvud).ToArray()
                                       LeftOpen = True
                                       d.DialogResult = DialogResult.Cancel
                                   Next
                               End Sub
            t.Start()
            Huvud.ShowDialog()
        End Using
        Application.OpenForms.OfType(Of GrafikVärdeFormulär)().Single().Dispose()
        f.Dispose()
        Huvud.Dispose()
        Assert.Same(Huvud, Active)
        Assert.False(LeftOpen)
        Assert.Equal({False, True, False, True}, Steps)
    End Sub

    <Fact>
    Public Sub SprayOutlineIsATrapezoidCentredInItsPanel()
        Prepare(2, 6)
        Dim s As New ClassGrafikSpray With {.BottomWidthP = 70, .HeightP = 90, .TopWidthP = 10}
        s.CalcTrapetsoidCoordinates()
        Assert.Equal({New Point(30, 0), New Point(40, 0), New Point(69, 89), New Point(0, 89)}, s.SprayPolygon)
    End Sub

    <Fact>
    Public Sub LinearisationTableInterpolatesBetweenItsBreakpoints()
        Dim T As New Lintabeller(2)   ' breakpoints at 0, 50 and 100 %
        T.Offset(1) = 20              ' 50 % in gives 70 % out
        T.CalcLinTableOutValues()
        Assert.True(T.TableOK)
        Assert.Equal(35.0F, T.OutValue(CInt(25 / T.StepSize)), 3)
        Assert.Equal(85.0F, T.OutValue(CInt(75 / T.StepSize)), 3)
        T.XValueInPt(2) = 40          ' X values must rise
        T.CalcLinTableOutValues()
        Assert.False(T.TableOK)
    End Sub

End Class
