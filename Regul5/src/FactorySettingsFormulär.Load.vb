Imports Regul5.RegModul
Imports Regul5.LastInfoModule
Imports Regul5.GlobalDatorModule
Imports Regul5.XMLResources
Imports System.Resources
Imports Regul5.CommonFunctions
Imports Regul5.StorlekModule

Partial Public Class FactorySettingsFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the window opens. It explains the window to the user, takes a working set of
    ''' default positions and sizes from Storlekar, and sets object and page number to 0, which
    ''' means "all". It then fills the text boxes from MyFSettings and adds the button tooltips. The
    ''' order matters: MyFSettings must be set before PopulateSettings reads it, and the two
    ''' selections must be reset before PopulateSettings shows them.
    ''' </summary>
    Private Sub FactorySettingsFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The Swedish help text states the rules the methods below keep. Values are percent of the
        ' picture's width and height. A 0 in the object or page number field means every object or
        ' every page. The init buttons reset object properties rather than geometry.
        Label1.Text = "Här finns möjlighet att återställa storlekar och positioner till grundinställning, för de objekt som finns under menyn 'Visning' ." & vbCrLf & "När man klickar på en knapp sätts position eller storlek till samma värde för alla objekt, och på alla bildsidor." & vbCrLf & "Man kanskriva in andra värden än grundinställningarna." & vbCrLf & "Värden är i procent av bildens bredd och höjd." & vbCrLf & "Normalt står det 0 i fälten för 'Objekt Nr' och 'Bild Nr' då återställs alla värden." & vbCrLf & "Om man bara vill återställa ETT objekt, eller bara vill ändra på EN bildsida, kan man skriva in nummer på dem." & vbCrLf & "Knapparna 'Initiera' innebär att objektens egenskaper (Texter, färg mm) återställs till startvärden."

        ' Every text box handler and every Set method reads or writes MyFSettings rather than
        ' Storlekar, so edits made in this window land in that object.
        MyFSettings = DirectCast(BasicMethod.CloneViaSerialization(Storlekar), ClassStorlek)

        ' With both selections at 0, each Set method below covers its full object range and pages
        ' 1 to 20, unless the user types a number first.
        ObjektSelected = 0
        BildSelected = 0
        PopulateSettings()
        SetToolTips()

    End Sub

    ''' <summary>
    ''' Copies each default left, top, width and height from MyFSettings into its text box, in
    ''' groups of four per kind of box. This runs once on load.
    ''' </summary>
    Private Sub PopulateSettings()

        ' FormatNumber rounds to one decimal. Setting Text raises TextChanged, so for the load
        ' boxes the rounded text goes back through the handlers below. For example, a stored 12.34
        ' shows as "12.3" and is saved again as 12.3. A stored left of 1 shows as "1.0", which the
        ' handler rejects, so 1 is kept.
        LastLeftTextBox.Text = FormatNumber(MyFSettings.LastLeftProcFactory, 1)
        LastTopTextBox.Text = FormatNumber(MyFSettings.LastTopProcFactory, 1)
        LastWidthTextBox.Text = FormatNumber(MyFSettings.LastWidthProcFactory, 1)
        LastHeightTextBox.Text = FormatNumber(MyFSettings.LastHeightProcFactory, 1)

        LastSetLeftTextBox.Text = FormatNumber(MyFSettings.LastSetLeftProcFactory, 1)
        LastSetTopTextBox.Text = FormatNumber(MyFSettings.LastSetTopProcFactory, 1)
        LastSetWidthTextBox.Text = FormatNumber(MyFSettings.LastSetWidthProcFactory, 1)
        LastSetHeightTextBox.Text = FormatNumber(MyFSettings.LastSetHeightProcFactory, 1)

        RutaLeftTextBox.Text = FormatNumber(MyFSettings.RutaLeftProcFactory, 1)
        RutaTopTextBox.Text = FormatNumber(MyFSettings.RutaTopProcFactory, 1)
        RutaWidthTextBox.Text = FormatNumber(MyFSettings.RutaWidthProcFactory, 1)
        RutaHeightTextBox.Text = FormatNumber(MyFSettings.RutaHeightProcFactory, 1)

        BorRutaLeftTextBox.Text = FormatNumber(MyFSettings.BorRutaLeftProcFactory, 1)
        BorRutaTopTextBox.Text = FormatNumber(MyFSettings.BorRutaTopProcFactory, 1)
        BorRutaWidthTextBox.Text = FormatNumber(MyFSettings.BorRutaWidthProcFactory, 1)
        BorRutaHeightTextBox.Text = FormatNumber(MyFSettings.BorRutaHeightProcFactory, 1)

        UtRutaLeftTextBox.Text = FormatNumber(MyFSettings.UtRutaLeftProcFactory, 1)
        UtRutaTopTextBox.Text = FormatNumber(MyFSettings.UtRutaTopProcFactory, 1)
        UtRutaWidthTextBox.Text = FormatNumber(MyFSettings.UtRutaWidthProcFactory, 1)
        UtRutaHeightTextBox.Text = FormatNumber(MyFSettings.UtRutaHeightProcFactory, 1)

        LarmRutaLeftTextBox.Text = FormatNumber(MyFSettings.LarmRutaLeftProcFactory, 1)
        LarmRutaTopTextBox.Text = FormatNumber(MyFSettings.LarmRutaTopProcFactory, 1)
        LarmRutaWidthTextBox.Text = FormatNumber(MyFSettings.LarmRutaWidthProcFactory, 1)
        LarmRutaHeightTextBox.Text = FormatNumber(MyFSettings.LarmRutaHeightProcFactory, 1)

        PIDRutaLeftTextBox.Text = FormatNumber(MyFSettings.PIDRutaLeftProcFactory, 1)
        PIDRutaTopTextBox.Text = FormatNumber(MyFSettings.PIDRutaTopProcFactory, 1)
        PIDRutaWidthTextBox.Text = FormatNumber(MyFSettings.PIDRutaWidthProcFactory, 1)
        PIDRutaHeightTextBox.Text = FormatNumber(MyFSettings.PIDRutaHeightProcFactory, 1)

        TrendRutaLeftTextBox.Text = FormatNumber(MyFSettings.TrendRutaLeftProcFactory, 1)
        TrendRutaTopTextBox.Text = FormatNumber(MyFSettings.TrendRutaTopProcFactory, 1)
        TrendRutaWidthTextBox.Text = FormatNumber(MyFSettings.TrendRutaWidthProcFactory, 1)
        TrendRutaHeightTextBox.Text = FormatNumber(MyFSettings.TrendRutaHeightProcFactory, 1)

        BinRutaLeftTextBox.Text = FormatNumber(MyFSettings.BinRutaLeftProcFactory, 1)
        BinRutaTopTextBox.Text = FormatNumber(MyFSettings.BinRutaTopProcFactory, 1)
        BinRutaWidthTextBox.Text = FormatNumber(MyFSettings.BinRutaWidthProcFactory, 1)
        BinRutaHeightTextBox.Text = FormatNumber(MyFSettings.BinRutaHeightProcFactory, 1)

        KnappLeftTextBox.Text = FormatNumber(MyFSettings.KnappLeftProcFactory, 1)
        KnappTopTextBox.Text = FormatNumber(MyFSettings.KnappTopProcFactory, 1)
        KnappWidthTextBox.Text = FormatNumber(MyFSettings.KnappWidthProcFactory, 1)
        KnappHeightTextBox.Text = FormatNumber(MyFSettings.KnappHeightProcFactory, 1)

        LarmLeftTextBox.Text = FormatNumber(MyFSettings.LarmLeftProcFactory, 1)
        LarmTopTextBox.Text = FormatNumber(MyFSettings.LarmTopProcFactory, 1)
        LarmWidthTextBox.Text = FormatNumber(MyFSettings.LarmWidthProcFactory, 1)
        LarmHeightTextBox.Text = FormatNumber(MyFSettings.LarmHeightProcFactory, 1)

        ' These fields show the current ObjektSelected and BildSelected, which decide whether a
        ' Set method touches one item or all of them.
        ObjektNrTextbox.Text = CStr(ObjektSelected)
        BildNrTextbox.Text = CStr(BildSelected)

    End Sub

    ''' <summary>
    ''' Attaches Swedish hover texts to the six init buttons. Each text says which kind of object
    ''' that button returns to its starting values.
    ''' </summary>
    Sub SetToolTips()

        ToolTip1.SetToolTip(RutaInitButton, "Initierar alla värden för regulatorer till grundvärdena. Även rutor för börvärden mm....")
        ToolTip1.SetToolTip(LastInitButton, "Initierar alla värden för laster till grundvärdena.")
        ToolTip1.SetToolTip(TrendInitButton, "Initierar alla värden för trender till grundvärdena.")
        ToolTip1.SetToolTip(KnappInitButton, "Initierar alla värden för knappar till grundvärdena.")
        ToolTip1.SetToolTip(BinRutorInitButton, "Initierar alla värden för binärrutor till grundvärdena.")
        ToolTip1.SetToolTip(LarmInitButton, "Initierar alla värden för larmfönstret till grundvärdena.")
    End Sub

    ''' <summary>
    ''' Stores the typed left position of the load box in MyFSettings as the user types. Text that
    ''' fails the checks is ignored and the earlier stored value stays in place, even though the box
    ''' still shows the rejected text.
    ''' </summary>
    Private Sub LastLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastLeftTextBox.TextChanged
        Dim StrTemp As String = LastLeftTextBox.Text
        ' The IsNumeric check stops the conversion below from throwing on partial input such as ""
        ' or "-" while the user is still typing.
        If IsNumeric(StrTemp) Then
            Dim singTemp As Single = CType(StrTemp, Single)
            ' The value is accepted only if it is strictly above 1 and below 100. With "1" or
            ' "0.5" nothing is stored, while "45.5" is stored as 45.5.
            If singTemp > 1 And StrTemp < 100 Then
                MyFSettings.LastLeftProcFactory = singTemp
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the left box: the top position is stored only when it is strictly between 1 and
    ''' 100.
    ''' </summary>
    Private Sub LastTopTextBox_TextChanged(sender As Object, e As EventArgs) Handles LastTopTextBox.TextChanged
        Dim StrTemp As String = LastTopTextBox.Text
        If IsNumeric(StrTemp) Then
            Dim singTemp As Single = CType(StrTemp, Single)
            If singTemp > 1 And StrTemp < 100 Then
                MyFSettings.LastTopProcFactory = singTemp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Width uses &gt;= 1, so "1" is stored here, although the same text would be rejected for left
    ''' or top. The value must still be below 100.
    ''' </summary>
    Private Sub LastWidthTextBox_TextChanged(sender As Object, e As EventArgs) Handles LastWidthTextBox.TextChanged
        Dim StrTemp As String = LastWidthTextBox.Text
        If IsNumeric(StrTemp) Then
            Dim singTemp As Single = CType(StrTemp, Single)
            If singTemp >= 1 And StrTemp < 100 Then
                MyFSettings.LastWidthProcFactory = singTemp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Height follows the width rule: 1 is accepted, and values of 100 or more are ignored.
    ''' </summary>
    Private Sub LastHeightTextBox_TextChanged(sender As Object, e As EventArgs) Handles LastHeightTextBox.TextChanged
        Dim StrTemp As String = LastHeightTextBox.Text
        If IsNumeric(StrTemp) Then
            Dim singTemp As Single = CType(StrTemp, Single)
            If singTemp >= 1 And StrTemp < 100 Then
                MyFSettings.LastHeightProcFactory = singTemp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the default load-box left and top from MyFSettings into each selected load's per-page
    ''' position arrays, then confirms with a message. Width and height are left as they were.
    ''' </summary>
    Private Sub LastSetPos()

        ' For loads, object 0 means objects 1 to 20. Any other number limits the loop to that one
        ' object. Unlike the controller methods, there is no upper check here.
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassLastInfo.AntalLaster
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        ' Page 0 means pages 1 to 20. For example, ObjektSelected 3 with BildSelected 0 writes 20
        ' entries: object 3 on pages 1 to 20.
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        ' OStart, OSlut, BStart and BSlut are not declared in this method, so every Set
        ' method writes them before use and leaves them holding its last range.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                ' Each page B has its own LeftProc and TopProc entry, so one object can sit in
                ' different places on different pages. Only the pages in range are changed.
                With LastInfo.Last(O)
                    .LastLabelArea.LeftProc(B) = MyFSettings.LastLeftProcFactory
                    .LastLabelArea.TopProc(B) = MyFSettings.LastTopProcFactory
                End With
            Next
        Next

        ' The confirmation is shown only after every selected object and page has been written.
        ShowKlartMessage("Lastrutor Position ändrad.")

    End Sub

    ''' <summary>
    ''' Same selection rules as LastSetPos, but it moves the load's setup box (LastSetRutaArea)
    ''' rather than its label area.
    ''' </summary>
    Private Sub LastSetSetPos()

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassLastInfo.AntalLaster
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With LastInfo.Last(O)
                    ' Only left and top change here. The setup box keeps its per-page width and
                    ' height.
                    .LastSetRutaArea.LeftProc(B) = MyFSettings.LastSetLeftProcFactory
                    .LastSetRutaArea.TopProc(B) = MyFSettings.LastSetTopProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Setup-Rutor för Lastrutor position ändrad.")

    End Sub

    ''' <summary>
    ''' Sets width and height of each selected load's label area on each selected page. Position is
    ''' left as it is, so a size reset keeps each box where it is.
    ''' </summary>
    Private Sub LastSetSize()

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassLastInfo.AntalLaster
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With LastInfo.Last(O)
                    ' Values are percent of the picture, as the help text states. A width of 10
                    ' gives each selected load a label a tenth of the picture wide on those pages.
                    .LastLabelArea.WidthProc(B) = MyFSettings.LastWidthProcFactory
                    .LastLabelArea.HeightProc(B) = MyFSettings.LastHeightProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Lastrutor Storlek ändrad.")

    End Sub
    ''' <summary>
    ''' Resizes the loads' setup boxes with the same object range (1 to 20) and page range (1 to 20)
    ''' as the other load methods.
    ''' </summary>
    Private Sub LastSetSetSize()

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassLastInfo.AntalLaster
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With LastInfo.Last(O)
                    ' Only the LastSetRutaArea arrays are written, so the load label sizes set by
                    ' LastSetSize are not affected.
                    .LastSetRutaArea.WidthProc(B) = MyFSettings.LastSetWidthProcFactory
                    .LastSetRutaArea.HeightProc(B) = MyFSettings.LastSetHeightProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Setup-Rutor för Lastrutor Storlek ändrad.")

    End Sub

    ''' <summary>
    ''' Sets the position of each selected controller's main box (RegAreaPosAndSize) from the Ruta
    ''' defaults.
    ''' </summary>
    Private Sub RutaSetPos()

        ' Controllers are numbered 1 to 8. A larger object number beeps and returns before any
        ' range or array is touched, and no confirmation is shown. For example, 12 changes
        ' nothing, while 0 still means all eight controllers.
        If ObjektSelected > 8 Then Beep() : Exit Sub

        ' For controllers, object 0 means objects 1 to 8, not 1 to 20 as for loads.
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        ' ObjektSelected 0 and BildSelected 5 gives 8 writes, one per controller, all on page 5.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With Reg.Regulator(O)
                    .RegAreaPosAndSize.LeftProc(B) = MyFSettings.RutaLeftProcFactory
                    .RegAreaPosAndSize.TopProc(B) = MyFSettings.RutaTopProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Regulatorrutor Position ändrad.")

    End Sub

    ''' <summary>
    ''' Sets the width and height of the controller main box. It has the same 8-object limit and
    ''' beep as RutaSetPos.
    ''' </summary>
    Private Sub RutaSetSize()

        ' This check runs before the range is chosen, so a number above 8 never reaches
        ' Reg.Regulator.
        If ObjektSelected > 8 Then Beep() : Exit Sub

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With Reg.Regulator(O)
                    .RegAreaPosAndSize.WidthProc(B) = MyFSettings.RutaWidthProcFactory
                    .RegAreaPosAndSize.HeightProc(B) = MyFSettings.RutaHeightProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Regulatorrutor Storlek ändrad.")

    End Sub
    ''' <summary>
    ''' Moves each selected controller's setpoint box (BorAreaPosandSize) to the BorRuta default
    ''' left and top.
    ''' </summary>
    Private Sub BorRutaSetPos()

        ' Same 8-controller limit. A rejected number leaves the setpoint boxes on every page
        ' unchanged.
        If ObjektSelected > 8 Then Beep() : Exit Sub

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                ' The setpoint box has its own per-page arrays, separate from RegAreaPosAndSize,
                ' so moving it does not move the controller's main box.
                With Reg.Regulator(O)
                    .BorAreaPosandSize.LeftProc(B) = MyFSettings.BorRutaLeftProcFactory
                    .BorAreaPosandSize.TopProc(B) = MyFSettings.BorRutaTopProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Börvärdesrutor Position ändrad.")

    End Sub

    ''' <summary>
    ''' Resizes the setpoint boxes of the selected controllers on the selected pages from the
    ''' BorRuta width and height defaults.
    ''' </summary>
    Private Sub BorRutaSetSize()

        If ObjektSelected > 8 Then Beep() : Exit Sub

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With Reg.Regulator(O)
                    .BorAreaPosandSize.WidthProc(B) = MyFSettings.BorRutaWidthProcFactory
                    .BorAreaPosandSize.HeightProc(B) = MyFSettings.BorRutaHeightProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Börvärdesrutor Storlek ändrad.")

    End Sub

    ''' <summary>
    ''' Moves each selected controller's output box (UtAreaPosandSize) using the UtRuta defaults.
    ''' Object and page ranges match the other controller methods.
    ''' </summary>
    Private Sub UtRutaSetPos()

        If ObjektSelected > 8 Then Beep() : Exit Sub

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With Reg.Regulator(O)
                    ' Only left and top of the output box change, and each page keeps its own
                    ' entry.
                    .UtAreaPosandSize.LeftProc(B) = MyFSettings.UtRutaLeftProcFactory
                    .UtAreaPosandSize.TopProc(B) = MyFSettings.UtRutaTopProcFactory
                End With
            Next
        Next

        ShowKlartMessage("Utsignalsrutor Position ändrad.")

    End Sub

    ''' <summary>
    ''' Resizes the controllers' output boxes with the UtRuta width and height. Objects above 8 are
    ''' rejected with a beep.
    ''' </summary>
    Private Sub UtRutaSetSize()

        If ObjektSelected > 8 Then Beep() : Exit Sub

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                With Reg.Regulator(O)
                    .UtAreaPosandSize.WidthProc(B) = MyFSettings.UtRutaWidthProcFactory
                    .UtAreaPosandSize.HeightProc(B) = MyFSettings.UtRutaHeightProcFactory
                End With
            Next
        Next
        ShowKlartMessage("Utsignalsrutor Storlek ändrad.")

    End Sub

    ''' <summary>
    ''' Resizes each selected controller's alarm box (LarmAreaPosandSize) from the LarmRuta width
    ''' and height. Its position is not touched.
    ''' </summary>
    Private Sub LarmRutaSetSize()

        ' As with the other controller boxes, only 0 to 8 is accepted. 0 covers all eight
        ' controllers.
        If ObjektSelected > 8 Then Beep() : Exit Sub

        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1
            BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected
            BSlut = BildSelected
        End If

        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                ' These are the per-controller alarm boxes, filled from the LarmRuta values, not
                ' from the Larm values shown in the alarm-window text boxes.
                With Reg.Regulator(O)
                    .LarmAreaPosandSize.WidthProc(B) = MyFSettings.LarmRutaWidthProcFactory
                    .LarmAreaPosandSize.HeightProc(B) = MyFSettings.LarmRutaHeightProcFactory
                End With
            Next
        Next
        ' Shown only after the loops finish. The early beep exit skips it, so the user sees either
        ' a beep or this message, never both.
        ShowKlartMessage("Larmrutor Storlek ändrad.")

    End Sub

End Class
