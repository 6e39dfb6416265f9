' The shipped configuration, read through the program's own loader as HMeny_Load reads it.
Public Class ConfigTests

    Private Shared Function Load(ByVal FileName As String) As List(Of String)
        RegModul.BasicInfo.SetProgramType()
        Return StartMenuTests.Dialogs(Sub() RegModul.KonfigFileMethods.Getkonfig(FileName, False))
    End Function

    ''' <summary>The shipped Default.kfg through Getkonfig, as HMeny_Load reads it; the other tests start from it.</summary>
    Friend Shared Function LoadShipped() As List(Of String)
        Return Load(Shipped())
    End Function

    Private Shared Function Shipped() As String
        RegModul.BasicInfo.SetProgramType()
        Return RegModul.BasicInfo.ProgramDatafolder & "\Default.kfg"
    End Function

    <Fact>
    Public Sub ShippedDefaultKfgGivesItsRegulatorsTrendPageAndBlockList()
        Assert.Empty(LoadShipped())
        Assert.True(RegModul.KonfigFileMethods.Konfig_OK)
        Assert.Equal("LIC101 Nivå", RegModul.Reg.Regulator(1).KretsNamn)
        Assert.True(RegModul.Reg.Regulator(3).Synlig(1))
        Assert.Equal(80.0F, RegModul.Reg.Regulator(1).HögLarm)
        Assert.True(RegModul.Trend(1).Synlig(1))
        Assert.Equal(3, RegModul.Trend(1).AntalKurvor)
        ' The page's placeholder, the value display and the bar.
        Assert.Equal(3, RegModul.Grafik.Grafiklista(1).Count)
        Assert.Equal(5, RegModul.BlockLista.NumberOfBlocks)
        Assert.Equal("Störning", RegModul.BlockListaSubs(1).Name)
        Assert.True(Global.Regul5.My.MyProject.Forms.HMeny.StartButton.Enabled)
    End Sub

    <Fact>
    Public Sub ConfigurationWithoutItsEndLineIsNotOK()
        Dim Lines() As String = File.ReadAllLines(Shipped().Replace("\", "/"))
        Dim Cut As String = Path.Combine(Path.GetTempPath(), "Avkortad.kfg")
        File.WriteAllLines(Cut, Lines.Take(Lines.Length - 1))
        Dim Shown As List(Of String) = Load(Cut)
        Assert.False(RegModul.KonfigFileMethods.Konfig_OK)
        Assert.Contains(Shown, Function(s) s.EndsWith("Problem med konfigureringsfil !"))
        LoadShipped()
    End Sub

    ' Inställningar: with "Visa meddelande när man hämtar/sparar fil" unticked no load message shows.
    <Fact>
    Public Sub LoadMessageFollowsItsSetting()
        LoadShipped()
        Dim f As New InställningarFormulär
        StartMenuTests.Dialogs(Sub() f.Show())
        f.ShowKonfigInfoCheckBox.Checked = False
        f.Close()
        Assert.Empty(StartMenuTests.Dialogs(Sub() RegModul.KonfigFileMethods.ShowKonfigFileLoadedOrSaved(True)))
        LoadShipped()
    End Sub

    ' An older file stores each page's update time; the page rate is its reciprocal, 2 for a time of zero.
    <Fact>
    Public Sub OlderFilePageUpdateTimeGivesItsRate()
        LoadShipped()
        Dim Rows As New List(Of String) From {""}
        For Page = 1 To 20
            Rows.Add("0")
            For Obj = 1 To 50
                For r = 1 To 30
                    Rows.Add(If(r = 19 Or r = 20, "False", "0"))
                Next
            Next
            Rows.Add(If(Page = 1, "0.5", "0"))
            Rows.AddRange({"", "", "", "", ""})
        Next
        RegModul.BasicInfo.Mystrings = Rows.ToArray()
        RegModul.KonfigFileMethods.VersionMajor = "4"
        RegModul.KonfigFileMethods.DecodeConfigStrings_GrafikLista_v4(0, "")
        Assert.Equal(2.0F, RegModul.Grafik.UpdateRate(1))
        Assert.Equal(2.0F, RegModul.Grafik.UpdateRate(2))
        LoadShipped()
    End Sub

End Class
