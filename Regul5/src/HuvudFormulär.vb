Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.IO
Imports System.Windows.Forms

Public Class HuvudFormulär

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Lets this form accept a BackColor that is transparent.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' AlarmTimer has no Handles clause in this class, so its Tick is wired by hand here, after
        ' InitializeComponent has created the timer.
        AddHandler AlarmTimer.Tick, AddressOf AlarmTimer_Tick
    End Sub

#Region "Global Variables"

    Public Const SRCCOPY As Integer = &HCC0020 'Copy Raster-Operation

    ''' <summary>
    ''' Created while the form object is being constructed, and again by GetFormImage for each
    ''' capture, both to set the bitmap's resolution and as the BitBlt source.
    ''' </summary>
    Private me_gr As System.Drawing.Graphics = Me.CreateGraphics()
    ''' <summary>
    ''' This is the image that m_PrintDocument_PrintPage scales and prints, so it must be set before
    ''' a print is started.
    ''' </summary>
    Public m_PrintBitmap As Bitmap

    ''' <summary>
    ''' Declared WithEvents so that m_PrintDocument_PrintPage receives this document's PrintPage
    ''' events.
    ''' </summary>
    Public WithEvents m_PrintDocument As System.Drawing.Printing.PrintDocument
    Private backImage As Bitmap

    '-----------------------------------------------------------
    ' Name of the application, used as part of the registry
    ' key
    '-----------------------------------------------------------
    Private Const APP_NAME As String = "MruEdit"

    '-----------------------------------------------------------
    ' This variable retains whether or not the data content
    ' of the control has been changed.
    '-----------------------------------------------------------
    Private m_DataDirty As Boolean

    '-----------------------------------------------------------
    ' This variable holds the name of the file currently
    ' associated with the Mru.
    '-----------------------------------------------------------
    Private m_FileName As String

    '-----------------------------------------------------------
    ' The Mru list object. This is a variable so that
    ' we can respond to events that it may raise.
    '-----------------------------------------------------------
    Private WithEvents m_MruList As MruList

    Public MyMruList As MruList

    Public mnuFile As ToolStripMenuItem

    Public OpenMenuItem As ToolStripMenuItem

    Public StartMenuItem As ToolStripMenuItem

    Public PropertiesToolstripMenuItem As ToolStripMenuItem
    Public DisplayToolstripMenuItem As ToolStripMenuItem
    Public off As Point

    Public DebugSubOff As Point
    Public ArkivToolStripMenuItem As ToolStripMenuItem
    Public ToolstripMenuCreated As Boolean = False
    ''' <summary>
    ''' VB array bounds give the upper index, not the count, so PageMenuItem holds indices 0 to 14
    ''' and DisplayToolStripSubMenuItem holds 0 to 33.
    ''' </summary>
    Public PageMenuItem(14) As ToolStripMenuItem
    Public PagesToolStripMenuItem As ToolStripMenuItem
    Public PercentToolstripSubMenuItem As ToolStripMenuItem
    Public DisplayToolStripSubMenuItem(33) As ToolStripMenuItem
    Public KnappToolStripSubMenuItem(10) As ToolStripMenuItem
    Public BinärRutaToolStripSubMenuItem(10) As ToolStripMenuItem
    Public PropertiesToolStripSubMenuItem(10) As ToolStripMenuItem
    Public GrafikToolstripSubMenuItem As ToolStripMenuItem
    Public GrafikToolstripMenuItem As ToolStripMenuItem

    Public LarmfönstertoolstripMenuItem As ToolStripMenuItem
    Public LarmfönstertoolstripSubMenuItem(4) As ToolStripMenuItem
    Public HjälpToolstripSubMenuItem(5) As ToolStripMenuItem
    Public IOInfoWaitToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Win32 GDI block transfer used by GetFormImage. It copies pixels from the form's device
    ''' context into the bitmap's device context, and with SRCCOPY the source pixels are copied
    ''' unchanged.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("gdi32.dll", SetLastError:=True, CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Public Shared Function BitBlt(ByVal hdcDest As System.IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As System.IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

    End Function

    ''' <summary>
    ''' CreateAndAddLastTimers sizes this array to indices 0 to 10 but fills only 1 to 10.
    ''' CloseObjectsOnPage disposes the same ten entries.
    ''' </summary>
    Public LastTimer() As System.Windows.Forms.Timer

    Public _mouseDown As Boolean = False
    Public X_change As Boolean = False
    Public Y_change As Boolean = False
    Public XY_move As Boolean = False

    Public DragX As Integer
    Public DragY As Integer

    Dim MyLarmSoundObjekt As ClassSingleSound

    Private Declare Function GetTickCount Lib "kernel32" () As Long
#End Region

    ''' <summary>
    ''' Set to True only by the Shown handler, so it stays False until the form has first been
    ''' displayed.
    ''' </summary>
    Public IsShown As Boolean = False
    ''' <summary>
    ''' Serialized deep copy of IOCommand taken at load, so later changes to IOCommand do not alter
    ''' it.
    ''' </summary>
    Public PrevIOCommand As ClassIOCommands
    Public K8061StatusPanel As Panel
    Public K8061PowerPanel As Panel
    Public K8061ConnectPanel As Panel
    Public DebugPanel As Panel
    Public ArduinoPanel As Panel
    Public PropellerPanel As Panel
    Public LinPanel As Panel
    Public PrestandaPanel As Panel
    Public RegSignalInfoPanel As Panel
    Public DebugPanelSub() As Panel
    Public ConfigReceiveInformed As Boolean = False

    Private Sub HuvudFormulär_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not K8061 Is Nothing Then
            If IOCommand.IO_Korttyp = IOKorttyper.Velleman Then
                If K8061.Initiated Then
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing the window stops any alarm sound that is still playing.
    ''' </summary>
    Private Sub HuvudFormulär_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        StopAlarmSound()
    End Sub

    Private Sub HuvudFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub HuvudFormulär_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+K acknowledges alarms. KeyPreview is on, so the form sees this key before the
        ' focused child control does.
        If e.Control AndAlso e.KeyCode = Keys.K Then
            LarmHantering.KvitteraLarm()
            e.Handled = False
        End If
    End Sub

    Private Sub HuvudFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The page is laid out in the work area, so it is measured first (a window that opens at
        ' its final size raises no Resize).
        CalcWorkArea()
        InitiateMainPage()

        Call CreateToolstripMenu()

        ' ShowHeaderInfo runs after CreateToolstripMenu so that StartMenuItem exists and gets its
        ' text; ShowHeaderInfo skips that text while StartMenuItem is Nothing. Checkmarks are set
        ' last, once the menu items exist.
        ShowHeaderInfo(BasicInfo.VBild)
        PrevIOCommand = DirectCast(BasicMethod.CloneViaSerialization(IOCommand), ClassIOCommands)
        UpdateMenuToolstripCheckmarks()
    End Sub

    ''' <summary>
    ''' Tears down the page objects. Every regulator slot 1 to 8 is unplaced, its form is removed
    ''' and disposed, and the slot is cleared. Trend charts, value labels, buttons and indicator
    ''' boxes are then removed, and DisposeTrends finishes by removing all 20 trend charts.
    ''' </summary>
    Public Sub Dispose_Reg_Trend_Last_Knapp_BinRuta()
        Dim Nr As Integer
        For Nr = 1 To 8
            Reg.Regulator(Nr).Placerad = False
            If Not IsNothing(RegForm(Nr)) Then
                Me.Controls.Remove(RegForm(Nr))
                RegForm(Nr).Dispose()

            End If
            Reg.Regulator(Nr) = Nothing
        Next Nr

        'Init All Trends:
        For Nr = 1 To ClassBasicInfo.AntalTrender
            ' Only trends visible on the current page are removed here; DisposeTrends at the end
            ' removes and clears all twenty.
            If Not IsNothing(Trend(Nr)) Then
                If Trend(Nr).Synlig(BasicInfo.VBild) Then
                    Trend(Nr).Placerad = False
                    Me.Controls.Remove(TrendChartForm(Nr))
                    If Not TrendChartForm(Nr) Is Nothing Then
                        TrendChartForm(Nr).Dispose()
                    End If
                End If
            End If
        Next Nr

        'Init All Lestvärden:

        For Nr = 1 To 20
            If Not IsNothing(LastInfo) Then
                LastInfo.Last(Nr).Created = False
                Me.Controls.Remove(LastInfo.Last(Nr).LastLabel)
                LastInfo.Last(Nr).LastLabel.Dispose()
            End If
        Next Nr
        LastInfo = Nothing
        'Init All BinKnappar:

        For Nr = 1 To ClassBasicInfo.AntalKnappar
            If Not BinKnapp(Nr) Is Nothing Then
                BinKnapp(Nr).Created = False
                Me.Controls.Remove(BinButton(Nr))
                BinButton(Nr).Dispose()
                BinKnapp(Nr) = Nothing
            End If
        Next Nr

        'Init All Binärrutor
        For Nr = 1 To ClassBasicInfo.AntalBinärRutor
            ' Indicator boxes are removed and disposed only when they are visible on the current
            ' page; the others are left in place.
            If Not IsNothing(BinärRutaInfo(Nr)) Then
                If BinärRutaInfo(Nr).Synlig(BasicInfo.VBild) Then
                    Me.Controls.Remove(BinrutaForm(Nr))
                    If Not BinrutaForm(Nr) Is Nothing Then
                        BinrutaForm(Nr).Dispose()

                    End If
                End If
            End If
        Next Nr
        ' Note: Number of trends is fixed in the program
        Call DisposeTrends()
    End Sub

    ''' <summary>
    ''' Removes and disposes all 20 trend chart forms and sets each Trend slot to Nothing. BytBild
    ''' reads Trend(1) to Trend(20) without a null check, so these must be rebuilt before the next
    ''' page switch.
    ''' </summary>
    Public Sub DisposeTrends()
        Dim Trend_i As Integer
        For Trend_i = 1 To ClassBasicInfo.AntalTrender
            Me.Controls.Remove(TrendChartForm(Trend_i))
            If Not TrendChartForm(Trend_i) Is Nothing Then
                TrendChartForm(Trend_i).Dispose()
            End If
            ' Stop and destroy trend objects
            Trend(Trend_i) = Nothing
        Next Trend_i
    End Sub

    ''' <summary>
    ''' True starts and False stops the RegTimer of every used regulator 1 to 8. All eight
    ''' Reg.Regulator slots must be non-null, and each used one needs its RegForm.
    ''' </summary>
    Public Sub SetRegulatorMode(ByVal Mode As Boolean)
        Dim Nr As Integer
        For Nr = 1 To 8
            If Reg.Regulator(Nr).Used Then
                If Mode Then
                    RegForm(Nr).RegTimer.Enabled = True
                Else
                    RegForm(Nr).RegTimer.Enabled = False
                End If
            End If
        Next Nr
    End Sub

    ''' <summary>
    ''' Creates ten new timers in slots 1 to 10. Each ticks at its entry's GetUpdateInterval and
    ''' calls that entry's HandleAutoTimerTick. They are added to components, so the form's Dispose
    ''' also disposes them.
    ''' </summary>
    Public Sub CreateAndAddLastTimers()
        Dim Nr As Integer
        ReDim LastTimer(10)
        For Nr = 1 To 10
            LastTimer(Nr) = New System.Windows.Forms.Timer
            LastTimer(Nr).Interval = CInt(LastInfo.Last(Nr).GetUpdateInterval)
            ' UpdateTime is the period derived from the rate: a rate of 4 gives 0.25. A rate of
            ' zero or below falls back to 1, which also avoids dividing by zero.
            If LastInfo.Last(Nr).UpdateRate > 0 Then
                LastInfo.Last(Nr).UpdateTime = 1 / LastInfo.Last(Nr).UpdateRate
            Else
                LastInfo.Last(Nr).UpdateTime = 1
            End If

            components.Add(LastTimer(Nr))
            AddHandler LastTimer(Nr).Tick, AddressOf LastInfo.Last(Nr).HandleAutoTimerTick
            ' Only entries with Auto set start ticking now; the others keep a disabled timer.
            If LastInfo.Last(Nr).Auto Then
                LastTimer(Nr).Enabled = True
            End If
        Next Nr
    End Sub


    ''' <summary>
    ''' Switches the display from page NuvarandeBild to NyBild. Areas are stored while
    ''' BasicInfo.VBild still names the old page; then VBild changes and each object kind is shown
    ''' and placed, or hidden, for the new page. The old page's graphics are removed only after
    ''' that, the new page's graphics are created, and ForceUpdate makes the next GrafikTimer tick
    ''' redraw everything. Every slot of Reg, Trend, TrendChartForm, LastInfo.Last, BinKnapp,
    ''' BinButton, BinärRutaInfo and BinrutaForm in the ranges used must exist, because none is
    ''' checked for Nothing.
    ''' </summary>
    Public Sub BytBild(ByVal NuvarandeBild As Integer, ByVal NyBild As Integer)
        Dim Nr As Integer
        ' The old page's graphic timers are stopped first, so they no longer fire for objects that
        ' are about to be removed.
        Grafik.StopGrafikTimers(NuvarandeBild)
        ' Store regulator area
        For Nr = 1 To 8
            If Reg.Regulator(Nr).Synlig(BasicInfo.VBild) Then
                Reg.Regulator(Nr).RegAreaPosAndSize.StoreRegRutaArea(BasicInfo.VBild)
                ' A regulator shown on both pages keeps its form visible; only regulators absent
                ' from the new page are hidden.
                If Not Reg.Regulator(Nr).Synlig(NyBild) Then
                    RegForm(Nr).Visible = False

                End If
            End If

        Next Nr
        ' Store binruta area
        If BasicInfo.PMode = ProgramModes.Configuration Then


            ' Runs only when PMode is 2. It stores the indicator-box areas for the old page and
            ' marks that page's regulators as not placed.
            For Nr = 1 To ClassBasicInfo.AntalBinärRutor
                If BinrutaForm(Nr).Visible Then
                    BinärRutaInfo(Nr).BinrutaArea.StoreBinRutaArea(BasicInfo.VBild)
                End If
            Next Nr
            'Make regulator invisible:

            For Nr = 1 To 8
                If Reg.Regulator(Nr).Synlig(BasicInfo.VBild) Then
                    Reg.Regulator(Nr).Placerad = False
                End If
            Next Nr

        End If
        ' The new page is laid out on the window's present size.
        CalcWorkArea()
        ' From here on BasicInfo.VBild names the new page, so every call below that is passed
        ' BasicInfo.VBild works on NyBild.
        BasicInfo.VBild = NyBild
        ShowHeaderInfo(NyBild)
        ' With IsMdiContainer set, the client area is covered by an MdiClient control, so the page
        ' colour is set on that control rather than on the form.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is MdiClient Then
                ctrl.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor
            End If
        Next
        Call LoadBackGroundImage()
        'Init All REGULATORrutor:
        For Nr = 1 To 8
            If Reg.Regulator(Nr).Initierad Then


                If Reg.Regulator(Nr).Synlig(BasicInfo.VBild) Then
                    ' Placerad is cleared so that PlaceraRegulator(True) lays the regulator out
                    ' anew. It is then set again before the inner objects and alarms are placed.
                    ' Setting SkalorRitade to False makes the scales redraw.
                    Reg.Regulator(Nr).Placerad = False
                    RegForm(Nr).PlaceraRegulator(True)
                    Reg.Regulator(Nr).Placerad = True
                    RegForm(Nr).PlaceraRegObjekt()
                    RegForm(Nr).UppDateraLarm()
                    RegForm(Nr).SkalorRitade = False
                End If
            End If
        Next Nr

        'Init All Trends:
        For Nr = 1 To ClassBasicInfo.AntalTrender
            If Trend(Nr).Synlig(BasicInfo.VBild) Then
                TrendChartForm(Nr).Visible = True
                TrendChartForm(Nr).SetChartSizeAndPos(BasicInfo.VBild)
                TrendChartForm(Nr).ApplyTrendConfiguration(BasicInfo.VBild)
            Else
                TrendChartForm(Nr).Visible = False
            End If
        Next Nr

        'Init All Lestvärden:

        For Nr = 1 To 10
            ' The label's properties are applied before it is shown and then sized. At this point
            ' NyBild and BasicInfo.VBild name the same page.
            If LastInfo.Last(Nr).Synlig(NyBild) Then

                LastInfo.Last(Nr).SetLastLabelProperties(BasicInfo.VBild)
                LastInfo.Last(Nr).LastLabel.Show()
                LastInfo.Last(Nr).LastLabelArea.SetLastLabelSizeAndPos(Nr, NyBild)

            Else
                LastInfo.Last(Nr).LastLabel.Visible = False
            End If
        Next Nr

        'Init All BinKnappar:

        For Nr = 1 To 10
            If BinKnapp(Nr).Använd(NyBild) Then
                BinKnapp(Nr).SetKnappProperties(BasicInfo.VBild)
                BinButton(Nr).Show()
                BinKnapp(Nr).SetKnappSizeAndPos(BasicInfo.VBild)
            Else
                BinButton(Nr).Visible = False
            End If

        Next Nr

        'Init All Binärrutor
        For Nr = 1 To ClassBasicInfo.AntalBinärRutor
            If BinärRutaInfo(Nr).Synlig(NyBild) Then

                ' A MalformedLineException while placing an indicator box is ignored, and the page
                ' switch continues with the next box.
                Try
                    BinärRutaInfo(Nr).SetBinRutaSizeAndPos(BasicInfo.VBild)
                Catch err As Microsoft.VisualBasic.FileIO.MalformedLineException
                End Try
            Else
                BinrutaForm(Nr).Hide()
            End If

        Next Nr
        ' Remove all graphic objects on screen
        Grafik.RemoveAllGraphicObjectsOnScreen(NuvarandeBild)
        ' Create graph objects from List
        Grafik.CreateAndDrawAllObjects(NyBild)
        ' PrevBild now equals VBild. ForceUpdate is cleared again by GrafikTimer_Tick after one
        ' full pass.
        BasicInfo.PrevBild = NyBild
        Grafik.ForceUpdate = True
        GrafikTimer.Enabled = True   ' stopped above with the old page's timers

    End Sub

    ''' <summary>
    ''' Builds the path by joining ProgramDatafolder, ImageSubDirectory and the file name with no
    ''' separator added, so both folder strings must end with one. A missing file clears the image
    ''' and shows a message. If BGBildUsed is set but the file name is empty, the current image is
    ''' left as it is.
    ''' </summary>
    Public Sub LoadBackGroundImage()

        If BildEgenskaper(BasicInfo.VBild).BGBildUsed Then
            If BildEgenskaper(BasicInfo.VBild).BGBild > "" Then
                If File.Exists(BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory & BildEgenskaper(BasicInfo.VBild).BGBild) Then
                    Dim oldImage As Image = Me.BackgroundImage
                    Using loadedImage As Image = Image.FromFile(BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory & BildEgenskaper(BasicInfo.VBild).BGBild)
                        Me.BackgroundImage = New Bitmap(loadedImage)
                    End Using
                    If Not oldImage Is Nothing Then
                        oldImage.Dispose()
                    End If
                Else
                    Me.BackgroundImage = Nothing
                    MsgBox("Bakgrundsbild " & BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory & BildEgenskaper(BasicInfo.VBild).BGBild & " Saknas", MsgBoxStyle.OkOnly, "Bildfil saknas")
                End If
            End If
        Else
            Me.BackgroundImage = Nothing
        End If
    End Sub

    Public Sub SparaKnappPos(ByVal KnappNr As Integer)

        ' The area is stored under the page that is shown now.
        BinKnapp(KnappNr).BinknappArea.StoreKnappArea(BasicInfo.VBild)
    End Sub


    Private Sub BlockTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlockTimer.Tick
        ' Once DDummyCounter passes 5, the timer is switched off and a message is shown; the block
        ' list still runs on that tick.
        If BasicInfo.DDummyCounter > 5 Then
            BlockTimer.Enabled = False
            MessageBox.Show("Detta är en demoversion av programmet. Du kan ändra börvärde eller PID-inställning max " & Str(5) & " gånger.", _
            Application.ProductName & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Blocks.ExecuteBlockList()
        ' Performance values are copied after the block list has run, so they hold this tick's
        ' figures.
        BasicMethod.CopyDynamicPerformanceValuesToAValues()
    End Sub

    Private Sub HuvudFormulär_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub



    Private Sub PaintBackground(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If BildEgenskaper(BasicInfo.VBild).BGBild > "" Then
            Dim img As Image = Image.FromFile(BildEgenskaper(BasicInfo.VBild).BGBild)

        End If
    End Sub



    Private Sub HuvudFormulär_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The work area and the standard box sizes are recomputed on every resize. A page already
        ' shown is laid out again on them (under a window manager the maximize comes after Shown);
        ' BytBild stores the page's areas before it recomputes the work area. A minimize or restore
        ' that leaves the size as the page was laid out on lays nothing out.
        If IsShown AndAlso WindowState <> FormWindowState.Minimized AndAlso ClientSize <> New Size(BasicInfo.WorkArea.Width, BasicInfo.WorkArea.Bottom) Then
            BytBild(BasicInfo.VBild, BasicInfo.VBild)
        Else
            CalcWorkArea()
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the graphic objects of the shown page, and only in Driftläge. A/B values are
    ''' initialised first. Then each used item is updated by the routine that matches its grafiktyp
    ''' string, and strings that match no case are skipped. The loop starts at index 1, so item 0 of
    ''' each list is never updated here.
    ''' </summary>
    Private Sub GrafikTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrafikTimer.Tick

        'Don not repaint during Instelling:
        If BasicInfo.PMode = ProgramModes.Driftläge Then
            BlockLista.InitializeABValues()
            For i As Integer = 1 To Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                Dim GrafikTyp As String = CStr(Grafik.Grafiklista(BasicInfo.VBild).Item(i).grafiktyp)
                ' Items with OwnTimerUsed are refreshed by their own timers and are skipped here.
                If Grafik.Grafiklista(BasicInfo.VBild).Item(i).used = True And Grafik.Grafiklista(BasicInfo.VBild).Item(i).OwnTimerUsed = False Then
                    Select Case GrafikTyp
                        Case "värdesvisning"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateVärdeLabel(BasicInfo.VBild, i)
                        Case "stapel"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateStapelLabel(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "spray"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateSpray(BasicInfo.VBild, Grafik.ForceUpdate)
                        Case "linje"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateLinjeLabel(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "rotameter"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateRotameter(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "binruta"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateBinRutaLabel(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "manometer"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateManometerControl(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "färgruta"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateFärgRutaLabel(BasicInfo.VBild, Grafik.ForceUpdate)
                        Case "scrollbar"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateScrollBarPanel(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "sound"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateSound(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "bildvisning"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateBildVisningPanel(BasicInfo.VBild, i, Grafik.ForceUpdate)
                        Case "bildvinkel"
                            Grafik.Grafiklista(BasicInfo.VBild).Item(i).UpdateBildVinkelPanel(BasicInfo.VBild, Grafik.ForceUpdate)
                    End Select
                End If
            Next i

            Grafik.LoopCount += 1
            ' LoopCount is reset on reaching Long.MaxValue, so the next increment can never
            ' overflow.
            If Grafik.LoopCount = Long.MaxValue Then
                Grafik.LoopCount = 0
            End If
            ' ForceUpdate lasts a single pass. BytBild sets it so that every item redraws on the
            ' first tick after a page switch, and it is cleared here.
            Grafik.ForceUpdate = False


            ' Update text and pictures of buttons and indicators allpages
            UpdateAllButtonTexts(BasicInfo.VBild)
        End If


    End Sub

    ''' <summary>
    ''' Reads each button's B signal, stores it in Status, and sets the button's text and colour
    ''' from its On or Off values; only buttons used on Bild are touched. All ten indicator boxes
    ''' are coloured from their own B signals, whichever page they belong to.
    ''' </summary>
    Public Sub UpdateAllButtonTexts(ByVal Bild As Integer)
        ' Update buttons all pages
        Dim ASignal As Boolean
        Dim i As Integer
        For i = 1 To 10
            If BinKnapp(i).Använd(Bild) = True Then
                ASignal = B(BinKnapp(i).B_signal)
                BinKnapp(i).Status = ASignal
                If ASignal Then                 ''Knapp Tryckt
                    BinButton(i).Text = BinKnapp(i).TextOn

                    BinButton(i).BackColor = BinKnapp(i).BackColorOn

                Else
                    BinButton(i).Text = BinKnapp(i).TextOff
                    BinButton(i).BackColor = BinKnapp(i).BackColorOff

                End If
            End If
        Next i
        ' Update BinRutors
        '
        For i = 1 To ClassBasicInfo.AntalBinärRutor
            If B(BinärRutaInfo(i).Indikator_B_signal) = True Then
                BinrutaForm(i).IndikatorLabel.BackColor = BinärRutaInfo(i).IndikatorcolorOn
            Else
                BinrutaForm(i).IndikatorLabel.BackColor = BinärRutaInfo(i).IndikatorcolorOff
            End If
        Next
    End Sub
    ''' <summary>
    ''' NyBild is declared String, and under Option Strict Off it is converted back to a number to
    ''' index BildEgenskaper. In Driftläge the start item offers to start configuration and the menu
    ''' items are switched off. Otherwise the title also shows the configuration file path and the
    ''' menu items are switched on.
    ''' </summary>
    Public Sub ShowHeaderInfo(ByVal NyBild As String)
        Dim ARBTText As String
        If BasicInfo.PMode = RegSystemModul.ProgramModes.Driftläge Then
            ARBTText = "Starta Konfigurering"
        Else
            ARBTText = "Starta Programmet"
        End If
        If Not StartMenuItem Is Nothing Then
            StartMenuItem.Text = ARBTText
        End If
        If BasicInfo.PMode = RegSystemModul.ProgramModes.Driftläge Then
            Me.Text = BildEgenskaper(NyBild).ÖverskriftText
            Call SetMenuItemsONOFF(False)
        Else
            Me.Text = "Konfigurering " & BildEgenskaper(NyBild).ÖverskriftText & _
                      "            Konfigureringsfil " & KonfigFileMethods.ConfigFilenameAndPath
            Call SetMenuItemsONOFF(True)
        End If
    End Sub

    ''' <summary>
    ''' Calls HandleAutoTimerTick for each Auto entry from 1 to 20, but only in Driftläge. It has no
    ''' Handles clause in this class.
    ''' </summary>
    Private Sub LastInfoTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ILast As Integer
        For ILast = 1 To 20
            If BasicInfo.PMode = ProgramModes.Driftläge And LastInfo.Last(ILast).Auto Then
                LastInfo.Last(ILast).HandleAutoTimerTick()
            End If
        Next
    End Sub
    ' Asynchronous Larmljud

    Public Sub InitiateAlarmSound()
        MyLarmSoundObjekt = New ClassSingleSound
        Call MyLarmSoundObjekt.InitiateSound()
        ' SoundLength is in seconds and the interval in milliseconds: 2.5 gives 2500 ms. A length
        ' of zero or below leaves the interval unchanged. The timer stays off until
        ' StartAlarmSound starts it.
        If LarmHantering.SoundLength > 0 Then
            SoundAlarmTimer.Interval = CInt(LarmHantering.SoundLength * 1000)
        End If
        SoundAlarmTimer.Enabled = False

    End Sub

    Public Sub StartAlarmSound()
        If Not IsNothing(MyLarmSoundObjekt) Then
            ' Killing Sound0 and re-initialising makes a new alarm restart the sound instead of
            ' overlapping it. Nothing happens before InitiateAlarmSound has created the sound
            ' object.
            MyLarmSoundObjekt.snd.Kill("Sound0")
            Call MyLarmSoundObjekt.InitiateSound()
            Dim SoundFilenNameOnly As String

            SoundFilenNameOnly = LarmHantering.Soundfile

            If LarmHantering.SoundLength > 0 Then
                SoundAlarmTimer.Enabled = True
            End If
            ' SoundVolume is scaled by 10, so 7.5 is passed as 75. SoundAlarmTimer is started only
            ' when SoundLength is positive.
            MyLarmSoundObjekt.snd.Play(SoundFilenNameOnly, LarmHantering.SoundRepeat, CInt(10 * LarmHantering.SoundVolume))
        End If
    End Sub

    Public Sub StopAlarmSound()
        If Not IsNothing(MyLarmSoundObjekt) Then
            ' Does nothing when InitiateAlarmSound has never created the sound object.
            MyLarmSoundObjekt.snd.Kill("Sound0")

        End If
    End Sub

    ''' <summary>
    ''' Ends the alarm sound once it has played for LarmHantering.SoundLength seconds, the interval
    ''' InitiateAlarmSound gives this timer; a length of 0 never starts it, so the whole file plays.
    ''' </summary>
    Private Sub SoundAlarmTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundAlarmTimer.Tick
        SoundAlarmTimer.Enabled = False
        StopAlarmSound()
    End Sub

    ''' <summary>
    ''' Ticks at the alarm blink rate in run mode (at Arduino.InitDelay for card type 4, whose start
    ''' sequence Arduino.StartTimer steps). Each tick counts GångTid, steps the start sequence of a
    ''' Propeller card (type 6) and flips LarmHantering.BlinkStatus, so bars with a new alarm blink.
    ''' Once SupressTime seconds have passed since the start, the limits of every used regulator
    ''' are checked, then the binary alarms.
    ''' </summary>
    Private Sub AlarmTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Regnr As Integer
        BasicInfo.GångTid += 1
        If BasicInfo.JALVELIN_PC And IOCommand.IO_Korttyp = 6 Then StartPropeller()
        LarmHantering.BlinkStatus = Not LarmHantering.BlinkStatus
        If BasicInfo.GångTid * AlarmTimer.Interval / 1000 < LarmHantering.SupressTime Then Exit Sub
        For Regnr = 1 To 8
            If Reg.Regulator(Regnr).Used Then LarmHantering.Alarmhandler(Regnr)
        Next
        LarmHantering.BinLarmHandler()
    End Sub

    ''' <summary>
    ''' Returns at once while BasicInfo is Nothing. Otherwise the work area is the client rectangle
    ''' below the menu: a 1231 x 755 client with the menu ending at 24 gives Y 24 and height 731.
    ''' The standard box sizes are percentages of this area, so a width of 10 percent gives
    ''' CInt(123.1) = 123 pixels.
    ''' </summary>
    Public Sub CalcWorkArea()

        If BasicInfo Is Nothing Then
            Exit Sub
        End If
        Me.Refresh()
        BasicInfo.WorkArea = Me.ClientRectangle
        ' Adjust for Menu:
        BasicInfo.WorkArea.Y += MenuStrip1.Bottom
        BasicInfo.WorkArea.Height -= MenuStrip1.Bottom
        ' Graphic objects are drawn 3 pixels below the bottom of the menu.
        Grafik.GrafikOffsetY_v4 = MenuStrip1.Bottom + 3
        BasicInfo.WorkAreaCalculated = True

        Storlekar.Ruta_Stbredd_pix = CInt(Storlekar.Ruta_StBreddProc * BasicInfo.WorkArea.Width / 100)
        Storlekar.Ruta_Sthöjd_pix = CInt(Storlekar.Ruta_StHöjdProc * BasicInfo.WorkArea.Height / 100)
    End Sub

    Private Sub HuvudFormulär_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        CalcWorkArea()
    End Sub


    ''' <summary>
    ''' Starts or stops the five main timers together. Starting resets PropellerStartSequenceIndex
    ''' to 0, and stopping first halts the per-object graphic timers of the shown page. ArduinoTimer
    ''' and ExitTimer are not touched.
    ''' </summary>
    Public Sub setTimers(ByVal Status As Boolean)
        If Status = True Then
            PropellerStartSequenceIndex = 0
        End If

        If Status = False Then
            Grafik.StopGrafikTimers(BasicInfo.VBild)
        End If
        GrafikTimer.Enabled = Status
        BlockTimer.Enabled = Status
        AlarmTimer.Enabled = Status
        SoundAlarmTimer.Enabled = Status
        AdjustTimer.Enabled = Status
    End Sub

    Private Sub HuvudFormulär_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        IsShown = True
        ' The window exists from the start (me_gr above), and such a window is not raised over
        ' HMeny by every windowing system when it is shown.
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Shuts the page down in this order: regulator update timers stop and their alarm states are
    ''' cleared, last values are saved, and the ten LastTimer entries are disposed in Driftläge.
    ''' Positions are stored in Configuration mode, all sound stops, and the alarm form is disposed.
    ''' The main timers then stop before the side panels and debug forms are closed. In Driftläge,
    ''' LastTimer must already hold ten timers from CreateAndAddLastTimers.
    ''' </summary>
    Public Sub CloseObjectsOnPage()
        Dim Nr As Integer
        For Nr = 1 To 8
            If Not IsNothing(RegForm(Nr)) Then
                RegForm(Nr).RegBildUpdateTimer.Enabled = False
            End If

            Reg.Regulator(Nr).LåglarmStatus = AlarmStates.AlarmOff
            Reg.Regulator(Nr).HöglarmStatus = AlarmStates.AlarmOff
            Reg.Regulator(Nr).SenasteLarmTyp = AlarmTypes.Inget
        Next Nr
        DebugForm.Close()
        LastInfo.SparaNyaLastvärden()
        If BasicInfo.PMode = ProgramModes.Driftläge Then
            For Nr = 1 To 10
                LastTimer(Nr).Dispose()
            Next Nr
        End If

        If BasicInfo.PMode = ProgramModes.Configuration Then
            ' This runs before the value labels are hidden below, while the objects are still
            ' visible.
            BasicMethod.StoreVisibleObjectPositions(True)
        End If


        For Nr = 1 To 20
            LastInfo.Last(Nr).LastLabel.Visible = False
        Next


        '____________________________________SOUND OFF
        For Nr = 1 To ClassBasicInfo.AntalBilder
            Grafik.StopAllSound(Nr)
        Next

        LarmFormulär.Dispose()
        Larmlista = Nothing

        ' setTimers(False) also stops the graphic timers of the shown page.
        setTimers(False)


        If Not MyPrestandaForm Is Nothing Then
            MyPrestandaForm.Close()
            Me.Controls.Remove(PrestandaPanel)
            PrestandaPanel = Nothing
        End If

        If Not K8061StatusForm Is Nothing Then
            K8061StatusForm.Close()
            Me.Controls.Remove(K8061StatusPanel)
            K8061StatusPanel = Nothing
        End If


        If Not K8061PowerForm Is Nothing Then
            K8061PowerForm.Dispose()
            K8061PowerForm = Nothing
        End If


        If Not DebugForm Is Nothing Then
            If Not BlockLista Is Nothing Then
                ' Each debug sub-form from 1 to NumberOfSubs is closed and its panel removed
                ' before the main debug form and its panel.
                For Nr = 1 To BlockLista.NumberOfSubs
                    If Not DebugForm.DebugFormSub Is Nothing Then
                        DebugForm.DebugFormSub(Nr).Close()
                        Me.Controls.Remove(DebugPanelSub(Nr))
                        DebugPanelSub(Nr) = Nothing
                    End If
                Next Nr
                DebugForm.Close()
                Me.Controls.Remove(DebugPanel)
                DebugPanel = Nothing
            End If
        End If


    End Sub

    ''' <summary>
    ''' Copies the form's client area with BitBlt from me_gr's device context into a new bitmap
    ''' whose resolution comes from me_gr. Both device contexts are released before returning,
    ''' because a Graphics cannot be drawn with while its HDC is held.
    ''' </summary>
    Public Function GetFormImage() As Bitmap
        ' Return a Bitmap showing this form's current appearance.
        ' A Graphics covers the window at the size it had when it was made, so it is made anew.
        me_gr = Me.CreateGraphics()

        ' Make the Bitmap.
        Dim bm As New Bitmap( _
            ClientSize.Width, ClientSize.Height, me_gr)

        ' Make a Graphics object for the Bitmap.
        Dim bm_gr As Graphics = Graphics.FromImage(bm)

        ' Get a device context for the Bitmap.
        Dim bm_dc As IntPtr = bm_gr.GetHdc()

        ' Get a device context for the form.
        Dim me_dc As IntPtr = me_gr.GetHdc

        ' Copy the image from the form into the bitmap.
        BitBlt(bm_dc, 0, 0, ClientSize.Width, _
            ClientSize.Height, me_dc, _
            0, 0, SRCCOPY)

        ' Release the graphics objects' device contexts.
        me_gr.ReleaseHdc(me_dc)
        bm_gr.ReleaseHdc(bm_dc)
        bm_gr.Dispose()

        ' Return the result.
        Return bm
    End Function

    ''' <summary>
    ''' Scales m_PrintBitmap to fit the margin box, keeping its aspect ratio, and prints it on a
    ''' single page. It is centred vertically: a margin Y of 100, a margin height of 900 and a
    ''' scaled height of 400 give 100 + 500 \ 2 = 350. Horizontally it starts at half the left
    ''' margin, so X 100 gives 50.
    ''' </summary>
    Public Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage

        Dim limit As Size
        limit.Width = e.MarginBounds.Width
        limit.Height = e.MarginBounds.Height

        Dim img As Image
        Dim resizedimg As Image
        Dim xmargin As Integer
        Dim ymargin As Integer
        Try
            img = m_PrintBitmap
            resizedimg = ResizeImage(img, limit, True)
            xmargin = CInt(e.MarginBounds.X / 2)
            ymargin = e.MarginBounds.Y + (e.MarginBounds.Height - resizedimg.Height) \ 2

        Catch ex As Exception
            Throw ex
        End Try
        e.Graphics.DrawImage(resizedimg, xmargin, ymargin)
        resizedimg.Dispose()
        e.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Draws the image into a new bitmap using bicubic interpolation. With preserveAspectRatio the
    ''' smaller scale factor is used: 2000 x 1000 into 800 x 600 gives factors 0.4 and 0.6, so 0.4
    ''' is chosen and the result is 800 x 400. Otherwise the exact target size is used. If either
    ''' resulting dimension is 0 or less, Nothing is returned.
    ''' </summary>
    Public Shared Function ResizeImage( _
       ByVal image As Image, _
       ByVal size As Size, _
       Optional ByVal preserveAspectRatio As Boolean = False) As Image

        Dim newWidth As Integer
        Dim newHeight As Integer
        Dim resizedImage As Image = Nothing
        If preserveAspectRatio Then
            Dim originalWidth As Integer = image.Width
            Dim originalHeight As Integer = image.Height
            Dim percentWidth As Single = CType(size.Width, Single) / CType(originalWidth, Single)
            Dim percentHeight As Single = CType(size.Height, Single) / CType(originalHeight, Single)
            Dim percent As Single
            If percentHeight < percentWidth Then percent = percentHeight Else percent = percentWidth
            newWidth = CType(originalWidth * percent, Integer)
            newHeight = CType(originalHeight * percent, Integer)
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        If newWidth > 0 And newHeight > 0 Then
            resizedImage = New Bitmap(newWidth, newHeight)
            Using graphicsHandle As Graphics = Graphics.FromImage(resizedImage)
                graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
            End Using
        End If
        Return resizedImage
    End Function 'ResizeImage

    Private Sub ExitTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitTimer.Tick
        ' ExitTimer's interval is 5000 ms. On its tick it closes BGWorkerForm.
        BGWorkerForm.Close()

    End Sub

    ''' <summary>
    ''' Every 2000 ms, nudges BlockTimer's interval toward BlockLista's target rate and each
    ''' regulator's timer toward its own target. With an interval of 50 and a constant of 5, an
    ''' actual rate below the setpoint gives 45. At an interval of 3 the result would be -2, which
    ''' is not above 0, so the interval stays at 3. A rate at or above the setpoint lengthens the
    ''' interval by the constant.
    ''' </summary>
    Private Sub AdjustTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AdjustTimer.Tick
        ' Val 1: Adjust Blocktimer:
        Dim NewInterval As Integer
        Dim Nr As Integer
        If BlockLista.UpdateRateActual < BlockLista.UpdateRateSetP Then
            NewInterval = BlockTimer.Interval - BlockLista.UpdateRateTuningConstant
            If NewInterval > 0 Then
                BlockTimer.Interval -= BlockLista.UpdateRateTuningConstant
            End If
        Else
            BlockTimer.Interval += BlockLista.UpdateRateTuningConstant
        End If

        'Adjust Regulators
        For Nr = 1 To 8
            ' Only regulators with MA_STATUS set are tuned. When the actual rate exceeds the
            ' setpoint the controlled time grows by the constant; otherwise it shrinks. The new
            ' time is applied to RegTimer only while it is above 1.
            If Reg.Regulator(Nr).MA_STATUS Then
                If Reg.Regulator(Nr).UpdateRateRegleringSetpoint < Reg.Regulator(Nr).UpdRateVerklig Then
                    Reg.Regulator(Nr).RegtimerControlledTime += Reg.Regulator(Nr).UpdateRateTuningConstant
                Else
                    Reg.Regulator(Nr).RegtimerControlledTime -= Reg.Regulator(Nr).UpdateRateTuningConstant
                End If
                If Reg.Regulator(Nr).RegtimerControlledTime > 1 Then
                    RegForm(Nr).RegTimer.Interval = CInt(Reg.Regulator(Nr).RegtimerControlledTime)
                End If
            End If
        Next Nr

    End Sub


    ''' <summary>
    ''' Sends the board a T command carrying the sample interval. A GetUpdateInterval of 0.5 with 10
    ''' samples to average gives 0.5 / 10 * 1000 = 50, sent as T50 followed by a line feed. With no
    ''' samples to average, 1000000 is sent. If the port is closed, it is opened first.
    ''' </summary>
    Private Sub ArduinoTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArduinoTimer.Tick
        Dim SendStr As String
        Dim NewInterval As Long
        If IOCommand.NbrOfADSamplesToAvg > 0 Then
            NewInterval = CLng(BlockLista.GetUpdateInterval / IOCommand.NbrOfADSamplesToAvg * 1000)
        Else
            NewInterval = 1000000
        End If
        ' Str puts a leading space before a positive number, and the inner Trim removes it. The
        ' outer Trim strips only spaces, so the line feed stays.
        SendStr = Trim("T" + Trim(Str(NewInterval)) + vbLf)
        If Not Arduino.ArduinoBGForm Is Nothing Then
            If Arduino.ArduinoBGForm.SerialPort.IsOpen Then

                Arduino.ArduinoBGForm.SerialPort.Write(SendStr)

            Else
                Arduino.ArduinoBGForm.OpenSerialPort()
                Arduino.ArduinoBGForm.SerialPort.Write(SendStr)
            End If
        End If
        ' Outside SetupMode the timer switches itself off after one send.
        If Not Arduino.SetupMode Then
            ArduinoTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause in this class; it calls Ping on the Arduino background form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Arduino.ArduinoBGForm.Ping()
    End Sub

End Class
