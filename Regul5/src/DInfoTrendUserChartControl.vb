Imports System.Math
Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet
''' <summary>
''' A chart view that trends one controller's measured value and four derivative signals against a
''' shared, steadily growing time value. InitializeGraph must run first: it builds every axis, grid,
''' label and plot, loads the channel settings, applies the stored configuration and starts Timer2.
''' After that, each Timer2 tick appends one sample to all five channels and, when DInfoUpDateFlag
''' is set, recomputes the slope segment and redraws. The Apply… methods re-read Reg.RegInfoSettings
''' so a settings change can be pushed to a chart that already exists.
''' </summary>
Public Class DInfoTrendUserChartControl
    '**********************************
    '* Chart control DINFO
    '*
    '************************************


    Dim RegNr As Integer

    ''' <summary>
    ''' Latest sample of each channel, filled by AddDataToTrendCurves. Index 0 is never used;
    ''' indexes 1 to 5 match inputChannel.
    ''' </summary>
    Dim inputChannelValue() As Double

    ''' <summary>
    ''' The arrays are sized to NumberOfDataSets + 1 and only indexes 1 to 5 are used. Channel 1,
    ''' the measured value, uses pTransform1 and scrollFrame1. Channels 2 to 5 use pTransform3 and
    ''' scrollFrame3.
    ''' </summary>
    Public inputChannel() As RTProcessVar
    Public lineplot() As SimpleLinePlot
    Dim attrib() As ChartAttribute
    ''' <summary>
    ''' SetCurveOnOff shows and hides curves by enabling or disabling these plots.
    ''' </summary>
    Public rtPlot() As RTSimpleSingleValuePlot
    Dim checkBoxCaption As ChartText
    Public cntr As Single = 0.0F
    ''' <summary>
    ''' Time between two samples, in seconds, or in minutes when DX_enhet is set. Set by
    ''' InitializeData.
    ''' </summary>
    Public samplepoint As Double
    ''' <summary>
    ''' Time value of the newest sample. It grows by samplepoint on every tick and is shared by all
    ''' five channels.
    ''' </summary>
    Public x As Double = 0.0#
    ' Text objects for the scrolling strip chart
    Dim DInfoTrendText(4) As ChartText
    Dim CurveDashStyle() As Drawing2D.DashStyle = {Drawing2D.DashStyle.Custom, Drawing2D.DashStyle.Dash, Drawing2D.DashStyle.DashDot, Drawing2D.DashStyle.DashDotDot, Drawing2D.DashStyle.Dot, Drawing2D.DashStyle.Solid}
    ''' <summary>
    ''' scrollFrame1 scrolls the measured-value scale. scrollFrame3 scrolls the derivative scale.
    ''' </summary>
    Public scrollFrame1 As RTScrollFrame
    Public scrollFrame3 As RTScrollFrame
    ''' <summary>
    ''' pTransform1 and pTransform2 always get the same X range and the same Ymin..Ymax range.
    ''' pTransform1 carries the measured curve, the backgrounds, the slope line and the user texts.
    ''' pTransform2 carries the main axes and the x-axis title. pTransform3 uses YminD..YmaxD for
    ''' the derivative curves and their axes.
    ''' </summary>
    Public pTransform1 As CartesianCoordinates
    Public pTransform2 As CartesianCoordinates
    Public pTransform3 As CartesianCoordinates
    Public xaxis1 As LinearAxis
    Public xaxis2 As LinearAxis
    Public xaxis3 As LinearAxis
    Public yaxis1 As LinearAxis
    Public yaxis2 As LinearAxis
    Dim yaxis3 As LinearAxis
    Public xAxTitle1 As ChartText

    Public yAxisLab1 As NumericAxisLabels
    Public xAxisLab As NumericAxisLabels
    Public yAxisLab3 As NumericAxisLabels

    Public yAxisGrid As Grid
    Public xAxisGrid As Grid
    Public plotbackground As Background
    ''' <summary>
    ''' Alias for this control, so chart objects are added to the control itself.
    ''' </summary>
    Public chartVu As ChartView = Me
    Public graphbackground As New Background()

    Dim font12 As New Font("Microsoft Sans Serif", 12, FontStyle.Regular)

    ''' <summary>
    ''' The two endpoints of the slope segment. Dataset1 is built from these arrays, and
    ''' CalcDlinePoints overwrites them and pushes them back into Dataset1.
    ''' </summary>
    Public x1(1) As Double ' Multivariate data arrays
    Public y1(1) As Double

    Public Dataset1 As SimpleDataset
    Dim DLineAttrib As ChartAttribute
    Public DerivataPlot As SimpleLinePlot ' Rita upp funktionen


    ''' <summary>
    ''' The newest point of the measured curve. It is the centre of the slope segment.
    ''' </summary>
    Public DTrendLastPoint As Point2D
    Public DLineFirstPoint As Point2D
    Public DLineMidPoint As Point2D
    Public DLineLastPoint As Point2D

    Public DLineLengthRaw As Single
    Public DLineLengthScaled As Single
    ''' <summary>
    ''' Configured length of the slope segment. It is re-read by InitializeDLine and by
    ''' ApplyDInfoCurveSettings.
    ''' </summary>
    Public DLineLengthSetup As Single
    Public YX_Ratio As Single
    Public Count As Integer

    ''' <summary>
    ''' Creates every chart object in an order that later steps depend on. The transforms must exist
    ''' before the plot area is applied. The axes must exist before the labels, the grids and the
    ''' title that refer to them. The channels must exist before their plots are created.
    ''' InitializeDLine runs last.
    ''' </summary>
    Private Sub InitializeDInfoScrollGraph(ByVal MyRegNr As Integer)

        Dim my_chartobject As GraphObj
        Dim my_simpleplot As SimplePlot
        Dim CalibrationColor As Color
        Dim DScaleMaxValue As Double
        Dim NumberOfDataSets As Integer = 5
        Dim VarNr As Integer

        RegNr = MyRegNr

        ' The X span of the trend window. All three transforms start it at 0.
        DScaleMaxValue = Reg.RegInfoSettings.DX_Range(RegNr)

        ReDim inputChannel(NumberOfDataSets)
        ReDim inputChannelValue(NumberOfDataSets)
        ReDim lineplot(NumberOfDataSets)
        ReDim rtPlot(NumberOfDataSets)
        ReDim attrib(NumberOfDataSets)


        pTransform1 = New CartesianCoordinates(0, Reg.RegInfoSettings.Ymin(RegNr), DScaleMaxValue, Reg.RegInfoSettings.Ymax(RegNr))
        pTransform2 = New CartesianCoordinates(0, Reg.RegInfoSettings.Ymin(RegNr), DScaleMaxValue, Reg.RegInfoSettings.Ymax(RegNr))
        pTransform3 = New CartesianCoordinates(0, Reg.RegInfoSettings.YminD, DScaleMaxValue, Reg.RegInfoSettings.YmaxD)
        ' Each transform gets the plot-area rectangle so that all three coordinate systems overlay
        ' the same screen area.
        ApplyDInfoTrendPlotArea(RegNr)

        '' ****Add scaled background to graph
        graphbackground = New Background(pTransform1, 0, Reg.RegInfoSettings.DInfoChartBgColor(RegNr))
        chartVu.AddChartObject(graphbackground)

        ' This object is only created here. ApplyDInfoTrendPlotAreaBGColor deletes it and adds a
        ' replacement to the view.
        plotbackground = New Background(pTransform1, 1, Reg.RegInfoSettings.plotarea_bgcolor(RegNr))

        ' Create y-axis
        yaxis1 = New LinearAxis(pTransform2, ChartObj.Y_AXIS)
        yaxis1.SetColor(Color.Blue)
        If Not Reg.RegInfoSettings.AutoAxis(RegNr) Then
            yaxis1.SetAxisMinorTicksPerMajor(5)             ' Set minor ticks
        End If
        chartVu.AddChartObject(yaxis1)

        CalibrationColor = Color.FromArgb(255, 0, 128, 192)

        ' Create x-axis
        xaxis1 = New LinearAxis(pTransform2, ChartObj.X_AXIS)
        xaxis1.SetColor(Color.Blue)
        If Not Reg.RegInfoSettings.AutoAxis(RegNr) Then
            xaxis1.SetAxisMinorTicksPerMajor(5)
            xaxis1.SetAxisTickSpace(5)
        End If
        chartVu.AddChartObject(xaxis1)

        ' Create x axis 2 (top side)
        xaxis2 = New LinearAxis(pTransform2, ChartObj.X_AXIS)
        xaxis2.SetColor(Color.Blue)
        xaxis2.AxisTickDir = 2
        ' Puts the second x axis at the top edge of the measured-value scale.
        xaxis2.AxisIntercept = yaxis1.AxisMax
        chartVu.AddChartObject(xaxis2)

        ' Create x-axis 3 (y-axis 3 scaling for derivata(velocity signal)
        xaxis3 = New LinearAxis(pTransform3, ChartObj.X_AXIS)
        xaxis3.SetColor(Reg.RegInfoSettings.DSkalColor(RegNr))
        xaxis3.AxisTickDir = 1
        ' Draws this axis where the derivative value is zero, so the zero line of the derivative
        ' signals is visible.
        xaxis3.AxisIntercept = 0
        chartVu.AddChartObject(xaxis3)


        ' create y-axis 2 ( right side)
        yaxis2 = New LinearAxis(pTransform2, ChartObj.Y_AXIS)
        yaxis2.SetColor(Color.Blue)
        ' The right-hand y axis of the measured scale. ToggleDCurveAxisONOFF shows either this
        ' axis or yaxis3 at this position, never both.
        yaxis2.AxisIntercept = xaxis1.AxisMax
        yaxis2.AxisTickDir = 2
        chartVu.AddChartObject(yaxis2)

        ' This label object starts out attached to yaxis2. ApplyDInfoTrendAxisFont replaces it
        ' with one attached to yaxis3.
        yAxisLab3 = New NumericAxisLabels(yaxis2)
        yAxisLab3.SetColor(Color.Red)
        chartVu.AddChartObject(yAxisLab3)

        ' Create y-axis 3 (for derivation)
        yaxis3 = New LinearAxis(pTransform3, ChartObj.Y_AXIS)
        yaxis3.SetColor(Color.Red)
        yaxis3.AxisIntercept = xaxis1.AxisMax
        yaxis3.AxisTickDir = 2
        chartVu.AddChartObject(yaxis3)

        ' Create text for x and y axes
        xAxTitle1 = New ChartText(pTransform2, font12, "Sekunder", xaxis1.AxisMax, xaxis1.AxisIntercept, 1, 1, 2, 0)
        xAxTitle1.TextNudge.Y = 10
        xAxTitle1.SetColor(Reg.RegInfoSettings.SkalColor(RegNr))
        chartVu.AddChartObject(xAxTitle1)

        ' Add grids
        yAxisGrid = New Grid(xaxis1, yaxis1, 1, 0)
        yAxisGrid.SetColor(Reg.RegInfoSettings.gridcolor(RegNr))
        yAxisGrid.SetLineWidth(1.0)
        yAxisGrid.SetLineStyle(Drawing2D.DashStyle.Solid)
        chartVu.AddChartObject(yAxisGrid)

        xAxisGrid = New Grid(xaxis1, yaxis1, 0, 2)
        xAxisGrid.SetColor(Reg.RegInfoSettings.gridcolor(RegNr))
        xAxisGrid.SetLineWidth(1.0)
        xAxisGrid.SetLineStyle(Drawing2D.DashStyle.Solid)
        chartVu.AddChartObject(xAxisGrid)


        ' Add axis labels
        ' ****Create numeric axis labels
        xAxisLab = New NumericAxisLabels(xaxis1)
        xAxisLab.SetColor(Color.Red)
        xAxisLab.SetAxisLabelsEnds(4)
        chartVu.AddChartObject(xAxisLab)

        yAxisLab1 = New NumericAxisLabels(yaxis1)
        yAxisLab1.SetColor(Color.Blue)
        chartVu.AddChartObject(yAxisLab1)

        scrollFrame1 = New RTScrollFrame(Me, inputChannel(1), pTransform1, 12)
        scrollFrame3 = New RTScrollFrame(Me, Nothing, pTransform3, 12)


        ' Initialize the input channel data sets and plots
        For VarNr = 1 To NumberOfDataSets
            Select Case VarNr
                Case 1
                    attrib(VarNr) = New ChartAttribute(Reg.RegInfoSettings.DCurveProperties.DMeasColor, Reg.RegInfoSettings.DCurveProperties.DMeasThickness, Drawing2D.DashStyle.Solid)
                Case 2
                    attrib(VarNr) = New ChartAttribute(Reg.RegInfoSettings.DCurveProperties.DLutningColor, Reg.RegInfoSettings.DCurveProperties.DLutningThickness, Drawing2D.DashStyle.Solid) 
                Case 3
                    attrib(VarNr) = New ChartAttribute(Reg.RegInfoSettings.DCurveProperties.DduGainColor, Reg.RegInfoSettings.DCurveProperties.DduGainThickness, Drawing2D.DashStyle.Solid)
                Case 4
                    attrib(VarNr) = New ChartAttribute(Reg.RegInfoSettings.DCurveProperties.DduUnfilteredColor, Reg.RegInfoSettings.DCurveProperties.DduUnfilteredThickness, Drawing2D.DashStyle.Solid)
                Case 5
                    attrib(VarNr) = New ChartAttribute(Reg.RegInfoSettings.DCurveProperties.DduFinalColor, Reg.RegInfoSettings.DCurveProperties.DduFinalThickness, Drawing2D.DashStyle.Solid)
            End Select
            inputChannel(VarNr) = New RTProcessVar("Ch #2", attrib(VarNr))

            If VarNr = 1 Then
                scrollFrame1.AddProcessVar(inputChannel(VarNr))
                lineplot(VarNr) = New SimpleLinePlot(pTransform1, Nothing, attrib(VarNr))
            Else
                scrollFrame3.AddProcessVar(inputChannel(VarNr))
                lineplot(VarNr) = New SimpleLinePlot(pTransform3, Nothing, attrib(VarNr))
            End If
            lineplot(VarNr).SetFastClipMode(0)
            inputChannel(VarNr).DatasetEnableUpdate = True

            If VarNr = 1 Then
                rtPlot(VarNr) = New RTSimpleSingleValuePlot(pTransform1, lineplot(VarNr), inputChannel(VarNr))
            Else
                rtPlot(VarNr) = New RTSimpleSingleValuePlot(pTransform3, lineplot(VarNr), inputChannel(VarNr))
            End If
            chartVu.AddChartObject(rtPlot(VarNr))
            ' A curve saved as hidden is disabled right after it is added. SetCurveOnOff also
            ' re-evaluates whether the derivative axis is shown. DerivataPlot does not exist yet
            ' at this point, which is why SetCurveOnOff checks it for Nothing.
            If Reg.RegInfoSettings.DCurveVisible(VarNr) = False Then
                SetCurveOnOff(VarNr, False)


            End If
        Next VarNr

        ' The scroll frames are added after all the real-time plots they control.
        chartVu.AddChartObject(scrollFrame1)
        chartVu.AddChartObject(scrollFrame3)


        InitializeDLine()

        Dim myScrollFrame As RTScrollFrame
        myScrollFrame = scrollFrame1

    End Sub

    ''' <summary>
    ''' Creates the slope segment as a two-point line plot on pTransform1. It uses the
    ''' measured-value scale, so the segment lies on the measured curve.
    ''' </summary>
    Public Sub InitializeDLine()

        DLineLastPoint = New Point2D(0.0, 0.0)

        '****** Initialize derivata line
        ' Setup DLinelength values
        DLineLengthSetup = Reg.RegInfoSettings.DCurveProperties.DLineLength(RegNr)
        'Setup screen Y/X - ratio for derivata line
        If Not Reg.RegInfoSettings.DX_Range(RegNr) = 0 Then
            ' Example: Ymax 100 and DX_Range 50 give a YX_Ratio of 2. A DX_Range of zero skips the
            ' division and leaves the previous value.
            YX_Ratio = Reg.RegInfoSettings.Ymax(RegNr) / Reg.RegInfoSettings.DX_Range(RegNr)
        End If

        ' Create and initialize datasets for line y= Dx ( D = derivatas variable)
        x1(0) = 5.0 : y1(0) = 5.0
        x1(1) = 10.0 : y1(1) = 10.0
        ' (5,5) and (10,10) are placeholders. CalcDlinePoints replaces them on the first tick that
        ' has DInfoUpDateFlag set.
        Dataset1 = New SimpleDataset("Sales", x1, y1)

        ' Create a 2d line plot object that plots the data in dataset1.
        DLineAttrib = New ChartAttribute(Reg.RegInfoSettings.DCurveProperties.DLineColor, Reg.RegInfoSettings.DCurveProperties.DLineThickness, Drawing2D.DashStyle.Solid)
        DerivataPlot = New SimpleLinePlot(pTransform1, Dataset1, DLineAttrib)
        ' Add this new graphics object to the 2d chart view object.
        chartVu.AddChartObject(DerivataPlot)

    End Sub

    ''' <summary>
    ''' Edits the shared attribute object for one curve and re-applies it to that curve's line plot.
    ''' It does nothing until TrendCreated is set for this controller. During the first
    ''' InitializeGraph the flag is still False, so the initial look comes from the attributes built
    ''' in InitializeDInfoScrollGraph.
    ''' </summary>
    Public Sub SetDInfoCurveAttributes(ByVal curveNmbr As Integer, ByVal Colr As Color, ByVal Thick As Integer, ByVal DStyle As Drawing2D.DashStyle)
        If Not Reg.RegInfoSettings.TrendCreated(RegNr) Then Exit Sub
        attrib(curveNmbr).SetLineAttributes(Colr, Thick, DStyle)
        lineplot(curveNmbr).SetChartObjAttributes(attrib(curveNmbr))
    End Sub

    ''' <summary>
    ''' Same TrendCreated gate as SetDInfoCurveAttributes, applied to the slope segment.
    ''' </summary>
    Public Sub SetDInfoDLineAttributes(ByVal Colr As Color, ByVal Thick As Integer, ByVal DStyle As Drawing2D.DashStyle)
        If Not Reg.RegInfoSettings.TrendCreated(RegNr) Then Exit Sub
        DLineAttrib.SetLineAttributes(Colr, Thick, DStyle)
        DerivataPlot.SetChartObjAttributes(DLineAttrib)
    End Sub


    ''' <summary>
    ''' Clears the history of all five channels, sets their auto-truncation limits and value limits,
    ''' and derives the sample period and the timer interval. Controller numbers outside 1 to 12 are
    ''' ignored.
    ''' </summary>
    Public Sub InitializeData(ByVal RegNr As Integer)
        Dim VarNr As Integer
        Dim DScaleMaxTrend As Double
        Dim NoOfPoints As Integer
        Dim VScaleMaxValue As Double
        If RegNr < 1 Or RegNr > 12 Then Exit Sub

        NoOfPoints = Reg.RegInfoSettings.NumPoints(RegNr)

        If IsDesignMode Then Exit Sub

        ' *** Initialize data for the vertical scaling charts
        For VarNr = 1 To 5
            With inputChannel(VarNr)

                ' Auto-truncation keeps each channel's history between 5000 and 10000 samples, so
                ' memory stays bounded during long runs.
                .TruncateProcessVarDataset(0)
                .AutoTruncateDataset = True
                .AutoTruncateMinCount = 5000
                .AutoTruncateMaxCount = 10000

                .MinimumValue = Reg.RegInfoSettings.Ymin(RegNr)
                .MaximumValue = Reg.RegInfoSettings.Ymax(RegNr)

            End With
        Next VarNr

        DScaleMaxTrend = Reg.RegInfoSettings.DX_Range(RegNr)

        If Not Reg.RegInfoSettings.DX_enhet(RegNr) Then
            ' Example: DX_Range 60 and NumPoints 300 give samplepoint 0.2 and an interval of 200
            ' ms, so one window holds 300 samples. A NumPoints of zero makes samplepoint infinite,
            ' and CInt then throws an OverflowException.
            samplepoint = DScaleMaxTrend / NoOfPoints
            Timer2.Interval = CInt(samplepoint * 1000)
        Else
            samplepoint = DScaleMaxTrend / NoOfPoints
            ' Here samplepoint is in minutes, so the interval is multiplied by 60. Example: 60
            ' minutes over 300 points gives 0.2 minutes and an interval of 12000 ms.
            Timer2.Interval = CInt(samplepoint * 1000 * 60)
        End If

    End Sub

    ''' <summary>
    ''' Advances the shared time value by one sample period and stores the controller's current
    ''' measured value and derivative signals as the newest points of channels 1 to 5. Example: with
    ''' samplepoint 0.2, successive calls stamp the samples at 0.2, 0.4, 0.6 and so on.
    ''' </summary>
    Public Sub AddDataToTrendCurves(ByVal RegNr As Integer)
        Dim RandomValue As Double
        Dim varNr As Integer
        Dim info As String


        RandomValue = cntr

        x += samplepoint

        ' *** Add points to the vertical scrolling strip charts
        For varNr = 1 To 5
            Select Case varNr
                Case Is = 1
                    inputChannelValue(varNr) = Reg.Regulator(RegNr).Ärvärde
                Case Is = 2
                    inputChannelValue(varNr) = Reg.Regulator(RegNr).Lutning
                Case Is = 3
                    inputChannelValue(varNr) = Reg.Regulator(RegNr).dduAfterGain
                Case Is = 4
                    inputChannelValue(varNr) = Reg.Regulator(RegNr).dduUnfiltered
                Case Is = 5
                    inputChannelValue(varNr) = Reg.Regulator(RegNr).dduFinal

            End Select
            inputChannel(varNr).SetCurrentValue(x, inputChannelValue(varNr))
        Next
    End Sub

    ''' <summary>
    ''' The build order matters. InitializeData needs the channels, and ApplyDInfoTrendConfiguration
    ''' needs every axis and label. TrendCreated is set only after both have run, so the attribute
    ''' setters stay inactive during this first pass. In design mode the timer stays off.
    ''' </summary>
    Public Sub InitializeGraph(ByVal RegNr As Integer)
        If RegNr < 1 Or RegNr > 12 Then Exit Sub

        InitializeDInfoScrollGraph(RegNr)
        InitializeData(RegNr)
        ApplyDInfoTrendConfiguration(RegNr)

        If Not IsDesignMode Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        Reg.RegInfoSettings.TrendCreated(RegNr) = True
    End Sub

    ''' <summary>
    ''' Converts the stored percentages to fractions, so a LeftProc of 10 becomes 0.1. The same
    ''' rectangle goes to all three transforms so the curves and axes stay aligned.
    ''' </summary>
    Public Sub ApplyDInfoTrendPlotArea(ByVal RegNr As Integer)
        Dim PlotAreaLeft, PlotAreaTop, PlotAreaHeight, PlotAreaWidth As Single
        PlotAreaLeft = Reg.RegInfoSettings.DPlotArea.LeftProc(RegNr) / 100.0F
        PlotAreaWidth = Reg.RegInfoSettings.DPlotArea.WidthProc(RegNr) / 100.0F
        PlotAreaTop = Reg.RegInfoSettings.DPlotArea.TopProc(RegNr) / 100.0F
        PlotAreaHeight = Reg.RegInfoSettings.DPlotArea.HeightProc(RegNr) / 100.0F
        pTransform1.SetGraphBorderDiagonal(PlotAreaLeft, PlotAreaTop, PlotAreaWidth, PlotAreaHeight)
        pTransform2.SetGraphBorderDiagonal(PlotAreaLeft, PlotAreaTop, PlotAreaWidth, PlotAreaHeight)
        pTransform3.SetGraphBorderDiagonal(PlotAreaLeft, PlotAreaTop, PlotAreaWidth, PlotAreaHeight)
    End Sub

    ''' <summary>
    ''' Re-applies every stored setting. Scales come first so that the later axis placement,
    ''' intercepts and title position use the new axis limits. Only trend texts 1 to 4 are applied.
    ''' </summary>
    Public Sub ApplyDInfoTrendConfiguration(ByVal RegNr As Integer)
        Dim i As Integer
        ApplyDInfoTrendMinMax(RegNr)
        ApplyDInfoTrendAxisFont(RegNr)
        ApplyDInfoTrendPlotArea(RegNr)
        ApplyDInfoTrendBGColor(RegNr)
        ApplyDInfoTrendPlotAreaBGColor(RegNr)
        ApplyDInfoTrendGridProperties(RegNr)
        ApplyDInfoGridOnOff(RegNr)
        ApplyDInfoAxisProperties(RegNr)
        ApplyDInfoAxisTitle_x(RegNr)
        ApplyDInfoRescaleMargin(RegNr)
        ApplyDInfoAxisIntercept(RegNr)
        ApplyDInfoCurveSettings(RegNr)
        For i = 1 To 4
            ApplyDInfoTrendText(i)
        Next
    End Sub
    Public Sub ApplyDInfoCurveSettings(ByVal Regnr As Integer)
        Dim i As Integer
        For i = 1 To 5
            Select Case i
                Case Is = 1
                    SetDInfoCurveAttributes(i, Reg.RegInfoSettings.DCurveProperties.DMeasColor, Reg.RegInfoSettings.DCurveProperties.DMeasThickness, Drawing2D.DashStyle.Solid)
                Case Is = 2
                    SetDInfoCurveAttributes(i, Reg.RegInfoSettings.DCurveProperties.DLutningColor, Reg.RegInfoSettings.DCurveProperties.DLutningThickness, Drawing2D.DashStyle.Solid)
                Case Is = 3
                    SetDInfoCurveAttributes(i, Reg.RegInfoSettings.DCurveProperties.DduGainColor, Reg.RegInfoSettings.DCurveProperties.DduGainThickness, Drawing2D.DashStyle.Solid)
                Case Is = 4
                    SetDInfoCurveAttributes(i, Reg.RegInfoSettings.DCurveProperties.DduUnfilteredColor, Reg.RegInfoSettings.DCurveProperties.DduUnfilteredThickness, Drawing2D.DashStyle.Solid)
                Case Is = 5
                    SetDInfoCurveAttributes(i, Reg.RegInfoSettings.DCurveProperties.DduFinalColor, Reg.RegInfoSettings.DCurveProperties.DduFinalThickness, Drawing2D.DashStyle.Solid)
            End Select
        Next
        ' Set the DLine curve attributes
        SetDInfoDLineAttributes(Reg.RegInfoSettings.DCurveProperties.DLineColor, Reg.RegInfoSettings.DCurveProperties.DLineThickness, Drawing2D.DashStyle.Solid)
        DLineLengthSetup = Reg.RegInfoSettings.DCurveProperties.DLineLength(Regnr)
    End Sub

    ''' <summary>
    ''' Enables or disables the real-time plot of one curve. Curve 1 also switches the slope
    ''' segment. The derivative axis group is then shown when any of curves 2 to 5 is marked visible
    ''' in the settings, whatever the Status argument was.
    ''' </summary>
    Public Sub SetCurveOnOff(ByVal Curve As Integer, ByVal Status As Boolean)
        If rtPlot Is Nothing Then Exit Sub
        If Curve < 1 Then Exit Sub

        If Status Then
            rtPlot(Curve).SetChartObjEnable(1)
        Else
            rtPlot(Curve).SetChartObjEnable(0)
        End If

        If Curve = 1 AndAlso DerivataPlot IsNot Nothing Then
            If Status Then
                DerivataPlot.SetChartObjEnable(1)
            Else
                DerivataPlot.SetChartObjEnable(0)
            End If
        End If
        Status = Reg.RegInfoSettings.DCurveVisible(2) Or Reg.RegInfoSettings.DCurveVisible(3) Or Reg.RegInfoSettings.DCurveVisible(4) Or Reg.RegInfoSettings.DCurveVisible(5)
        ToggleDCurveAxisONOFF(RegNr, Status)
    End Sub

    ''' <summary>
    ''' Removes the existing text object for this index. It is re-created only if the text is marked
    ''' visible, so a hidden text stays deleted. Its position is given in measured-value
    ''' coordinates.
    ''' </summary>
    Public Sub ApplyDInfoTrendText(ByVal Index As Integer)
        Dim GridColor As Color
        Dim textfont As Font
        Dim TextDirection As Integer
        Dim TextAngle As Integer

        textfont = Reg.RegInfoSettings.TrendText(RegNr).TextFont(Index)
        TextDirection = Reg.RegInfoSettings.TrendText(RegNr).TextDir(Index)
        ' TextDir values 1 to 4 map to 0, 90, 180 and 270 degrees. Any other value leaves
        ' TextAngle at its default of 0.
        Select Case TextDirection
            Case Is = 1
                TextAngle = 0
            Case Is = 2
                TextAngle = 90
            Case Is = 3
                TextAngle = 180
            Case Is = 4
                TextAngle = 270
        End Select


        DeleteChartObject(DInfoTrendText(Index))
        If Reg.RegInfoSettings.TrendText(RegNr).Synlig(Index) Then
            DInfoTrendText(Index) = New ChartText(pTransform1, textfont, Reg.RegInfoSettings.TrendText(RegNr).Text(Index), Reg.RegInfoSettings.TrendText(RegNr).TextPos_x(Index), Reg.RegInfoSettings.TrendText(RegNr).TextPos_y(Index), 3, 0, 0, TextAngle)
            DInfoTrendText(Index).SetColor(Reg.RegInfoSettings.TrendText(RegNr).TextColor(Index))
            chartVu.AddChartObject(DInfoTrendText(Index))
        End If

    End Sub

    ''' <summary>
    ''' Both frames use the same margin. CalcDlinePoints reads the same setting to decide when to
    ''' shift X_offset.
    ''' </summary>
    Public Sub ApplyDInfoRescaleMargin(ByVal RegNr As Integer)
        scrollFrame1.ScrollRescaleMargin = Reg.RegInfoSettings.ScrollRescaleMargin(RegNr)
        scrollFrame3.ScrollRescaleMargin = Reg.RegInfoSettings.ScrollRescaleMargin(RegNr)
    End Sub
    Public Sub ApplyDInfoAxisTitle_x(ByVal RegNr As Integer)
        Dim txt As String
        If Reg.RegInfoSettings.DX_enhet(RegNr) Then
            txt = "Minuter"
        Else
            txt = "Sekunder"
        End If
        xAxTitle1.SetTextString(txt)
    End Sub

    ' Apply the axis properties
    Private Sub ApplyDInfoAxisProperties(ByVal RegNr As Integer)
        Dim AutoAxisOnOffFlag As Boolean
        AutoAxisOnOffFlag = Reg.RegInfoSettings.AutoAxis(RegNr)

        If Not AutoAxisOnOffFlag Then
            ApplyDInfoTrendTickspace_y(RegNr)
            ApplyDInfoTrendMinorTicksPerMajor_y(RegNr)
            ApplyDInfoTrendTickspace_x(RegNr)
            ApplyDInfoTrendMinorTicksPerMajor_x(RegNr)
        Else
            xaxis1.CalcAutoAxis()
            yaxis1.CalcAutoAxis()
            xaxis2.CalcAutoAxis()
            yaxis2.CalcAutoAxis()
            xAxisLab.CalcAutoAxisLabels()
            yAxisLab1.CalcAutoAxisLabels()
            yAxisLab3.CalcAutoAxisLabels()

        End If
    End Sub

    Public Sub ApplyDInfoTrendTickspace_x(ByVal RegNr As Integer)
        xaxis1.AxisTickSpace = Reg.RegInfoSettings.tickspace_x(RegNr)
        xaxis2.AxisTickSpace = Reg.RegInfoSettings.tickspace_x(RegNr)
    End Sub
    Public Sub ApplyDInfoTrendMinorTicksPerMajor_x(ByVal RegNr As Integer)
        xaxis1.SetAxisMinorTicksPerMajor(Reg.RegInfoSettings.MinorTicksPerMajor_x(RegNr))
        xaxis2.SetAxisMinorTicksPerMajor(Reg.RegInfoSettings.MinorTicksPerMajor_x(RegNr))
    End Sub
    Public Sub ApplyDInfoTrendMinorTicksPerMajor_y(ByVal RegNr As Integer)
        yaxis1.SetAxisMinorTicksPerMajor(Reg.RegInfoSettings.MinorTicksPerMajor_y(RegNr))
        yaxis2.SetAxisMinorTicksPerMajor(Reg.RegInfoSettings.MinorTicksPerMajor_y(RegNr))
        yaxis3.SetAxisMinorTicksPerMajor(Reg.RegInfoSettings.MinorTicksPerMajor_y(RegNr))
    End Sub


    Public Sub ApplyDInfoTrendTickspace_y(ByVal RegNr As Integer)
        yaxis1.AxisTickSpace = Reg.RegInfoSettings.tickspace_y(RegNr)
        yaxis2.AxisTickSpace = Reg.RegInfoSettings.tickspace_y(RegNr)
    End Sub

    ''' <summary>
    ''' Both grids are switched together from a single flag.
    ''' </summary>
    Public Sub ApplyDInfoGridOnOff(ByVal RegNr As Integer)
        Dim OnOff As Boolean
        OnOff = Reg.RegInfoSettings.GridOn(RegNr)
        If OnOff Then
            yAxisGrid.SetChartObjEnable(1)
            xAxisGrid.SetChartObjEnable(1)
        Else
            yAxisGrid.SetChartObjEnable(0)
            xAxisGrid.SetChartObjEnable(0)
        End If
    End Sub

    Public Sub ApplyDInfoTrendGridProperties(ByVal RegNr As Integer)
        xAxisGrid.SetColor(Reg.RegInfoSettings.gridcolor(RegNr))
        yAxisGrid.SetColor(Reg.RegInfoSettings.gridcolor(RegNr))
        Select Case Reg.RegInfoSettings.GridType_x(RegNr)
            Case Is = 1
                xAxisGrid.SetGridType(1)
            Case Is = 2
                xAxisGrid.SetGridType(0)
            Case Is = 3
                xAxisGrid.SetGridType(2)

        End Select
        Select Case Reg.RegInfoSettings.GridType_y(BasicInfo.VBild)
            Case Is = 1
                yAxisGrid.SetGridType(1)
            Case Is = 2
                yAxisGrid.SetGridType(0)
            Case Is = 3
                yAxisGrid.SetGridType(2)
        End Select

    End Sub

    ''' <summary>
    ''' Moves the axes to the current scale edges: the right y axis to the maximum X, the top x axis
    ''' to the maximum Y, and the bottom x axis to the minimum Y. The title is deleted and
    ''' re-created so that it follows the new bottom intercept.
    ''' </summary>
    Public Sub ApplyDInfoAxisIntercept(ByVal RegNr As Integer)
        Dim tempstr As String
        ' Placera text axis 1 2 och 3
        DeleteChartObject(xAxTitle1)
        yaxis2.AxisIntercept = xaxis1.AxisMax
        xaxis2.AxisIntercept = yaxis1.AxisMax
        xaxis1.AxisIntercept = yaxis1.AxisMin
        If Not Reg.RegInfoSettings.DX_enhet(RegNr) Then
            tempstr = "Sekunder"
        Else
            tempstr = "Minuter"
        End If
        xAxTitle1 = New ChartText(pTransform2, font12, tempstr, xaxis1.AxisMax, xaxis1.AxisIntercept, 1, 1, 2, 0)
        xAxTitle1.TextNudge.Y = 10
        xAxTitle1.SetColor(Reg.RegInfoSettings.SkalColor(RegNr))
        chartVu.AddChartObject(xAxTitle1)
    End Sub

    Public Sub ApplyDInfoTrendPlotAreaBGColor(ByVal RegNr As Integer)
        Dim tempColor As Color
        DeleteChartObject(plotbackground)
        plotbackground = New Background(pTransform1, 1, Reg.RegInfoSettings.plotarea_bgcolor(BasicInfo.VBild))
        chartVu.AddChartObject(plotbackground)
    End Sub

    ''' <summary>
    ''' Deleting before adding keeps a single background object in the view each time this runs.
    ''' </summary>
    Public Sub ApplyDInfoTrendBGColor(ByVal RegNr As Integer)
        DeleteChartObject(graphbackground)
        ' ****Add scaled background to graph
        graphbackground = New Background(pTransform1, 0, Reg.RegInfoSettings.DInfoChartBgColor(RegNr))
        chartVu.AddChartObject(graphbackground)
    End Sub

    ''' <summary>
    ''' Each label object is deleted and re-created with the stored font and colours, then added
    ''' back to the view. The derivative labels are now tied to yaxis3.
    ''' </summary>
    Public Sub ApplyDInfoTrendAxisFont(ByVal RegNr As Integer)
        Dim axisFont As Font
        axisFont = Reg.RegInfoSettings.Font_g(RegNr)

        DeleteChartObject(yAxisLab1)
        yAxisLab1 = New NumericAxisLabels(yaxis1)
        chartVu.AddChartObject(yAxisLab1)
        With yAxisLab1
            .SetAxisLabels(axisFont, 0, 0, 0, 7, Reg.RegInfoSettings.SkalColor(RegNr))
            .SetAxisLabelsFormat(1)
            .SetAxisLabelsDecimalPos(0)
        End With

        DeleteChartObject(yAxisLab3)
        yAxisLab3 = New NumericAxisLabels(yaxis3)
        chartVu.AddChartObject(yAxisLab3)
        yAxisLab3.SetAxisLabels(axisFont, 0, 2, 0, 7, Reg.RegInfoSettings.DSkalColor(RegNr))
        yAxisLab3.SetAxisLabelsFormat(1)
        yAxisLab3.SetAxisLabelsDecimalPos(0)

        DeleteChartObject(xAxisLab)
        xAxisLab = New NumericAxisLabels(xaxis1)
        chartVu.AddChartObject(xAxisLab)
        xAxisLab.SetAxisLabels(axisFont, 0, 0, 0, 1, Reg.RegInfoSettings.SkalColor(RegNr))
        xAxisLab.SetAxisLabelsFormat(1)
        xAxisLab.SetAxisLabelsDecimalPos(0)


        yaxis2.SetColor(Reg.RegInfoSettings.SkalColor(RegNr))
        xaxis1.SetColor(Reg.RegInfoSettings.SkalColor(RegNr))
        xaxis2.SetColor(Reg.RegInfoSettings.SkalColor(RegNr))
        yaxis3.SetColor(Reg.RegInfoSettings.DSkalColor(RegNr))
    End Sub

    ''' <summary>
    ''' Only the Y range of pTransform3 is set here. Its X range keeps the value given in its
    ''' constructor.
    ''' </summary>
    Public Sub ApplyDInfoTrendMinMax(ByVal RegNr As Integer)

        ' Set the y-axis minimum and maximum values
        pTransform1.ScaleStartY = Reg.RegInfoSettings.Ymin(RegNr)
        pTransform1.ScaleStopY = Reg.RegInfoSettings.Ymax(RegNr)
        pTransform2.ScaleStartY = Reg.RegInfoSettings.Ymin(RegNr)
        pTransform2.ScaleStopY = Reg.RegInfoSettings.Ymax(RegNr)
        ' Set the y-axis 3 minimum and maximum values
        pTransform3.ScaleStartY = Reg.RegInfoSettings.YminD
        pTransform3.ScaleStopY = Reg.RegInfoSettings.YmaxD
        ' **** Set the scaled coordinate system dimensions.
        pTransform1.ScaleStartX = 0.0
        pTransform1.ScaleStopX = Reg.RegInfoSettings.DX_Range(RegNr)
        pTransform2.ScaleStartX = 0.0
        pTransform2.ScaleStopX = Reg.RegInfoSettings.DX_Range(RegNr)
        ' ****Place axes.
        xaxis1.AxisMin = 0.0
        xaxis1.AxisMax = Reg.RegInfoSettings.DX_Range(RegNr)
        xaxis2.AxisMin = 0.0
        xaxis2.AxisMax = Reg.RegInfoSettings.DX_Range(RegNr)

        yaxis1.AxisMin = Reg.RegInfoSettings.Ymin(RegNr)
        yaxis1.AxisMax = Reg.RegInfoSettings.Ymax(RegNr)
        yaxis2.AxisMin = Reg.RegInfoSettings.Ymin(RegNr)
        yaxis2.AxisMax = Reg.RegInfoSettings.Ymax(RegNr)

    End Sub

    ''' <summary>
    ''' A sample is recorded on every tick. The slope segment and the redraw happen only while
    ''' DInfoUpDateFlag is set.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim Interval As Single
        Interval = Timer2.Interval

        AddDataToTrendCurves(RegNr)

        If Not DInfoUpDateFlag Then Exit Sub

        ' History index 0 of the measured channel is used as the centre of the slope segment.
        DTrendLastPoint = inputChannel(1).GetHistoryPoint(0)

        CalcDlinePoints(RegNr, Reg.Regulator(RegNr).Lutning, DTrendLastPoint)
        UpdateDraw()

        cntr += samplepoint
    End Sub

    Private Sub DInfoTrendUserChartControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpButton.Text = "↑"
        DownButton.Text = "↓"

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Builds a segment centred on MidPoint with slope Lutning in measured-scale units and stores
    ''' its endpoints in Dataset1. When the point passes the scroll margin, X_offset advances by one
    ''' margin step per call. Example: with DX_Range 60, a margin of 0.8 and an offset of 0, a point
    ''' at 50 exceeds 48, so the offset becomes 48.
    ''' </summary>
    Public Sub CalcDlinePoints(ByVal RegNnr As Integer, ByVal Lutning As Single, ByVal MidPoint As Point2D)
        Dim hh As Single
        Dim LineWidth As Single
        Dim XMid As Double
        ' Check if scroll frame should be shifted
        If MidPoint.X - Reg.RegInfoSettings.X_offset > Reg.RegInfoSettings.DX_Range(RegNr) * Reg.RegInfoSettings.ScrollRescaleMargin(RegNr) Then
            Reg.RegInfoSettings.X_offset = Reg.RegInfoSettings.X_offset + Reg.RegInfoSettings.DX_Range(RegNr) * Reg.RegInfoSettings.ScrollRescaleMargin(RegNr)
        End If
        Count = 1

        if Not Reg.RegInfoSettings.DX_enhet(RegNr) then
            'calculate length
            DLineLengthRaw = Sqrt(Lutning * Lutning + 1) 'Vector length in screen units i.e. (x,Dx)
            'scale = Length on screen / raw length
            LineWidth = CSng( Sqrt( DLineLengthSetup / DLineLengthRaw ) )
            'calculate height
        Else
            ' In minute mode the slope is multiplied by 60 to match the minute x axis. Example:
            ' Lutning 0.05 becomes 3, and LineWidth = 10/3.162 × 1.3 / 60 ≈ 0.0685.
            Lutning = Lutning * 60
            DLineLengthRaw = Sqrt(Lutning * Lutning + 1) 'Vector length in screen units i.e. (x,Dx)
            LineWidth = CSng(DLineLengthSetup / DLineLengthRaw * ( 1 + Abs(Lutning) * 0.1) / 60)
            'calculate height
        End If

        hh = LineWidth * Lutning

        XMid = MidPoint.X - Reg.RegInfoSettings.X_offset
        ' The endpoints sit half a width and half a height on each side of MidPoint, so the
        ' segment is centred on the newest measured point.
        x1(0) = MidPoint.X - LineWidth / 2 : y1(0) = MidPoint.Y - hh / 2
        x1(1) = MidPoint.X + LineWidth / 2 : y1(1) = MidPoint.Y + hh / 2

        Dataset1.SetXData(x1)
        Dataset1.SetYData(y1)
    End Sub

    ''' <summary>
    ''' Switches between the right axis of the measured scale and the derivative axis group. The
    ''' derivative group is axes 3, their labels and the range buttons. The choice is stored in
    ''' YAxis3Visible so that Resize can restore the button visibility.
    ''' </summary>
    Public Sub ToggleDCurveAxisONOFF(ByVal RegNr As Integer, ByVal Status As Boolean)
        If Status Then
            yaxis2.SetChartObjEnable(0)
            yaxis3.SetChartObjEnable(1)
            xaxis3.SetChartObjEnable(1)
            yAxisLab3.SetChartObjEnable(1)
            PlaceUpDownButtons(True)
            Reg.RegInfoSettings.YAxis3Visible = True
        Else
            yaxis2.SetChartObjEnable(1)
            yaxis3.SetChartObjEnable(0)
            xaxis3.SetChartObjEnable(0)
            yAxisLab3.SetChartObjEnable(0)
            PlaceUpDownButtons(False)
            Reg.RegInfoSettings.YAxis3Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the down button 5 px from the bottom-right corner, with the up button directly above
    ''' it. Example: a client size of 607×487 and 22×36 buttons put the down button at (580, 446)
    ''' and the up button at (580, 410).
    ''' </summary>
    Private Sub PlaceUpDownButtons(ByVal Visible As Boolean)
        Dim MyRight, MyBottom As Integer
        Dim MyLeft, MyTop As Integer
        MyRight = Me.ClientSize.Width - 5
        MyBottom = Me.ClientSize.Height - 5
        DownButton.Left = MyRight - DownButton.Width
        DownButton.Top = MyBottom - DownButton.Height
        UpButton.Left = DownButton.Left
        UpButton.Top = DownButton.Top - DownButton.Height
        If Visible Then
            UpButton.Visible = True
            DownButton.Visible = True
        Else
            UpButton.Visible = False
            DownButton.Visible = False
        End If

    End Sub

    Private Sub DInfoTrendUserChartControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        PlaceUpDownButtons(Reg.RegInfoSettings.YAxis3Visible)
    End Sub

    ''' <summary>
    ''' Narrows the derivative range by one step at each end, for example from −10..10 to −8..8 with
    ''' a step of 2. Because the test is strict, nothing changes once |YminD| equals the step. Only
    ''' the derivative transform and axis are rescaled, and curves 2 to 5 follow them.
    ''' </summary>
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click

        If Math.Abs(Reg.RegInfoSettings.YminD) > Reg.RegInfoSettings.DYaxis3RangeStep Then ' Gör inget om då skulle minskas igen
            Reg.RegInfoSettings.YminD += Reg.RegInfoSettings.DYaxis3RangeStep
            Reg.RegInfoSettings.YmaxD -= Reg.RegInfoSettings.DYaxis3RangeStep
        End If


        pTransform3.ScaleStartY = Reg.RegInfoSettings.YminD
        pTransform3.ScaleStopY = Reg.RegInfoSettings.YmaxD

        yaxis3.AxisMin = pTransform3.ScaleStartY
        yaxis3.AxisMax = pTransform3.ScaleStopY
        yaxis3.CalcAutoAxis()
        ' CalcAutoAxis can move the intercept, so it is set back to the right edge afterwards.
        yaxis3.AxisIntercept = pTransform3.ScaleStopX

    End Sub

    ''' <summary>
    ''' Widens the derivative range by one step at each end, for example from −10..10 to −12..12.
    ''' When |YminD| is smaller than the step, nothing changes.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click

        If Math.Abs(Reg.RegInfoSettings.YminD) >= Reg.RegInfoSettings.DYaxis3RangeStep Then
            Reg.RegInfoSettings.YminD -= Reg.RegInfoSettings.DYaxis3RangeStep
            Reg.RegInfoSettings.YmaxD += Reg.RegInfoSettings.DYaxis3RangeStep
        End If

        pTransform3.ScaleStartY = Reg.RegInfoSettings.YminD
        pTransform3.ScaleStopY = Reg.RegInfoSettings.YmaxD

        yaxis3.AxisMin = pTransform3.ScaleStartY
        yaxis3.AxisMax = pTransform3.ScaleStopY
        yaxis3.CalcAutoAxis()

        yaxis3.AxisIntercept = pTransform3.ScaleStopX
    End Sub


End Class
