' The start: the real StartBild, as My.Application creates it, loads and lays out the start screen.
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

End Class
