''' <summary>
''' Chart control for the PID test. InitializeGraph builds it once, and then Timer2 drives it: each
''' tick moves the test signal on, adds one sample per curve at x, redraws unless frozen, and moves
''' the slope line and its text to the newest process-value point.
''' </summary>
Public Class PIDUserChartControl1
    Inherits com.quinncurtis.chart2dnet.ChartView
    Public titleLineShape As com.quinncurtis.chart2dnet.ChartShape
    ''' <summary>
    ''' x1 and y1 hold the two endpoints of the slope line. Dataset1 is built from these arrays, and
    ''' CalcDlinePoints rewrites them before passing them back with SetXData and SetYData.
    ''' </summary>
    Public x1(1) As Double
    Public y1(1) As Double
    Public Dataset1 As com.quinncurtis.chart2dnet.SimpleDataset
    Dim DLineAttrib As com.quinncurtis.chart2dnet.ChartAttribute
    Public DerivataPlot As com.quinncurtis.chart2dnet.SimpleLinePlot
    Public DTrendLastPoint As com.quinncurtis.chart2dnet.Point2D
    Public DLineLastPoint As com.quinncurtis.chart2dnet.Point2D
    ''' <summary>
    ''' DLineLengthSetup is copied from PIDtest.DLineLength in InitiateDline and is the target
    ''' length used by CalcDlinePoints. DLineLengthRaw is the length of a one-unit-x step at the
    ''' current slope, sqrt(slope² + 1).
    ''' </summary>
    Public DLineLengthRaw, DLineLengthScaled, DLineLengthSetup As Single
    Public DLinetext As com.quinncurtis.chart2dnet.ChartText
    Public YX_Ratio As Single
    Public Count As Integer
    Dim titlefont As Font = font14Bold

    Dim TrendNr As Integer               ' Aktuell trend
    Dim NumberOfCurves As Integer     ' Antal kurvor

    ''' <summary>
    ''' These curve arrays are sized with ReDim(NumberOfCurves) in InitializeScrollGraph, so they
    ''' run 0..6. Only indexes 1..6 are filled, and element 0 stays Nothing.
    ''' </summary>
    Dim inputChannelValue() As Double                                        ' the variable where the output of the raw data signal is placed
    Public inputChannel() As com.quinncurtis.rtgraphnet.RTProcessVar                ' the channel assigned to that variable
    Public lineplot() As com.quinncurtis.chart2dnet.SimpleLinePlot                    ' the line plot parameters for the variable
    Dim attrib() As com.quinncurtis.chart2dnet.ChartAttribute
    ''' <summary>
    ''' Grows by samplepoint every tick. Once it passes the x range minus one, Timer2_Tick stops the
    ''' test.
    ''' </summary>
    Public cntr As Single = 0
    Public samplepoint As Double
    ''' <summary>
    ''' X coordinate of the next sample. It is advanced before each append, so the first sample
    ''' lands at samplepoint, not at 0.
    ''' </summary>
    Public x As Double = 0
    Public timejitter1 As Double = 0
    ''' <summary>
    ''' Indexed by DStyleIndex in SetCurveAttributes. Index 0 is Custom and 5 is Solid; any index
    ''' outside 0..5 throws.
    ''' </summary>
    Dim DStyle() As Drawing2D.DashStyle = {Drawing2D.DashStyle.Custom, Drawing2D.DashStyle.Dash, Drawing2D.DashStyle.DashDot, _
                               Drawing2D.DashStyle.DashDotDot, Drawing2D.DashStyle.Dot, Drawing2D.DashStyle.Solid}

    Public rtPlot() As com.quinncurtis.rtgraphnet.RTSimpleSingleValuePlot                          ' the connection between the actual input variable and its plot
    Dim rangeSelectorButtons As New System.Collections.ArrayList()              ' an array of the x range selector process variables
    Dim timeBaseSelectorButtons As New System.Collections.ArrayList()           ' an array of the time base process variables

    Public pTransform1 As com.quinncurtis.chart2dnet.CartesianCoordinates

    Public pTransform2 As com.quinncurtis.chart2dnet.CartesianCoordinates
    Public pTransform3 As com.quinncurtis.chart2dnet.CartesianCoordinates
    Public xaxis1 As com.quinncurtis.chart2dnet.LinearAxis
    Public xaxis2 As com.quinncurtis.chart2dnet.LinearAxis
    Public xaxis3 As com.quinncurtis.chart2dnet.LinearAxis
    Public x_rulerU As com.quinncurtis.chart2dnet.LinearAxis
    Public x_rulerL As com.quinncurtis.chart2dnet.LinearAxis
    Public y_rulerL As com.quinncurtis.chart2dnet.LinearAxis
    Public y_rulerR As com.quinncurtis.chart2dnet.LinearAxis
    Public Scooter As com.quinncurtis.chart2dnet.LinearAxis
    Public yaxis1 As com.quinncurtis.chart2dnet.LinearAxis
    Public yaxis2 As com.quinncurtis.chart2dnet.LinearAxis
    Public yaxis3 As com.quinncurtis.chart2dnet.LinearAxis
    Public xAxTitle1 As com.quinncurtis.chart2dnet.ChartText
    Public yAxisLab As com.quinncurtis.chart2dnet.NumericAxisLabels
    Public xAxisLab As com.quinncurtis.chart2dnet.NumericAxisLabels
    Public yAxisLab3 As com.quinncurtis.chart2dnet.NumericAxisLabels
    Public yAxisGrid As com.quinncurtis.chart2dnet.Grid
    Public xAxisGrid As com.quinncurtis.chart2dnet.Grid
    Public plotbackground As com.quinncurtis.chart2dnet.Background
    Public chartVu As com.quinncurtis.chart2dnet.ChartView = Me

    Public graphbackground As New com.quinncurtis.chart2dnet.Background
    Public font8 As New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
    Dim font10 As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
    Dim font10Bold As New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
    Dim font12 As New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
    Dim font12Bold As New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
    Dim font28Numeric As New Font("Digital SF", 28, FontStyle.Regular)
    Dim font18Numeric As New Font("Digital SF", 18, FontStyle.Regular)

    Dim font14Bold As New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
    ''' <summary>
    ''' Builds the coordinate systems and every chart object. It must run before InitializeData,
    ''' SetCurveOnOff, SetCurveAttributes or the timer, because they use the arrays and objects
    ''' created here. pTransform1 measures x as elapsed time from 0, pTransform2 uses the absolute
    ''' Xmin..Xmax, and pTransform3 shares pTransform1's time width but uses YminD..YmaxD. Example:
    ''' Xmin 10 and Xmax 130 give pTransform1 an x range of 0..120.
    ''' </summary>
    Private Sub InitializeScrollGraph()
        Dim i As Integer
        ' ATP is reset to 0, so SetCurveAttributes later recolours the labels on
        ' TrendChartForm(0).
        ATP = 0
        NumberOfCurves = 6

        ' Setup coordinate systems for the chart area 
        pTransform1 = New com.quinncurtis.chart2dnet.CartesianCoordinates(0.0, PIDtest.Ymin, PIDtest.Xmax - PIDtest.Xmin, PIDtest.Ymax)
        pTransform2 = New com.quinncurtis.chart2dnet.CartesianCoordinates(PIDtest.Xmin, PIDtest.Ymin, PIDtest.Xmax, PIDtest.Ymax)
        pTransform3 = New com.quinncurtis.chart2dnet.CartesianCoordinates(0, PIDtest.YminD, PIDtest.Xmax - PIDtest.Xmin, PIDtest.YmaxD)
        ' Setup background Object for the Chart
        graphbackground = New com.quinncurtis.chart2dnet.Background(pTransform1, 0, PIDtest.ChartBgColor)
        chartVu.AddChartObject(graphbackground)
        ' Setup background Object for the Plot
        plotbackground = New com.quinncurtis.chart2dnet.Background(pTransform2, 1, PIDtest.plotarea_bgcolor)
        ' Setup Y Axis and Ticks
        yaxis1 = New com.quinncurtis.chart2dnet.LinearAxis(pTransform2, 1)
        yaxis1.SetColor(PIDtest.SkalColor)
        yaxis1.SetAxisMinorTicksPerMajor(PIDtest.MinorTicksPerMajor_y)
        yaxis1.SetAxisTickSpace(PIDtest.tickspace_y)
        chartVu.AddChartObject(yaxis1)
        ' Setup X Axis and Ticks
        xaxis1 = New com.quinncurtis.chart2dnet.LinearAxis(pTransform2, 0)
        xaxis1.SetColor(PIDtest.SkalColor)
        xaxis1.SetAxisMinorTicksPerMajor(PIDtest.MinorTicksPerMajor_x)
        xaxis1.SetAxisTickSpace(PIDtest.tickspace_x)
        chartVu.AddChartObject(xaxis1)
        ' Setup X Axis and Ticks
        chartVu.AddChartObject(xaxis1)
        ' Setup X Axis 2-Tickar
        xaxis2 = New com.quinncurtis.chart2dnet.LinearAxis(pTransform2, 0)
        xaxis2.SetColor(Color.Red)
        xaxis2.AxisTickDir = 2
        ' Places the second x axis at the top of yaxis1's range.
        xaxis2.AxisIntercept = yaxis1.AxisMax
        chartVu.AddChartObject(xaxis2)

        ' Setup Y Scooter Axis ' och ticks
        Scooter = New com.quinncurtis.chart2dnet.LinearAxis(pTransform1, 1)
        Scooter.SetColor(Color.DarkKhaki)
        Scooter.LineWidth = 2
        Scooter.AxisTickDir = 1
        ' The cursor axis starts halfway along xaxis1 and lives in pTransform1, so its intercept
        ' is elapsed time. GetScooterValue reads that intercept as the cursor position.
        Scooter.AxisIntercept = (xaxis1.AxisMax - xaxis1.AxisMin) / 2

        chartVu.AddChartObject(Scooter)

        ' Setup Y2 Axis and Ticks
        yaxis2 = New com.quinncurtis.chart2dnet.LinearAxis(pTransform2, 1)
        yaxis2.SetColor(Color.Black)
        ' Right-hand y axis. TogglePduIduDduAxisONOFF swaps it against yaxis3.
        yaxis2.AxisIntercept = xaxis1.AxisMax
        yaxis2.AxisTickDir = 2
        chartVu.AddChartObject(yaxis2)

        ' Setup X Axis Title
        xAxTitle1 = New com.quinncurtis.chart2dnet.ChartText(pTransform2, font12, "Sekunder", xaxis1.AxisMax, xaxis1.AxisIntercept, _
            1, 1, 2, 0)

        xAxTitle1.TextNudge.Y = 10
        xAxTitle1.TextNudge.X = 17
        xAxTitle1.SetColor(PIDtest.SkalColor)
        chartVu.AddChartObject(xAxTitle1)

        ' Tillagt för N3-kurva
        ' Setup Y3 Axis and Ticks
        yaxis3 = New com.quinncurtis.chart2dnet.LinearAxis(pTransform3, 1)
        yaxis3.SetColor(PIDtest.Yaxis3SkalColor)
        ' pTransform3 x starts at 0, so the right edge is Xmax − Xmin. Example: Xmin 10 and Xmax
        ' 130 put yaxis3 at 120.
        yaxis3.AxisIntercept = xaxis1.AxisMax - PIDtest.Xmin
        yaxis3.AxisTickDir = 2
        chartVu.AddChartObject(yaxis3)
        ' Setup X3 Axis and Ticks
        xaxis3 = New com.quinncurtis.chart2dnet.LinearAxis(pTransform2, 0)
        xaxis3.SetColor(PIDtest.Yaxis3SkalColor)
        xaxis3.AxisTickDir = 1
        xaxis3.AxisIntercept = (yaxis3.AxisMax - yaxis3.AxisMin) / 2
        chartVu.AddChartObject(xaxis3)

        ' Setup Y3 AxisLabels
        yAxisLab3 = New com.quinncurtis.chart2dnet.NumericAxisLabels(yaxis3)
        yAxisLab3.SetColor(PIDtest.Yaxis3SkalColor)
        chartVu.AddChartObject(yAxisLab3)
        ' Setup YAxis Grid
        yAxisGrid = New com.quinncurtis.chart2dnet.Grid(xaxis1, yaxis1, 1, 0)
        yAxisGrid.SetColor(PIDtest.gridcolor)
        yAxisGrid.SetLineWidth(1)
        yAxisGrid.SetLineStyle(Drawing2D.DashStyle.Solid)
        chartVu.AddChartObject(yAxisGrid)
        ' Setup XAxis Grid

        xAxisGrid = New com.quinncurtis.chart2dnet.Grid(xaxis1, yaxis1, 0, 2)
        xAxisGrid.SetColor(PIDtest.gridcolor)
        xAxisGrid.SetLineWidth(1)
        xAxisGrid.SetLineStyle(Drawing2D.DashStyle.Solid)
        chartVu.AddChartObject(xAxisGrid)

        xAxisLab = New com.quinncurtis.chart2dnet.NumericAxisLabels(xaxis1)
        xAxisLab.SetColor(Color.Red)
        chartVu.AddChartObject(xAxisLab)
        ' Setup YAxis Labels and Format
        yAxisLab = New com.quinncurtis.chart2dnet.NumericAxisLabels(yaxis1)
        yAxisLab.SetColor(Color.Black)
        chartVu.AddChartObject(yAxisLab)

        ' Setup Derivata
        DLinetext = New com.quinncurtis.chart2dnet.ChartText(pTransform1, PIDtest.DLineFont, "Nisse", 0.05, 0.05, _
            3, 0, 0, 1)
        DLinetext.SetColor(PIDtest.DLineColor)
        DLinetext.SetPositionType(1)
        DLinetext.SetTextNudge(13, -13)
        chartVu.AddChartObject(DLinetext)

        ' Setup plot data variables and set attributes
        ReDim inputChannel(NumberOfCurves)
        ReDim inputChannelValue(NumberOfCurves)
        ReDim lineplot(NumberOfCurves)
        ReDim rtPlot(NumberOfCurves)
        ReDim attrib(NumberOfCurves)
        For i = 1 To NumberOfCurves
            ' All channels share one name and one green attribute. What is actually drawn comes
            ' from attrib(i) through lineplot(i).
            inputChannel(i) = New com.quinncurtis.rtgraphnet.RTProcessVar("Ch #2", _
                              New com.quinncurtis.chart2dnet.ChartAttribute(Color.Green, 1.0, Drawing2D.DashStyle.Solid, Color.Green))
            attrib(i) = New com.quinncurtis.chart2dnet.ChartAttribute(PIDtest.CurveColor(i), PIDtest.CurveThick(i), PIDtest.CurveDashStyle(i))
            lineplot(i) = New com.quinncurtis.chart2dnet.SimpleLinePlot(pTransform1, Nothing, attrib(i))
            lineplot(i).SetFastClipMode(0)
            inputChannel(i).DatasetEnableUpdate = True

            ' Curves 1–3 (Abörvärde, Ärvärde, Utsignal) are plotted in pTransform1 against the
            ' main Y range. Curves 4–6 (pdu, idu, dduFinal) use pTransform3 with the YminD..YmaxD
            ' range.
            If i < 4 Then
                rtPlot(i) = New com.quinncurtis.rtgraphnet.RTSimpleSingleValuePlot(pTransform1, lineplot(i), inputChannel(i))
            Else
                rtPlot(i) = New com.quinncurtis.rtgraphnet.RTSimpleSingleValuePlot(pTransform3, lineplot(i), inputChannel(i))

            End If
            chartVu.AddChartObject(rtPlot(i))

        Next i
        ' Add a movement module and pass the mouse
        Dim recObj2 As New com.quinncurtis.chart2dnet.MoveObj(chartVu)
        recObj2.SetEnable(True)
        recObj2.SetMoveObjectFilter("GraphObj")
        chartVu.SetCurrentMouseListener(recObj2) ' Moving curve and InfpBox beside it

        ' Initiering av DLine och tangenttext
        InitiateDline()
    End Sub
    ''' <summary>
    ''' Creates the slope line as a two-point dataset in pTransform1. The starting points are
    ''' placeholders until the first tick calls CalcDlinePoints. It needs pTransform1, so it is
    ''' called at the end of InitializeScrollGraph; each call adds another plot object to the chart.
    ''' </summary>
    Public Sub InitiateDline()
        ' Initiera DLine i Setup-läge
        DLineLastPoint = New com.quinncurtis.chart2dnet.Point2D(0, 0)

        DLineLengthSetup = PIDtest.DLineLength
        x1(0) = 5.0
        y1(0) = 5.0
        x1(1) = 110.0
        y1(1) = 110.0

        Dataset1 = New com.quinncurtis.chart2dnet.SimpleDataset("Sales", x1, y1)
        ' Using the dataset containing the coordinate points, a line
        ' is drawn using the values from the dataset.
        DLineAttrib = New com.quinncurtis.chart2dnet.ChartAttribute(PIDtest.DLineColor, PIDtest.DLineThickness, Drawing2D.DashStyle.Solid)
        DerivataPlot = New com.quinncurtis.chart2dnet.SimpleLinePlot(pTransform1, Dataset1, DLineAttrib)
        chartVu.AddChartObject(DerivataPlot)


        PidTestForm.ApplyDLineAndTextOnOff(False)   ' DLine och Lut-Text startar allltid AVSTÄNGDa

    End Sub

    ''' <summary>
    ''' Does nothing until the current trend has been created. curveNmbr must be 1..6 and
    ''' DStyleIndex 0..5. The same colour is applied to the curve and to its four labels on
    ''' TrendChartForm(ATP).
    ''' </summary>
    Public Sub SetCurveAttributes(ByVal curveNmbr As Integer, ByVal Colr As Color, ByVal Thick As Integer, ByVal DStyleIndex As Integer) ' Regul5.5
        ' Ställ in kurvattribs och visa dessa i SkalTexten
        If Not Trend(TrendNr).TrendCreated Then Exit Sub
        attrib(curveNmbr).SetLineAttributes(Colr, Thick, DStyle(DStyleIndex)) ' Regul5.5
        lineplot(curveNmbr).SetChartObjAttributes(attrib(curveNmbr))
        TrendChartForm(ATP).TagLabel(curveNmbr).ForeColor = Colr
        TrendChartForm(ATP).TypLabel(curveNmbr).ForeColor = Colr
        TrendChartForm(ATP).OmrLabel(curveNmbr).ForeColor = Colr
        TrendChartForm(ATP).VärdeLabel(curveNmbr).ForeColor = Colr
    End Sub
    ''' <summary>
    ''' Clears and configures the six datasets and derives the sampling step. Example: Xmin 0, Xmax
    ''' 120 and NumPoints 600 give samplepoint 0.2 s, and the timer interval becomes 200 ms. If
    ''' NumPoints is 0, samplepoint is infinite and CInt throws OverflowException.
    ''' </summary>
    Public Sub InitializeData()
        ' Initialize data before taking samples
        Dim i As Integer
        Dim Antal As Integer = PIDtest.NumPoints

        ' In the designer the timer is never started, so dataset setup is skipped.
        If Me.IsDesignMode Then Exit Sub

        For i = 1 To NumberOfCurves
            inputChannel(i).TruncateProcessVarDataset(0)
            inputChannel(i).AutoTruncateDataset = True
            ' With NumPoints 600, each dataset is cut back when it reaches 1200 samples and keeps
            ' at least 601, so one full screen of history always remains.
            inputChannel(i).AutoTruncateMaxCount = PIDtest.NumPoints * 2
            inputChannel(i).AutoTruncateMinCount = PIDtest.NumPoints + 1
            inputChannel(i).MinimumValue = PIDtest.Ymin
            inputChannel(i).MaximumValue = PIDtest.Ymax
        Next
        samplepoint = (PIDtest.Xmax - PIDtest.Xmin) / Antal
        Timer2.Interval = CInt(samplepoint * 1000)

    End Sub
    ''' <summary>
    ''' x is advanced once, then every curve is given a value at that same x, which keeps the six
    ''' curves aligned sample for sample.
    ''' </summary>
    Public Sub AddDataToTrendCurves()
        ' Add data to the trendcurvesD

        Dim i As Integer
        x = x + samplepoint

        For i = 1 To NumberOfCurves
            inputChannelValue(i) = GetCurrentValue(i)
            inputChannel(i).SetCurrentValue(x, inputChannelValue(i))
        Next
    End Sub

    ''' <summary>
    ''' Maps a curve number to a field of Reg.Regulator(0), converted to Single. Numbers outside
    ''' 1..6 return 0.
    ''' </summary>
    Public Function GetCurrentValue(ByVal Kurva As Integer) As Single
        ' Returnerar aktuellt värde från respektive trendkurva
        Select Case Kurva
            Case 1
                GetCurrentValue = Reg.Regulator(0).Abörvärde
            Case 2
                GetCurrentValue = Reg.Regulator(0).Ärvärde
            Case 3
                GetCurrentValue = Reg.Regulator(0).Utsignal
            Case 4
                GetCurrentValue = Reg.Regulator(0).pdu
            Case 5
                GetCurrentValue = Reg.Regulator(0).idu
            Case 6
                GetCurrentValue = Reg.Regulator(0).dduFinal

            Case Else
                GetCurrentValue = 0.0
        End Select
    End Function

    ''' <summary>
    ''' Order matters here: the objects are built first, the datasets are configured next, and the
    ''' timer is enabled only at run time.
    ''' </summary>
    Public Sub InitializeGraph()
        ' Initialize the graph
        Call InitializeScrollGraph()
        ' initialize the sample data to be plotted
        Call InitializeData()
        If Not Me.IsDesignMode Then
            Timer2.Enabled = True

        Else
            Timer2.Enabled = False
        End If


    End Sub
    Private Sub UserChartControl1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' One tick produces one sample. While RegPIDTimer runs, the process value is driven by the
    ''' test. A ramp adds RampDelta on every tick; for example, 0.5 every 200 ms is 2.5 per second.
    ''' A sine test asks PIDtest for its next value. The request flag is then set.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If RegModul.PidTestForm.RegPIDTimer.Enabled Then
            ' Start or continue test
            If PIDtest.SimSelection = 1 Then  ' Ramp
                Reg.Regulator(0).Ärvärde += PIDtest.RampDelta
            Else   ' Sinustest
                PIDtest.CalcPIDTestSinusValue()

                Reg.Regulator(0).Ärvärde = PIDtest.SinusValue

            End If
            Reg.Regulator(0).RequestUpdateÄrvärde = True

        End If

        ' CurTime is refreshed just before SaveToDBuffer, which takes it as the timestamp of the
        ' saved process value.
        BlockLista.CurTime = Environment.TickCount   ' Dummyuppdatering av systemtiden för att DbufferZähler ska fungera korrekt (ska ej behövas)
        Reg.Regulator(0).SaveToDBuffer(0, Reg.Regulator(0).Ärvärde, BlockLista.CurTime)
        Call AddDataToTrendCurves()

        ' Update Graphics
        If Not PIDtest.Freeze Then UpdateDraw()
        cntr = cntr + samplepoint
        ' Example: a range of 120 and samplepoint 0.2 push cntr past 119 at about the 596th tick.
        ' At that point the chart timer and the PID timer stop, and the cursor checkbox is enabled
        ' again.
        If cntr > PIDtest.Xmax - PIDtest.Xmin - 1 Then
            Timer2.Enabled = False
            PidTestForm.RegPIDTimer.Enabled = False
            PIDtest.Running = False
            PidTestForm.ScooterCheckBox.Enabled = True
        End If

        ' Starta alla enheter i processbilden synkat efter 2 sek
        PIDtest.XCount = PIDtest.XCount + 1
        ' XCount counts ticks. The equality test fires StartController on one tick only.
        ' GetScooterValue also uses XCount as the newest history index.
        If PIDtest.XCount = PIDtest.XZeroCount Then
            PidTestForm.StartController()
        End If

        ' Derivatauppdatering
        DTrendLastPoint = inputChannel(2).GetHistoryPoint(0)    ' Senaste ärvärdets X-koordinat
        CalcDlinePoints(0, Reg.Regulator(0).Lutning, DTrendLastPoint)
        DLinetext.SetLocation(DTrendLastPoint.X, DTrendLastPoint.Y)
        ' The text shows Reg.Regulator(0).Lutning as stored. The ×60 minute conversion in
        ' CalcDlinePoints acts on its ByVal copy and does not reach this text.
        DLinetext.SetTextString(FormatNumber(Reg.Regulator(0).Lutning, PIDtest.DLineDecimaler) & PIDtest.DlineUnit)


    End Sub

    Public Sub New()
        MyBase.new()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Enables or disables one curve's plot. The axis swap afterwards reads PIDtest.CurveVisible,
    ''' so the caller must update those flags first.
    ''' </summary>
    Public Sub SetCurveOnOff(ByVal Curve As Integer, ByVal Status As Boolean)
        Dim test As Boolean

        ' A value below 1 returns early; index 0 has no plot.
        If Curve < 1 Then Exit Sub 'AtpTextBox för PIdTest ger Curve=0

        If Status Then
            rtPlot(Curve).SetChartObjEnable(1)
        Else
            rtPlot(Curve).SetChartObjEnable(0)
        End If

        test = PIDtest.CurveVisible(4) Or PIDtest.CurveVisible(5) Or PIDtest.CurveVisible(6)

        ' Toggla Yaxis3xaxis3yaxis3 on/off
        TogglePduIduDduAxisONOFF(test)
        ' Byt position  på uppdownknapparna höger under alla enpidtest är markerade
        PidTestForm.PlaceUpDownButtonsAndRegstartTextBoxes(test)

        UpdateDraw()

    End Sub

    Public Sub TogglePduIduDduAxisONOFF(ByVal Status As Boolean)
        If Status Then
            yaxis2.SetChartObjEnable(0)
            yaxis3.SetChartObjEnable(1)
            xaxis3.SetChartObjEnable(1)
            yAxisLab3.SetChartObjEnable(1)
            Reg.RegInfoSettings.YAxis3Visible = True
        Else
            yaxis2.SetChartObjEnable(1)
            yaxis3.SetChartObjEnable(0)
            xaxis3.SetChartObjEnable(0)
            yAxisLab3.SetChartObjEnable(0)
            Reg.RegInfoSettings.YAxis3Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Computes the endpoints of a short segment centred on MidPoint whose slope in data units
    ''' equals Lutning. It writes them into the shared x1/y1 arrays and pushes them to Dataset1.
    ''' </summary>
    Public Sub CalcDlinePoints(ByVal RegNnr As Integer, ByVal Lutning As Single, ByVal MidPoint As com.quinncurtis.chart2dnet.Point2D)
        ' Kontrollera om mittvärdes x-koordinat har passerat UpRescaleMargin.
        ' Om så är fallet, beräkna ny x-offset
        Dim DeltaX, DeltaY, Dlinelx As Single

        ' Advances X_offset by one step once the midpoint passes the margin. Example: DX_Range 100
        ' and margin 0.8 with offset 0 and the midpoint at 81 give offset 80. At most one step is
        ' taken per call.
        If MidPoint.X - Reg.RegInfoSettings.X_offset > Reg.RegInfoSettings.DX_Range(0) * Reg.RegInfoSettings.ScrollRescaleMargin(0) Then
            Reg.RegInfoSettings.X_offset = Reg.RegInfoSettings.X_offset + Reg.RegInfoSettings.DX_Range(0) * Reg.RegInfoSettings.ScrollRescaleMargin(0)
        End If

        Count = 1 ' För test

        ' Derivataberäkning och placering
        If Not PIDtest.X_enhet Then   ' Sekundlutning
            ' Seconds mode. Example: DLineLengthSetup 4 and slope 0 give Raw 1, DeltaX 2 and
            ' DeltaY 0. Slope 1 gives Raw ≈ 1.414 and DeltaX ≈ 1.68, so DeltaY ≈ 1.68.
            DLineLengthRaw = Math.Sqrt(Lutning * Lutning + 1)           ' Rätta till y-värdes längd på Dline
            DeltaX = Math.Sqrt(DLineLengthSetup / DLineLengthRaw)       ' Dessa tre rader kontrollerar längd och lutningsvinkel
        Else    ' Minutlutning
            Lutning = Lutning * 60  ' Konvertera till minutlutning
            DLineLengthRaw = Math.Sqrt(Lutning * Lutning + 1)           ' Rätta till y-värdes längd på Dline
            ' Minutes mode. Example: 0.05 per second becomes 3 per minute, so Raw ≈ 3.162. With a
            ' setup length of 4, DeltaX ≈ 1.265 × 1.3 / 60 ≈ 0.0274, and DeltaY ≈ 0.00137 because
            ' the line is drawn against the seconds x axis.
            DeltaX = (DLineLengthSetup / DLineLengthRaw) * (1 + Math.Abs(Lutning) * 0.1) / 60  ' Dessa tre rader kontrollerar längd och lutningsvinkel
            Lutning = Lutning / 60  ' Tillbaka till sekundlutning för ritning
        End If

        DeltaY = DeltaX * Lutning
        Dlinelx = DeltaX
        ' The endpoints lie symmetrically about MidPoint, so the line is centred on the newest
        ' sample.
        x1(0) = MidPoint.X - Dlinelx / 2
        y1(0) = MidPoint.Y - DeltaY / 2
        x1(1) = MidPoint.X + Dlinelx / 2
        y1(1) = MidPoint.Y + DeltaY / 2
        Dataset1.SetXData(x1)
        Dataset1.SetYData(y1)
        ' Beräkning och placering KLAR
    End Sub

    Public Function GetScooterValue(ByVal I As Integer) As Single
        ' Finds the value of a rtGraph at a specified Scooter position
        Dim ScooterPos As Single
        Dim vector1, scootervector As Integer

        ScooterPos = CSng(Scooter.GetAxisIntercept)
        scootervector = CInt(ScooterPos / PIDtest.XRange * PIDtest.NumPoints)
        vector1 = PIDtest.XCount - scootervector
        Return CSng(Me.inputChannel(I).GetHistoryValue(vector1))

    End Function

    Private Sub PIDUserChartControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
