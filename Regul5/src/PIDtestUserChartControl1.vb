Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet

Partial Public Class PIDtestUserChartControl1
Inherits ChartView

    '
    ' Declaration of the function used to retrieve time in milliseconds
    '
    Private Declare Function GetTickCount Lib "kernel32" Alias "GetTickCount" () As Long

    ''' <summary>
    ''' Index into RegModul.Trend and RegModul.TrendChartForm; InitializeGraph sets it, and every
    ''' later method reads the trend's settings through it.
    ''' </summary>
    Private TrendNr As Integer    'Här lagras vilket nummer det nuvarande trändiagrammet har
    Private TimeStart As Single
    Private TimeElapsed As Single
    Private TimeCorrection As Integer
    Private Timer2StartInterval As Integer
    Private NumberOfCurves As Integer
    Private inputChannelValue() As Double

    ' this declaration is used with the ScrollFrame1
    Public inputChannel() As RTProcessVar
    Public HinputChannel() As RTProcessVar

    ' this declaration is used with the ScrollGraph
    Public lineplot() As SimpleLinePlot
    Private attrib() As ChartAttribute

    ''' <summary>
    ''' Moves forward by samplepoint at the end of every timer tick, in step with x but a half step
    ''' behind it, because x is moved forward at the start of the tick.
    ''' </summary>
    Public cntr As Single = 0.0F
    Public samplepoint As Double
    ''' <summary>
    ''' Time position of the newest sample, in the same unit as XRange. It grows by samplepoint
    ''' before each sample is stored, so the first point lands at x = samplepoint, not 0.
    ''' </summary>
    Public x As Double = 0

    ''' <summary>
    ''' Indexed by a curve's DashStyle setting, so valid indexes are 0 to 5 and index 0 gives
    ''' Custom. A larger setting throws when the attribute is built.
    ''' </summary>
    Private DStyle() As System.Drawing.Drawing2D.DashStyle = _
           New System.Drawing.Drawing2D.DashStyle() _
          {Drawing2D.DashStyle.Custom, _
          Drawing2D.DashStyle.Dash, _
          Drawing2D.DashStyle.DashDot, _
          Drawing2D.DashStyle.DashDotDot, _
          Drawing2D.DashStyle.Dot, _
          Drawing2D.DashStyle.Solid}

    Public scrollFrame1 As RTScrollFrame
    Public rtPlot() As RTSimpleSingleValuePlot

    Public pTransform1 As CartesianCoordinates
    Public pTransform2 As CartesianCoordinates

    Public xaxis1 As LinearAxis
    Public xaxis2 As LinearAxis
    Public x_rulerU As LinearAxis
    Public x_rulerL As LinearAxis
    Public y_rulerL As LinearAxis
    Public y_rulerR As LinearAxis
    Public Scooter As LinearAxis
    Public yaxis1 As LinearAxis
    Public yaxis2 As LinearAxis
    Private yaxis3 As LinearAxis
    Public xAxTitle1 As ChartText
    Public yAxisLab As NumericAxisLabels
    Public xAxisLab As NumericAxisLabels
    Public yAxisGrid As Grid
    Public xAxisGrid As Grid
    Public plotbackground As Background

    ''' <summary>
    ''' Alias of this control, so the chart-building code can add objects to the ChartView through
    ''' chartVu.
    ''' </summary>
    Public chartVu As ChartView = Me
    Public graphbackground As New Background   'graphbackground color
    ''' <summary>
    ''' Used only for the x-axis title.
    ''' </summary>
    Private font12 As Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)

    ''' <summary>
    ''' Changes one curve's line colour, width and dash style, and recolours that curve's four
    ''' labels on the trend form to match. curveNmbr is 1-based, like every curve array here.
    ''' </summary>
    Public Sub SetCurveAttributes(ByVal curveNmbr As Integer, ByVal Colr As Color, ByVal Thick As Integer, ByVal DStyleIndex As Integer)
        ' The curve arrays exist only after InitializeGraph has run, and that method sets
        ' TrendCreated as its last step. Returning here keeps an early call from reaching arrays
        ' that are still Nothing.
        If RegModul.Trend(TrendNr).TrendCreated = False Then Exit Sub
        attrib(curveNmbr).SetLineAttributes(Colr, Thick, DStyle(DStyleIndex))
        lineplot(curveNmbr).SetChartObjAttributes(attrib(curveNmbr))
        RegModul.TrendChartForm(TrendNr).TagLabel(curveNmbr).ForeColor = Colr
        RegModul.TrendChartForm(TrendNr).TypLabel(curveNmbr).ForeColor = Colr
        RegModul.TrendChartForm(TrendNr).OmrLabel(curveNmbr).ForeColor = Colr
        RegModul.TrendChartForm(TrendNr).VärdeLabel(curveNmbr).ForeColor = Colr
    End Sub


    ''' <summary>
    ''' The TrendNr parameter hides the field of the same name. InitializeGraph passes the same
    ''' value, so the two agree.
    ''' </summary>
    Public Sub InitializeData(ByVal TrendNr As Integer)
        Dim curveIndex As Integer
        ' Each curve gets one sample per tick, so this is the number of samples that fills the
        ' visible time range.
        Dim Xpoints As Integer = RegModul.Trend(TrendNr).NumPoints(1)
        'If we are in design view then do not want to load the data in data module
        'because Visual Studio .NET will reload the form on each incremental edit action
        'and this will bomb out the system due to low memory.
        If Me.IsDesignMode Then
            ' Design mode stops here, before the channels are trimmed or the timer interval is
            ' changed.
            Exit Sub
        End If

        ' Curve arrays are sized 0 to NumberOfCurves and slot 0 is never used, so the loops run
        ' from 1.
        For curveIndex = 1 To NumberOfCurves
            ' Clears every stored point, so a trend that is initialised again starts empty.
            inputChannel(curveIndex).TruncateProcessVarDataset(0)
            inputChannel(curveIndex).AutoTruncateDataset = True
            ' With NumPoints 120 a channel grows to 240 points and is then cut back to 121. That
            ' keeps slightly more than one screen of history while holding memory bounded.
            inputChannel(curveIndex).AutoTruncateMaxCount = RegModul.Trend(TrendNr).NumPoints(1) * 2
            inputChannel(curveIndex).AutoTruncateMinCount = RegModul.Trend(TrendNr).NumPoints(1) + 1

            'The signal range should be set to min max value of the datastreams
            inputChannel(curveIndex).MinimumValue = RegModul.Trend(TrendNr).YMin
            inputChannel(curveIndex).MaximumValue = RegModul.Trend(TrendNr).YMax
        Next

        Dim tmpRange As Double
        tmpRange = RegModul.Trend(TrendNr).XRange
        ' Time per sample in the trend's x unit. Example: XRange 60 and NumPoints 120 give 0.5.
        samplepoint = tmpRange / Xpoints


        ' A zero or negative range leaves the timer on its designer interval of 200 ms.
        If samplepoint > 0 Then
            If RegModul.Trend(TrendNr).X_enhet = False Then
                'Fixing the sample rate in seconds
                samplepoint = tmpRange / Xpoints
                ' Example: samplepoint 0.5 seconds gives a 500 ms tick. CInt rounds, so a fraction
                ' of a millisecond is lost.
                Timer2StartInterval = CInt(samplepoint * 1000)
                Me.Timer2.Interval = Timer2StartInterval
            Else
                'Fixing the sample rate in Minutes
                samplepoint = tmpRange / Xpoints
                ' Same sample spacing, but the x axis is in minutes. Example: 0.5 minutes gives a
                ' 30000 ms tick.
                Timer2StartInterval = CInt(samplepoint * 1000 * 60)
                Me.Timer2.Interval = Timer2StartInterval
            End If
        End If

    End Sub

    ' ************************************** 
    ' **** Add data to the curves         **
    ' **************************************
    Public Sub AddDataToTrendCurves()
        Dim samplenum As Double
        Dim CurveNumber As Integer, CurveSigTyp As Integer, CurveSigNummer As Integer, RegSigSpec As Integer
        samplenum = cntr
        x += samplepoint


        For CurveNumber = 1 To NumberOfCurves
            CurveSigTyp = RegModul.Trend(TrendNr).Kurva(CurveNumber).Sigtyp
            CurveSigNummer = RegModul.Trend(TrendNr).Kurva(CurveNumber).Signummer

            ' RegSigSpec is read only for regulator curves. For other types it keeps an older
            ' value, and GetCurrentValue ignores it for them.
            If CurveSigTyp = 1 Then RegSigSpec = RegModul.Trend(TrendNr).Kurva(CurveNumber).RegSigSpec

            inputChannelValue(CurveNumber) = GetCurrentValue(CurveSigTyp, CurveSigNummer, RegSigSpec)

            ' inputChannel holds the scrolling data that rtPlot draws.
            inputChannel(CurveNumber).SetCurrentValue(x, inputChannelValue(CurveNumber))
            ' HinputChannel only records the first screen of data, up to XRange. After that,
            ' ApplyScooter refills it from inputChannel.
            If x < RegModul.Trend(TrendNr).XRange Then
                HinputChannel(CurveNumber).SetCurrentValue(x, inputChannelValue(CurveNumber))
            End If
            'Set the current value label
            If RegModul.Trend(TrendNr).Freeze = False Then
                ' In engineering units, the plotted value is rescaled for display with the
                ' signal's Slope and Offset. Example: plotted 50, Slope 0.2, Offset 10 gives a
                ' label of 20.
                If RegModul.Reg.Procent = False Then
                    If CurveSigTyp = 1 Then
                        If RegSigSpec = 1 OrElse RegSigSpec = 2 Then
                            RegModul.TrendChartForm(TrendNr).VärdeLabel(CurveNumber).Text = FormatNumber(inputChannelValue(CurveNumber) * RegModul.Reg.Regulator(CurveSigNummer).Slope + RegModul.Reg.Regulator(CurveSigNummer).Offset, RegModul.Trend(TrendNr).Kurva(CurveNumber).AntDec)

                        ElseIf RegSigSpec = 3 Then
                            ' The regulator output (RegSigSpec 3) is shown unscaled.
                            RegModul.TrendChartForm(TrendNr).VärdeLabel(CurveNumber).Text = FormatNumber(inputChannelValue(CurveNumber), RegModul.Trend(TrendNr).Kurva(CurveNumber).AntDec)

                        End If
                    End If
                    If CurveSigTyp = 2 Then
                        RegModul.TrendChartForm(TrendNr).VärdeLabel(CurveNumber).Text = FormatNumber(inputChannelValue(CurveNumber) * RegModul.LastInfo.Last(CurveSigNummer).Slope + RegModul.LastInfo.Last(CurveSigNummer).Offset, RegModul.Trend(TrendNr).Kurva(CurveNumber).AntDec)
                    End If

                Else
                    '
                    '    Hela trenden i procent      
                    '
                    If CurveSigTyp = 1 Then
                        If RegSigSpec = 1 OrElse RegSigSpec = 2 Then
                            ' In percent mode, regulator and load values are shown exactly as
                            ' plotted, with a percent sign added.
                            RegModul.TrendChartForm(TrendNr).VärdeLabel(CurveNumber).Text = FormatNumber(inputChannelValue(CurveNumber), RegModul.Trend(TrendNr).Kurva(CurveNumber).AntDec) & " %"

                        ElseIf RegSigSpec = 3 Then
                            RegModul.TrendChartForm(TrendNr).VärdeLabel(CurveNumber).Text = FormatNumber(inputChannelValue(CurveNumber), RegModul.Trend(TrendNr).Kurva(CurveNumber).AntDec) & " %"

                        End If
                    End If


                    If CurveSigTyp = 2 Then
                        RegModul.TrendChartForm(TrendNr).VärdeLabel(CurveNumber).Text = FormatNumber(inputChannelValue(CurveNumber), RegModul.Trend(TrendNr).Kurva(CurveNumber).AntDec) & " %"
                    End If
                End If
                ' Type 3 values are shown unscaled in both modes and never get a percent sign.
                If CurveSigTyp = 3 Then
                    RegModul.TrendChartForm(TrendNr).VärdeLabel(CurveNumber).Text = FormatNumber(inputChannelValue(CurveNumber), RegModul.Trend(TrendNr).Kurva(CurveNumber).AntDec)
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Picks the live value from the shared module by signal type. Type 1 is a regulator, where
    ''' RegSigSpec 1, 2 and 3 select Abörvärde, Ärvärde and Utsignal; type 2 is a load; type 3 is an
    ''' entry of A. Any other combination returns 0, the default value of a Single function.
    ''' </summary>
    Public Function GetCurrentValue(ByVal SigTyp As Integer, ByVal SigNummer As Integer, ByVal RegSigSpec As Integer) As Single
        If SigTyp = 1 Then
            If RegSigSpec = 1 Then GetCurrentValue = RegModul.Reg.Regulator(SigNummer).Abörvärde
            If RegSigSpec = 2 Then GetCurrentValue = RegModul.Reg.Regulator(SigNummer).Ärvärde
            If RegSigSpec = 3 Then GetCurrentValue = RegModul.Reg.Regulator(SigNummer).Utsignal
        End If
        If SigTyp = 2 Then GetCurrentValue = RegModul.LastInfo.Last(SigNummer).Värde
        If SigTyp = 3 Then GetCurrentValue = RegModul.A(SigNummer)

    End Function

    ' ************************************************************
    ' **** Create, initialize, and add chart objects to axis  ****
    ' ************************************************************
    Private Sub InitializeScrollGraph(ByVal TrendNr As Integer)
        ' Create the transforms
        Dim curveIndex As Integer
        Dim t As Integer = TrendNr
        ' Every curve array below is sized from this count, and InitializeData and the tick
        ' handler loop over it.
        NumberOfCurves = RegModul.Trend(t).AntalKurvor   ' Låt det vara högst 6 kurvor 
        chartVu.SetResizeMode(0)

        ' Both transforms map the x range 0 to XRange and the y range YMin to YMax. pTransform1
        ' carries the background, the plots and the scroll frame; pTransform2 carries the axes,
        ' rulers and text.
        pTransform1 = New CartesianCoordinates(0, RegModul.Trend(t).YMin, RegModul.Trend(t).XRange, RegModul.Trend(t).YMax)
        pTransform2 = New CartesianCoordinates(0, RegModul.Trend(t).YMin, RegModul.Trend(t).XRange, RegModul.Trend(t).YMax)

        ' Create the chart objects
        ' Create axis
        RegModul.TrendChartForm(t).ApplyTrendPlotArea(RegModul.BasicInfo.VBild)
        '
        ' Background
        '
        '

        graphbackground = New Background(pTransform1, 0, RegModul.Trend(t).BgColor)
        chartVu.AddChartObject(graphbackground)
        plotbackground = New Background(pTransform1, 1, RegModul.Trend(t).plotarea_bgcolor)

        'Vänsterskala. Bästa sättet att hålla ordning är med funktioner istället for hela kodrader

        '
        ' Y-Axis 1
        '
        yaxis1 = New LinearAxis(pTransform2, 1)
        yaxis1.SetColor(RegModul.Trend(t).SkalColor)
        ' Manual tick spacing comes from the current view's settings, selected by VBild. Otherwise
        ' the library chooses the ticks.
        If RegModul.Trend(t).AutoAxis(RegModul.BasicInfo.VBild) = False Then
            yaxis1.SetAxisMinorTicksPerMajor(RegModul.Trend(t).MinorTicksPerMajor_y(RegModul.BasicInfo.VBild))
            yaxis1.SetAxisTickSpace(RegModul.Trend(t).tickspace_y(RegModul.BasicInfo.VBild))
        Else
            yaxis1.CalcAutoAxis()
        End If
        chartVu.AddChartObject(yaxis1)
        '
        ' X-Axis 1
        '
        xaxis1 = New LinearAxis(pTransform2, 0)
        xaxis1.SetColor(RegModul.Trend(t).SkalColor)
        If RegModul.Trend(t).AutoAxis(RegModul.BasicInfo.VBild) = False Then
            xaxis1.SetAxisMinorTicksPerMajor(RegModul.Trend(t).MinorTicksPerMajor_x(RegModul.BasicInfo.VBild))
            xaxis1.SetAxisTickSpace(RegModul.Trend(t).tickspace_x(RegModul.BasicInfo.VBild))
        Else
            xaxis1.CalcAutoAxis()
        End If
        chartVu.AddChartObject(xaxis1)



        ' A red x axis drawn at the top of the plot, because it crosses the y axis at its maximum.
        ' Its ticks point outward.
        xaxis2 = New LinearAxis(pTransform2, 0)
        xaxis2.SetColor(Color.Red)
        xaxis2.AxisTickDir = 2 '1 = tickdir in  2 = tickdir out
        xaxis2.AxisIntercept = yaxis1.AxisMax
        chartVu.AddChartObject(xaxis2)

        '     Up to 4 rulers can be inserted in the graph.
        'Both x_rulerU and x_rulerL are used horizontally.
        'Both y_rulerL and  y_rulerR are used vertically.
        'The Scooter is a movable vertical line that is shown when the trend is frozen.


        x_rulerU = New LinearAxis(pTransform2, 0)
        x_rulerU.SetColor(RegModul.Trend(t).Linjalcolor)
        x_rulerU.LineWidth = 2
        x_rulerU.AxisTickDir = 1 '1 = tickdir in  2 = tickdir out
        chartVu.AddChartObject(x_rulerU)
        ' The rulers are always created, so that later code can switch them on or off. Only the
        ' enable flag depends on the setting.
        If RegModul.Trend(t).Linjaler = False Then
            x_rulerU.SetChartObjEnable(0) 'Make Ruler invisible
        End If


        x_rulerL = New LinearAxis(pTransform2, 0)
        x_rulerL.SetColor(RegModul.Trend(t).Linjalcolor)
        x_rulerL.LineWidth = 2
        x_rulerL.AxisTickDir = 1 '1 = tickdir in  2 = tickdir out
        chartVu.AddChartObject(x_rulerL)
        If RegModul.Trend(t).Linjaler = False Then
            x_rulerL.SetChartObjEnable(0) 'Make Ruler invisible
        End If


        y_rulerL = New LinearAxis(pTransform2, 1)
        y_rulerL.SetColor(RegModul.Trend(t).Linjalcolor)
        y_rulerL.LineWidth = 2
        y_rulerL.AxisTickDir = 1 '1 = tickdir in  2 = tickdir out
        chartVu.AddChartObject(y_rulerL)
        If RegModul.Trend(t).Linjaler = False Then
            y_rulerL.SetChartObjEnable(0) 'Make Ruler invisible
        End If

        y_rulerR = New LinearAxis(pTransform2, 1)
        y_rulerR.SetColor(RegModul.Trend(t).Linjalcolor)
        y_rulerR.LineWidth = 2
        y_rulerR.AxisTickDir = 1 '1 = tickdir in  2 = tickdir out
        chartVu.AddChartObject(y_rulerR)
        If RegModul.Trend(t).Linjaler = False Then
            y_rulerR.SetChartObjEnable(0) 'Make Ruler invisible
        End If

        ' A vertical axis that starts at half of the x axis maximum. Example: XRange 60 puts it at
        ' 30. It is visible only while the trend is frozen.
        Scooter = New LinearAxis(pTransform2, 1)
        Scooter.SetColor(RegModul.Trend(t).Linjalcolor)
        Scooter.LineWidth = 2
        Scooter.AxisTickDir = 1 '1 = tickdir in  2 = tickdir out
        Scooter.AxisIntercept = xaxis1.AxisMax / 2
        chartVu.AddChartObject(Scooter)
        If RegModul.Trend(t).Freeze = False Then
            Scooter.SetChartObjEnable(0) 'Make Ruler invisible
        End If


        ' This is the special trick y-axis. This y-axis is being used to
        ' set the time tickmarks.

        '
        '    Y-Axis 2    
        '

        yaxis2 = New LinearAxis(pTransform2, 1)
        yaxis2.SetColor(Color.Black)
        yaxis2.AxisIntercept = xaxis1.AxisMax
        yaxis2.AxisTickDir = 2 '1 = tickdir in  2 = tickdir out
        chartVu.AddChartObject(yaxis2)
        '
        '    Create X Axis Title
        '
        xAxTitle1 = New ChartText(pTransform2, font12, If(RegModul.Trend(t).X_enhet, "Minuter", "Sekunder"), _
        xaxis1.AxisMax, _
        xaxis1.AxisIntercept, 1, 1, 2, 0)
        xAxTitle1.TextNudge.Y = 10
        xAxTitle1.SetColor(RegModul.Trend(t).SkalColor)


        chartVu.AddChartObject(xAxTitle1)


        ' Each ruler's start is a fraction of its axis span. Example: YMin 0, YMax 100 and
        ' X_rulerUStart 0.8 put the upper horizontal ruler at 80. This has to follow the axis
        ' set-up, because CalcAutoAxis can change AxisMin and AxisMax.
        x_rulerU.AxisIntercept = yaxis1.AxisMin + (yaxis1.AxisMax - yaxis1.AxisMin) * RegModul.Trend(t).X_rulerUStart
        x_rulerL.AxisIntercept = yaxis1.AxisMin + (yaxis1.AxisMax - yaxis1.AxisMin) * RegModul.Trend(t).X_rulerLStart
        ' The vertical rulers are placed the same way along x. Both x axes use the same transform,
        ' so xaxis2.AxisMax spans the same range as xaxis1.
        y_rulerL.AxisIntercept = xaxis1.AxisMin + (xaxis2.AxisMax - xaxis1.AxisMin) * RegModul.Trend(t).Y_rulerLStart
        y_rulerR.AxisIntercept = xaxis1.AxisMin + (xaxis2.AxisMax - xaxis1.AxisMin) * RegModul.Trend(t).Y_rulerRStart
        '
        ' Create and embed the grid line to the axis
        '
        yAxisGrid = New Grid(xaxis1, yaxis1, 1, 0)
        yAxisGrid.SetColor(RegModul.Trend(t).gridcolor)
        yAxisGrid.SetLineWidth(1)
        yAxisGrid.SetLineStyle(Drawing2D.DashStyle.Solid)
        chartVu.AddChartObject(yAxisGrid)
        xAxisGrid = New Grid(xaxis1, yaxis1, 0, 2)
        xAxisGrid.SetColor(RegModul.Trend(t).gridcolor) ' grid color
        xAxisGrid.SetLineWidth(1)
        xAxisGrid.SetLineStyle(Drawing2D.DashStyle.Solid)
        chartVu.AddChartObject(xAxisGrid)

        ' Create the axis labels and attach to the axis
        '
        xAxisLab = New NumericAxisLabels(xaxis1)

        xAxisLab.SetColor(Color.Red)
        xAxisLab.SetAxisLabelsDecimalPos(RegModul.Trend(t).XDecimaler)
        chartVu.AddChartObject(xAxisLab)
        yAxisLab = New NumericAxisLabels(yaxis1)
        yAxisLab.SetColor(System.Drawing.Color.Black)
        yAxisLab.SetAxisLabelsDecimalPos(RegModul.Trend(t).YDecimaler)
        chartVu.AddChartObject(yAxisLab)

        ' Sized NumberOfCurves so that indexes 1 to NumberOfCurves are valid; index 0 stays
        ' unused.
        ReDim inputChannel(NumberOfCurves)
        ReDim HinputChannel(NumberOfCurves)

        ReDim inputChannelValue(NumberOfCurves)
        ReDim lineplot(NumberOfCurves)
        ReDim rtPlot(NumberOfCurves)
        ReDim attrib(NumberOfCurves)

        ' This creates the scrollframe control
        scrollFrame1 = New RTScrollFrame(Me, Nothing, pTransform1, 12)

        scrollFrame1.ScrollRescaleMargin = RegModul.Trend(t).ScrollRescaleMargin

        '
        ' This code sets up that curves for the ScrollFrame
        '
        For curveIndex = 1 To NumberOfCurves


            '
            ' Create the Data Channel to Plot for the ScrollFrame
            '

            inputChannel(curveIndex) = New RTProcessVar("Ch #2", New ChartAttribute(System.Drawing.Color.Green, 1, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Color.Green))
            scrollFrame1.AddProcessVar(inputChannel(curveIndex))

            HinputChannel(curveIndex) = New RTProcessVar("Ch #2", New ChartAttribute(System.Drawing.Color.Green, 1, System.Drawing.Drawing2D.DashStyle.Solid, System.Drawing.Color.Green))
            scrollFrame1.AddProcessVar(HinputChannel(curveIndex))
            '
            ' Create the data set/line plot for the ScrollFrame1
            '


            attrib(curveIndex) = New ChartAttribute(RegModul.Trend(t).Kurva(curveIndex).Kurvfarg, RegModul.Trend(t).Kurva(curveIndex).Tjocklek, DStyle(RegModul.Trend(t).Kurva(curveIndex).DashStyle))
            lineplot(curveIndex) = New SimpleLinePlot(pTransform1, Nothing, attrib(curveIndex))
            lineplot(curveIndex).SetFastClipMode(0)
            inputChannel(curveIndex).DatasetEnableUpdate = True

            ' Joins the line plot to its live channel, so values added through SetCurrentValue
            ' show up on the next redraw.
            rtPlot(curveIndex) = New RTSimpleSingleValuePlot(pTransform1, lineplot(curveIndex), inputChannel(curveIndex))
            HinputChannel(curveIndex).DatasetEnableUpdate = True
            '
            ' Add the chart objects as a child of the transform
            '
            chartVu.AddChartObject(rtPlot(curveIndex))

        Next curveIndex

        ' The scroll frame is added after the plots so that it is in place before the first
        ' redraw.
        chartVu.AddChartObject(scrollFrame1)


        ' Director Mouse Listener
        '
        ' here is the entry where we handle all the mouse - related stuff
        Dim movelistener As New MoveObj(chartVu)

        movelistener.SetEnable(True)
        movelistener.SetMoveObjectFilter("GraphObj")
        chartVu.SetCurrentMouseListener(movelistener)

    End Sub

    ''' <summary>
    ''' Builds the whole chart for one trend and starts sampling. The order matters:
    ''' InitializeScrollGraph sets NumberOfCurves and creates the channel arrays that InitializeData
    ''' then clears and sizes.
    ''' </summary>
    Public Sub InitializeGraph(ByVal ThisTrendNr As Integer)
        Dim DataAccessOK As Boolean = True
        TrendNr = ThisTrendNr

        InitializeScrollGraph(TrendNr)
        InitializeData(TrendNr)

        If Not (Me.IsDesignMode) Then

            ' The timer only runs for a trend that is in use somewhere. DataAccessOK is always
            ' True here, so the trend-use check alone decides.
            Timer2.Enabled = DataAccessOK And RegModul.BasicMethod.GetTrendIsUsedSomewhere(TrendNr)

            ' The start time in milliseconds is stored as a Single.
            TimeStart = GetTickCount()
        Else
            Timer2.Enabled = False
        End If

        ' Set last, so SetCurveAttributes refuses to run until every chart object exists.
        RegModul.Trend(TrendNr).TrendCreated = True

    End Sub

    ''' <summary>
    ''' Shows or hides the scooter when the trend is frozen or released. On showing, it refreshes
    ''' the held data if the trend has scrolled past one screen.
    ''' </summary>
    Public Sub ApplyScooter(ByVal Status As Boolean)
        If Status = False Then
            Scooter.SetChartObjEnable(0) 'Make Ruler invisible
        Else
            Scooter.SetChartObjEnable(1) 'Make scooter visible
            Dim Curve As Integer
            For Curve = 1 To NumberOfCurves
                ' Once x is beyond XRange, HinputChannel stopped recording at the first screen.
                ' Copying from inputChannel brings it up to the latest data.
                If x > RegModul.Trend(TrendNr).XRange Then
                    HinputChannel(Curve).Copy(inputChannel(Curve))
                End If
            Next Curve
        End If
    End Sub


    Private Sub UserChartControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
    End Sub

    ''' <summary>
    ''' Puts back the arrow cursor when the pointer leaves the chart, so a cursor set while over the
    ''' chart objects does not remain.
    ''' </summary>
    Private Sub UserChartControl1_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseLeave
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' One tick is one sample. The data is added first, then the chart is redrawn, and only then
    ''' are the counters moved forward, so the redraw already includes the new point.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        '
        ' Description of Timer2.Interval
        ' In order to get a good graph development the timing interval must be as small as possible.
        ' However, under Windows  500 ms is the lowest applicable interval value.   
        ' For smaller intervals the system will not wait until the timeout interval is reached. 
        ' In fact the system will issue another tick as soon as the processing of the current tick 
        ' has been terminated.
        '
        ' Timer2_Tick contains the following:
        ' * Processing of the input Values
        ' * Preparation of the draw routine

        Dim currentInterval As Single = Timer2.Interval
        '        Add the new data values to the data vector for the trend curves
        AddDataToTrendCurves()

        ' A frozen trend still samples, but it only redraws until the first screen is filled (x
        ' below XRange). After that the picture stays still.
        If RegModul.Trend(TrendNr).Freeze = False Then
            UpdateDraw()
        Else
            If x < RegModul.Trend(TrendNr).XRange Then UpdateDraw() ' om freeze så ritas ner när rullgardinen han ritats ner

        End If

        cntr += samplepoint

        ' Counts the ticks for this trend in the shared trend record.
        RegModul.Trend(TrendNr).XCount += 1
    End Sub

End Class
