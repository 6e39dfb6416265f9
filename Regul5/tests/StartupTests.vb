' The start: the real StartBild, as My.Application creates it, loads and lays out the start screen;
' and the main page that Starta Programmet builds, in run mode.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartupTests

    <Fact>
    Public Sub StartBildLoadFillsTheWorkingAreaAndCentresItsFrames()
        Dim f As StartBild = Global.Regul5.My.MyProject.Forms.StartBild
        f.Show()
        Application.DoEvents()
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Size, f.Size)
        Assert.Equal(f.ClientRectangle.Width, f.FormWidth)
        ' Shape1 is centred horizontally on the client area.
        Assert.InRange(f.Shape1.Left + f.Shape1.Width / 2, f.FormWidth / 2 - 2, f.FormWidth / 2 + 2)
        f.Hide()
    End Sub

    ' Run mode: a press in a load box's move corner leaves the box's click, and the next one, opening
    ' the load's dialog.
    <Fact>
    Public Sub LoadBoxPressedInItsCornerInRunModeStillOpensItsDialog()
        Dim seen As New List(Of String)
        StartMenuTests.InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Dim l As Label = LastInfo.Last(1).LastLabel
                For Each p As Point In {New Point(5, 5), New Point(l.Width \ 2, l.Height \ 2)}
                    seen.AddRange(StartMenuTests.Dialogs(Sub()
                                                             StartMenuTests.Raise(l, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
                                                             StartMenuTests.Raise(l, "OnClick", EventArgs.Empty)
                                                             StartMenuTests.Raise(l, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
                                                         End Sub))
                Next
                StartMenuTests.MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
        Assert.Equal({"LastSetFormulär:Lastinställning Last 1", "LastSetFormulär:Lastinställning Last 1"}, seen)
    End Sub

    ' A configuration that shows regulator 9 on the page (the file holds regulators up to 12) builds
    ' the page; only regulators 1 to 8 have a panel.
    <Fact>
    Public Sub PageWithRegulator9ShownIsBuilt()
        StartMenuTests.InMainWindow(Function(m) m.StartButton,
            Sub(h)
                Reg.Regulator(9).Synlig(BasicInfo.VBild) = True
                HuvudformulärInitiateModule.InitiateMainPage()
                Reg.Regulator(9).Synlig(BasicInfo.VBild) = False
                StartMenuTests.MenuItem(h.ArkivToolStripMenuItem, "Avsluta").PerformClick()
            End Sub)
    End Sub

End Class
