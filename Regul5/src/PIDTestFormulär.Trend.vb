Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.CallType
Imports System.Drawing.Drawing2D
Imports System.Math
Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet


Partial Public Class PIDTestFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the chart text objects created by ApplyTrendText; ApplyTrendConfiguration only fills
    ''' slots 1 to 4, and slot 0 is never written by this class.
    ''' </summary>
    Dim TrendText(4) As ChartText
    ''' <summary>
    ''' Bar panel geometry and layout helper; SetStapelPanelPosAndSize copies the panel's pixel size
    ''' into it before CalcPix, PlaceObjects and CalcStapelLimits run in the Shown handler.
    ''' </summary>
    Public StapelPanelInfo As New ClassStapelPanelInfo
    ''' <summary>
    ''' Set to True in the Shown handler after the bar panel's pixel values are calculated and
    ''' before its objects are placed.
    ''' </summary>
    Dim IsShown As Boolean = False
    Dim me_gr As Graphics = Me.CreateGraphics()

    ''' <summary>
    ''' Places the chart control as a percentage of PidTestForm's size; for example, with a height
    ''' of 600 and TopProc(0) of 10, Top becomes 600 * 10 * 0.01 = 60 pixels.
    ''' </summary>
    Sub SetChartControlPos()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        Me.PidUserChartControl11.Top = PidTestForm.Height * PIDtest.TrendArea.TopProc(0) * 0.01
        ' The products are Single values written to Integer properties, so the pixel values are
        ' rounded when they are assigned.
        Me.PidUserChartControl11.Left = PidTestForm.Width * PIDtest.TrendArea.LeftProc(0) * 0.01
        Me.PidUserChartControl11.Width = PidTestForm.Width * PIDtest.TrendArea.WidthProc(0) * 0.01
        Me.PidUserChartControl11.Height = PidTestForm.Height * PIDtest.TrendArea.HeightProc(0) * 0.01

    End Sub

    ''' <summary>
    ''' Turns the stored plot-area percentages into the 0 to 1 fractions that SetGraphBorderDiagonal
    ''' takes, and applies the same border to all three transforms so that their plot rectangles
    ''' line up.
    ''' </summary>
    Sub ApplyTrendPlotArea()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna applicerar mätytans storlek på mätområdet i förhållande till chartcontroll.
        '               Denhär rutinen används för den tredje.
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '
        '==============================================================================================================================================
        Dim LeftProc, WidthProc As Single
        Dim TopProc, HeightProc As Single

        ' For example, LeftProc(0) = 12 gives 0.12, so the plot area starts 12 percent of the
        ' control's width from its left edge.
        LeftProc = PIDtest.PlotArea.LeftProc(0) * 0.01
        WidthProc = PIDtest.PlotArea.WidthProc(0) * 0.01
        TopProc = PIDtest.PlotArea.TopProc(0) * 0.01
        HeightProc = PIDtest.PlotArea.HeightProc(0) * 0.01

        ' The three transforms must get identical borders, or curves scaled by different
        ' transforms would be drawn into rectangles that do not match.
        Me.PidUserChartControl11.pTransform1.SetGraphBorderDiagonal(LeftProc, TopProc, WidthProc, HeightProc)
        Me.PidUserChartControl11.pTransform2.SetGraphBorderDiagonal(LeftProc, TopProc, WidthProc, HeightProc)
        Me.PidUserChartControl11.pTransform3.SetGraphBorderDiagonal(LeftProc, TopProc, WidthProc, HeightProc)

    End Sub 'ApplyTrendPlotArea

    ''' <summary>
    ''' Rebuilds one free chart text from PIDtest.TrendText(Index), using its font, text, position,
    ''' colour and direction, and always removes the previous object first.
    ''' </summary>
    Sub ApplyTrendText(ByVal Index As Integer)
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        Dim T As Font
        Dim TextDir As Integer
        Dim RotAngle As Integer

        T = PIDtest.TrendText.TextFont(Index)
        TextDir = PIDtest.TrendText.TextDir(Index)

        ' Direction codes map to rotation angles as 1 to 0, 2 to 90, 3 to 270 and 4 to 180
        ' degrees; any other code leaves RotAngle at its default of 0.
        Select Case TextDir
            Case 1
                RotAngle = 0
            Case 2
                RotAngle = 90
            Case 4
                RotAngle = 180
            Case 3
                RotAngle = 270
        End Select

        ' The old text is deleted even when the new one is hidden, so setting Synlig to False
        ' removes the text from the chart instead of leaving it in place.
        Me.PidUserChartControl11.DeleteChartObject(TrendText(Index))

        If PIDtest.TrendText.Synlig(Index) Then

            ' The text is placed in pTransform1 coordinates, whose X range starts at 0 (see
            ' ApplyTrendMinMax), so TextPos_x is measured from the left edge of the time window
            ' and not from Xmin.
            TrendText(Index) = New ChartText(Me.PidUserChartControl11.pTransform1, T, PIDtest.TrendText.Text(Index), PIDtest.TrendText.TextPos_x(Index), PIDtest.TrendText.TextPos_y(Index), 3, 0, 0, RotAngle)

            TrendText(Index).SetColor(PIDtest.TrendText.TextColor(Index))

            Me.PidUserChartControl11.chartVu.AddChartObject(TrendText(Index))

            ' Only the visible branch redraws; when a text is hidden, the removal shows up on the
            ' next UpdateDraw made elsewhere.
            Me.PidUserChartControl11.UpdateDraw()

        End If
    End Sub 'ApplyTrendText

    ''' <summary>
    ''' Applies every stored trend setting in a fixed order and finishes by rebuilding the four
    ''' trend texts.
    ''' </summary>
    Sub ApplyTrendConfiguration()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denhär rutinen används för att applicera inställningar på den tredje och det perodens kurvor.
        '
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        PIDtest.XRange = PIDtest.Xmax - PIDtest.Xmin
        Me.BackColor = PIDtest.FormBGColor
        ' Scaling must come before ApplyAxisIntercept, which reads the AxisMin and AxisMax values
        ' that ApplyTrendMinMax writes.
        ApplyTrendMinMax()
        ApplyTrendAxisFont()
        ApplyTrendPlotArea()
        ApplyTrendBGColor()
        ApplyTrendPlotAreaBGColor()
        ApplyAxisIntercept()
        ApplyTrendGridProperties()
        ' Grid properties are set first and visibility after, so the grids keep their colour and
        ' type while they are hidden.
        ApplyGridOnOff(PIDtest.GridOn)
        ApplyAxisProperties()
        ApplyRescaleMargin()
        ' The derivative line is only enabled while a test is running; see ApplyDLineAndTextOnOff.
        ApplyDLineAndTextOnOff(PIDtest.DLineVisible)
        ' Also the call that redraws the chart after the earlier steps, unless the scooter has not
        ' been created yet.
        ApplyScooterOnOff(False)
        For Index = 1 To 4
            ApplyTrendText(Index)
        Next
    End Sub 'ApplyTrendConfiguration

    ''' <summary>
    ''' Sets the scales: pTransform1 and pTransform3 run from 0 to the window length, pTransform2
    ''' and the X axes run from Xmin to Xmax, and the Y axes use Ymin to Ymax.
    ''' </summary>
    Sub ApplyTrendMinMax()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning: Denna rutinen används för att justera minimivärde, maximivärde, scaleStartX och ScaleStopX, detta trendområde för trend-3.
        '
        '
        'Parameter
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        Me.PidUserChartControl11.pTransform1.ScaleStartY = PIDtest.Ymin
        Me.PidUserChartControl11.pTransform1.ScaleStopY = PIDtest.Ymax
        Me.PidUserChartControl11.pTransform1.ScaleStartX = 0
        ' For example, Xmin = 100 and Xmax = 160 give pTransform1 the range 0 to 60, while xaxis1
        ' still shows 100 to 160, so data on this transform is plotted against time relative to
        ' the window start.
        Me.PidUserChartControl11.pTransform1.ScaleStopX = PIDtest.Xmax - PIDtest.Xmin

        Me.PidUserChartControl11.pTransform2.ScaleStartX = PIDtest.Xmin
        Me.PidUserChartControl11.pTransform2.ScaleStopX = PIDtest.Xmax

        ' pTransform3 is given no Y scale here, so its vertical range is whatever the chart
        ' control set up; only yaxis3's labels and ticks are configured in ApplyTrendAxisFont.
        Me.PidUserChartControl11.pTransform3.ScaleStartX = 0
        Me.PidUserChartControl11.pTransform3.ScaleStopX = PIDtest.Xmax - PIDtest.Xmin

        Me.PidUserChartControl11.xaxis1.AxisMin = PIDtest.Xmin
        Me.PidUserChartControl11.xaxis1.AxisMax = PIDtest.Xmax
        Me.PidUserChartControl11.xaxis2.AxisMin = PIDtest.Xmin
        Me.PidUserChartControl11.xaxis2.AxisMax = PIDtest.Xmax
        Me.PidUserChartControl11.xaxis3.AxisMin = PIDtest.Xmin
        Me.PidUserChartControl11.xaxis3.AxisMax = PIDtest.Xmax

        Me.PidUserChartControl11.yaxis1.AxisMin = PIDtest.Ymin
        Me.PidUserChartControl11.yaxis1.AxisMax = PIDtest.Ymax
        Me.PidUserChartControl11.yaxis2.AxisMin = PIDtest.Ymin
        Me.PidUserChartControl11.yaxis2.AxisMax = PIDtest.Ymax
    End Sub

    ''' <summary>
    ''' Recreates the numeric labels for yaxis1, xaxis1 and yaxis3 with the shared font and scale
    ''' colours, and colours all six axes; axis 3 uses its own colour, Yaxis3SkalColor.
    ''' </summary>
    Sub ApplyTrendAxisFont()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna rutinen används för att bestämma hur skalor för x1, x2, x3, y1, y2, och y3-axar skrivas.
        '               Till exempel, kommer Decimalpos_y att styra antalet decimaler efter decimaler.
        '
        '
        'Parameter
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        Dim SkalFont As Font
        Dim SkalXOffset, SkalYOffset As Double
        Dim SkalXApperance, SkalYApperance As Integer
        Dim SkalXDirection, SkalYDirection As Integer
        Dim SkalXDecimalpos, SkalYDecimalpos As Integer
        Dim SkalXColor, SkalYColor As Color

        SkalFont = PIDtest.Font_g

        SkalYOffset = 0
        SkalYApperance = 0
        SkalYDirection = 0
        SkalYDecimalpos = 7
        SkalYColor = PIDtest.SkalColor

        ' Deleting before recreating stops repeated calls from stacking duplicate label objects on
        ' the chart.
        Me.PidUserChartControl11.DeleteChartObject(Me.PidUserChartControl11.yAxisLab)
        Me.PidUserChartControl11.yAxisLab = New NumericAxisLabels(Me.PidUserChartControl11.yaxis1)
        Me.PidUserChartControl11.chartVu.AddChartObject(Me.PidUserChartControl11.yAxisLab)
        ' The decimal-position call two lines down replaces SkalYDecimalpos, so the Y labels end
        ' up with the value passed there.
        Me.PidUserChartControl11.yAxisLab.SetAxisLabels(SkalFont, SkalYOffset, SkalYApperance, SkalYDirection, SkalYDecimalpos, SkalYColor)

        Me.PidUserChartControl11.yAxisLab.SetAxisLabelsFormat(1)
        Me.PidUserChartControl11.yAxisLab.SetAxisLabelsDecimalPos(0)

        SkalXOffset = 0
        SkalXApperance = 0
        SkalXDirection = 0
        SkalXDecimalpos = 1
        SkalXColor = PIDtest.SkalColor

        Me.PidUserChartControl11.DeleteChartObject(Me.PidUserChartControl11.xAxisLab)
        ' Only xaxis1 gets numeric labels; xaxis2 and xaxis3 are coloured below but get no label
        ' object here.
        Me.PidUserChartControl11.xAxisLab = New NumericAxisLabels(Me.PidUserChartControl11.xaxis1)
        Me.PidUserChartControl11.chartVu.AddChartObject(Me.PidUserChartControl11.xAxisLab)
        Me.PidUserChartControl11.xAxisLab.SetAxisLabels(SkalFont, SkalXOffset, SkalXApperance, SkalXDirection, SkalXDecimalpos, SkalXColor)

        Me.PidUserChartControl11.xAxisLab.SetAxisLabelsFormat(1)
        Me.PidUserChartControl11.xAxisLab.SetAxisLabelsDecimalPos(0)

        Me.PidUserChartControl11.yaxis1.SetColor(PIDtest.SkalColor)
        Me.PidUserChartControl11.yaxis2.SetColor(PIDtest.SkalColor)
        Me.PidUserChartControl11.xaxis1.SetColor(PIDtest.SkalColor)
        Me.PidUserChartControl11.xaxis2.SetColor(PIDtest.SkalColor)

        Me.PidUserChartControl11.xaxis3.SetColor(PIDtest.Yaxis3SkalColor)
        Me.PidUserChartControl11.yaxis3.SetColor(PIDtest.Yaxis3SkalColor)

        Me.PidUserChartControl11.DeleteChartObject(Me.PidUserChartControl11.yAxisLab3)
        Me.PidUserChartControl11.yAxisLab3 = New NumericAxisLabels(Me.PidUserChartControl11.yaxis3)
        Me.PidUserChartControl11.chartVu.AddChartObject(Me.PidUserChartControl11.yAxisLab3)
        ' Unlike the other label sets, this one passes 2 as the appearance argument and uses the
        ' axis-3 colour.
        Me.PidUserChartControl11.yAxisLab3.SetAxisLabels(SkalFont, SkalYOffset, 2, SkalYDirection, SkalYDecimalpos, PIDtest.Yaxis3SkalColor)
        Me.PidUserChartControl11.yAxisLab3.SetAxisLabelsFormat(1)
        Me.PidUserChartControl11.yAxisLab3.SetAxisLabelsDecimalPos(0)

        ' yaxis3 gets its ticks here and not in ApplyAxisProperties, which only handles axes 1 and
        ' 2; it shares the Y tick spacing and minor ticks of the main Y axes.
        Me.PidUserChartControl11.yaxis3.SetAxisMinorTicksPerMajor(PIDtest.MinorTicksPerMajor_y)
        Me.PidUserChartControl11.yaxis3.SetAxisTickSpace(PIDtest.tickspace_y)
    End Sub 'ApplyTrendAxisFont
    ''' <summary>
    ''' Replaces the background of the whole chart (mode 0 on pTransform1) with ChartBgColor; it is
    ''' deleted first so that only one such object exists.
    ''' </summary>
    Sub ApplyTrendBGColor()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna rutinen används för att ändra bakgrundsfärg för charrkontroll för denna trend.
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        Me.PidUserChartControl11.DeleteChartObject(Me.PidUserChartControl11.graphbackground)
        Me.PidUserChartControl11.graphbackground = New Background(Me.PidUserChartControl11.pTransform1, 0, PIDtest.ChartBgColor)
        Me.PidUserChartControl11.chartVu.AddChartObject(Me.PidUserChartControl11.graphbackground)
    End Sub 'ApplyTrendBGColor
    ''' <summary>
    ''' Like ApplyTrendBGColor, but mode 1 fills only the plot rectangle, using plotarea_bgcolor.
    ''' </summary>
    Sub ApplyTrendPlotAreaBGColor()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna rutinen används för att ändra mätområdets bakgrundsfärg.
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        Me.PidUserChartControl11.DeleteChartObject(Me.PidUserChartControl11.plotbackground)
        Me.PidUserChartControl11.plotbackground = New Background(Me.PidUserChartControl11.pTransform1, 1, PIDtest.plotarea_bgcolor)
        Me.PidUserChartControl11.chartVu.AddChartObject(Me.PidUserChartControl11.plotbackground)
    End Sub 'ApplyTrendPlotAreaBGColor

    ''' <summary>
    ''' Frames the plot: yaxis2 and yaxis3 (on pTransform3, whose x runs from 0) sit at the right end
    ''' of the X range, xaxis2 at the top of the Y range and xaxis1 at the bottom; this relies on
    ''' ApplyTrendMinMax having run first.
    ''' </summary>
    Sub ApplyAxisIntercept()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        Me.PidUserChartControl11.yaxis2.AxisIntercept = Me.PidUserChartControl11.xaxis1.AxisMax
        Me.PidUserChartControl11.xaxis2.AxisIntercept = Me.PidUserChartControl11.yaxis1.AxisMax
        Me.PidUserChartControl11.xaxis1.AxisIntercept = Me.PidUserChartControl11.yaxis1.AxisMin
        Me.PidUserChartControl11.yaxis3.AxisIntercept = Me.PidUserChartControl11.xaxis1.AxisMax - PIDtest.Xmin
    End Sub 'ApplyAxisIntercept

    ''' <summary>
    ''' Applies the grid colour and maps the stored grid type codes to chart grid types.
    ''' </summary>
    Sub ApplyTrendGridProperties()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        Me.PidUserChartControl11.xAxisGrid.SetColor(PIDtest.gridcolor)
        Me.PidUserChartControl11.yAxisGrid.SetColor(PIDtest.gridcolor)
        ' Stored codes map as 1 to 1, 2 to 0 and 3 to 2; any other stored value leaves the grid
        ' type unchanged.
        Select Case PIDtest.GridType_x
            Case 1
                '                 OBS note these values has been changed compared to version Var2!!!!!
                Me.PidUserChartControl11.xAxisGrid.SetGridType(1)
            Case 2
                '                 OBS note these values has been changed compared to version Var2!!!!!
                Me.PidUserChartControl11.xAxisGrid.SetGridType(0)
            Case 3
                '                 OBS note these values has been changed compared to version Var2!!!!!
                Me.PidUserChartControl11.xAxisGrid.SetGridType(2)
        End Select

        ' The Y grid uses the same code mapping as the X grid.
        Select Case PIDtest.GridType_y
            Case 1
                '                 OBS note these values has been changed compared to version Var2!!!!!
                Me.PidUserChartControl11.yAxisGrid.SetGridType(1)
            Case 2
                '                 OBS note these values has been changed compared to version Var2!!!!!
                Me.PidUserChartControl11.yAxisGrid.SetGridType(0)
            Case 3
                '                 OBS note these values has been changed compared to version Var2!!!!!
                Me.PidUserChartControl11.yAxisGrid.SetGridType(2)
        End Select
    End Sub 'ApplyTrendGridProperties

    ''' <summary>
    ''' Enables or disables both grids together; it does not redraw, so callers such as ToggleGrid
    ''' call UpdateDraw afterwards.
    ''' </summary>
    Sub ApplyGridOnOff(ByVal Status As Boolean)
        '==============================================================================================================================================
        'Var-3
        'Beskrivning: Denna rutinen tillämpar sig på rutnätet av chartcontolllen för trend- 3
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        If Status Then
            Me.PidUserChartControl11.yAxisGrid.SetChartObjEnable(1)
            Me.PidUserChartControl11.xAxisGrid.SetChartObjEnable(1)
        Else
            Me.PidUserChartControl11.yAxisGrid.SetChartObjEnable(0)
            Me.PidUserChartControl11.xAxisGrid.SetChartObjEnable(0)
        End If
    End Sub 'ApplyGridOnOff
    ''' <summary>
    ''' Shows the derivative line and its text only when both Status and PIDtest.Running are True;
    ''' otherwise both are hidden.
    ''' </summary>
    Sub ApplyDLineAndTextOnOff(ByVal Status As Boolean)
        '==============================================================================================================================================
        'Var-3
        'Beskrivning: Denna rutinen tillämpar sig på den derivata linjen av chartcontrolllen och den tillhörande texten.
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        If IsNothing(Me.PidUserChartControl11.DerivataPlot) Then Exit Sub

        If Status And PIDtest.Running Then
            Me.PidUserChartControl11.DerivataPlot.SetChartObjEnable(1)
            Me.PidUserChartControl11.DLinetext.SetChartObjEnable(1)
        Else
            Me.PidUserChartControl11.DerivataPlot.SetChartObjEnable(0)
            Me.PidUserChartControl11.DLinetext.SetChartObjEnable(0)
        End If

    End Sub
    ''' <summary>
    ''' Enables or disables the scooter and then redraws the chart; it does nothing, not even
    ''' redraw, while Scooter is Nothing.
    ''' </summary>
    Sub ApplyScooterOnOff(ByVal Status As Boolean)
        '==============================================================================================================================================
        'Var-3
        '==============================================================================================================================================
        If IsNothing(Me.PidUserChartControl11.Scooter) Then Exit Sub

        If Status Then
            Me.PidUserChartControl11.Scooter.SetChartObjEnable(1)
        Else
            Me.PidUserChartControl11.Scooter.SetChartObjEnable(0)
        End If

        Me.PidUserChartControl11.UpdateDraw()
    End Sub
    ''' <summary>
    ''' Flips the stored grid flag, applies it, syncs the menu check mark and redraws, so the chart,
    ''' the menu and PIDtest.GridOn stay in step.
    ''' </summary>
    Sub ToggleGrid()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning: Denna rutinen används för att ändra status på rutnätet till av/på.
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        PIDtest.GridOn = Not (PIDtest.GridOn)
        ApplyGridOnOff(PIDtest.GridOn)
        SetContextMenuToolCheckmarks()
        Me.PidUserChartControl11.UpdateDraw()
    End Sub
    ''' <summary>
    ''' Applies major tick spacing and minor ticks per major to axes 1 and 2 in both directions,
    ''' always from the current PIDtest values.
    ''' </summary>
    Private Sub ApplyAxisProperties()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning: Denna rutinen tillämpar sig på ”Av mönsterfasar” och minor tickmarks per major dela i vart och ett av trendområden för tre
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        ApplyTrendTickspace_y()
        ApplyTrendMinorTicksPerMajor_y()
        ApplyTrendTickspace_x()
        ApplyTrendMinorTicksPerMajor_x()
    End Sub
    ''' <summary>
    ''' yaxis3 is handled separately in ApplyTrendAxisFont, so changing MinorTicksPerMajor_y needs
    ''' both routines to fully take effect.
    ''' </summary>
    Sub ApplyTrendMinorTicksPerMajor_y()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna rutinen används för att modifiera minor ticks per major för Y-axlar för denna trend.
        '
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        Me.PidUserChartControl11.yaxis1.SetAxisMinorTicksPerMajor(PIDtest.MinorTicksPerMajor_y)
        Me.PidUserChartControl11.yaxis2.SetAxisMinorTicksPerMajor(PIDtest.MinorTicksPerMajor_y)
    End Sub
    Sub ApplyTrendMinorTicksPerMajor_x()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna rutinen används för att ändra minor ticks per major för X-axlar av denna trend.
        '
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        Me.PidUserChartControl11.xaxis1.SetAxisMinorTicksPerMajor(PIDtest.MinorTicksPerMajor_x)
        Me.PidUserChartControl11.xaxis2.SetAxisMinorTicksPerMajor(PIDtest.MinorTicksPerMajor_x)
    End Sub

    ''' <summary>
    ''' Sets the major tick spacing of both main Y axes from tickspace_y; yaxis3 gets the same value
    ''' through ApplyTrendAxisFont.
    ''' </summary>
    Sub ApplyTrendTickspace_y()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna rutinen används för att modifiera Tickspace minor för Y-axlar för denna trend.
        '
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '             030109
        '==============================================================================================================================================
        Me.PidUserChartControl11.yaxis1.AxisTickSpace = PIDtest.tickspace_y
        Me.PidUserChartControl11.yaxis2.AxisTickSpace = PIDtest.tickspace_y
    End Sub
    Sub ApplyTrendTickspace_x()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:   Denna rutinen används för att modifiera minor Tickmarksspace för X-axlar för denna trend.
        '
        'Parameterar:
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        Me.PidUserChartControl11.xaxis1.AxisTickSpace = PIDtest.tickspace_x
        Me.PidUserChartControl11.xaxis2.AxisTickSpace = PIDtest.tickspace_x
    End Sub
    Sub ApplyRescaleMargin()

    End Sub

    ''' <summary>
    ''' Positions the regulator info panel as a percentage of PidTestForm's size; for example, a
    ''' width of 800 and LeftProc(0) = 12.5 give Left = 100. Its size is not changed here.
    ''' </summary>
    Sub ApplyRegInfoPanelposition()
        Me.RegInfoPanel.Left = PidTestForm.Width * PIDtest.RegInfoPanelArea.LeftProc(0) / 100
        Me.RegInfoPanel.Top = PidTestForm.Height * PIDtest.RegInfoPanelArea.TopProc(0) / 100
    End Sub

    ''' <summary>
    ''' Running is cleared before the form closes, so code that checks PIDtest.Running, such as the
    ''' derivative line and scooter label logic here, treats the test as stopped.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        PIDtest.Running = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the setup dialog modally; this handler re-applies nothing after the dialog closes.
    ''' </summary>
    Private Sub SetupButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetupButton.Click
        Using PIDtestSetupForm As New PIDTrendSetupFormulär

            PIDtestSetupForm.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the chart control, and Show receives them as a position
    ''' relative to the chart control.
    ''' </summary>
    Private Sub PidUserChartControl11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PidUserChartControl11.MouseDown
        ' Show menu only if the right mouse button is clicked.
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip1.Show(Me.PidUserChartControl11, New Point(e.X, e.Y))
        End If
    End Sub
    Sub SetupRegInfoPanel()

    End Sub
    ''' <summary>
    ''' Delegates to the info panel's display-mode selection; it exits while PIDTestInfoPanel has
    ''' not been created yet.
    ''' </summary>
    Sub SetRegInfoPanelSize()
        '==============================================================================================================================================
        'Var-3
        'Beskrivning:
        '
        'Historik:    050110    Första versionen
        '===============================================================================================================================================
        If (PIDTestInfoPanel Is Nothing) Then Exit Sub
        PIDTestInfoPanel.SelectDisplayMode()
    End Sub

    ''' <summary>
    ''' Sizes the bar panel as a percentage of BasicInfo.WorkArea rather than of the form, so it
    ''' must run after CalcWorkArea in the Shown handler.
    ''' </summary>
    Sub SetStapelPanelPosAndSize()

        StapelPanel.Top = PIDtest.StapelPanelArea.TopProc(0) * BasicInfo.WorkArea.Height * 0.01
        StapelPanel.Left = PIDtest.StapelPanelArea.LeftProc(0) * BasicInfo.WorkArea.Width * 0.01
        StapelPanel.Height = PIDtest.StapelPanelArea.HeightProc(0) * BasicInfo.WorkArea.Height * 0.01
        StapelPanel.Width = PIDtest.StapelPanelArea.WidthProc(0) * BasicInfo.WorkArea.Width * 0.01

        ' The final pixel size is copied into StapelPanelInfo, because CalcPix and PlaceObjects
        ' are called afterwards and need the panel's current dimensions.
        StapelPanelInfo.MyHeight = StapelPanel.Height
        StapelPanelInfo.MyWidth = StapelPanel.Width

    End Sub

    ''' <summary>
    ''' Sizes the derivative info panel the same way as the bar panel: percentages of
    ''' BasicInfo.WorkArea, scaled by 0.01.
    ''' </summary>
    Sub SetDInfoPanelPosAndSize()

        DInfoPanel.Top = PIDtest.DInfoPanelArea.TopProc(0) * BasicInfo.WorkArea.Height * 0.01
        DInfoPanel.Left = PIDtest.DInfoPanelArea.LeftProc(0) * BasicInfo.WorkArea.Width * 0.01
        DInfoPanel.Height = PIDtest.DInfoPanelArea.HeightProc(0) * BasicInfo.WorkArea.Height * 0.01
        DInfoPanel.Width = PIDtest.DInfoPanelArea.WidthProc(0) * BasicInfo.WorkArea.Width * 0.01

    End Sub

    ''' <summary>
    ''' Copies the derivative values of regulator 0 into the four labels, all with
    ''' DInfoPanelDecimaler decimals, and only when DInfoUpDateFlag is set.
    ''' </summary>
    Sub UpdateDInfoPanelLabels()
        If Not DInfoUpDateFlag Then Exit Sub

        ' The Lutning value goes into the slope label; the other three labels show the D term
        ' after gain, unfiltered and final.
        LutLabel.Text = FormatNumber(Reg.Regulator(0).Lutning, PIDtest.DInfoPanelDecimaler)
        DduAfterGainLabel.Text = FormatNumber(Reg.Regulator(0).dduAfterGain, PIDtest.DInfoPanelDecimaler)
        DDUnfilteredLabel.Text = FormatNumber(Reg.Regulator(0).dduUnfiltered, PIDtest.DInfoPanelDecimaler)
        DduFinalLabel.Text = FormatNumber(Reg.Regulator(0).dduFinal, PIDtest.DInfoPanelDecimaler)

    End Sub
    ''' <summary>
    ''' Fills the six scooter labels: while a test runs they show live regulator 0 values, otherwise
    ''' they show the value read from the chart at the scooter for each curve.
    ''' </summary>
    Sub UpdateScooterLabels()
        Dim Decimaler As Integer
        Dim ChartArea As Rectangle2D
        Dim Index As Integer

        ' Find the current mouse position.
        Dim mouse_x As Integer = MousePosition.X
        Dim mouse_y As Integer = MousePosition.Y

        ChartArea = Me.PidUserChartControl11.pTransform1.GetPlotRect

        If PIDtest.Running Then

            For Index = 1 To 6
                Select Case Index
                    Case 1
                        If PIDtest.CurveVisible(Index) Then
                            ' The setpoint decimals are capped at 10 and the cap is written back
                            ' into the regulator, so the change outlasts this call.
                            If Reg.Regulator(0).Bördec > 10 Then Reg.Regulator(0).Bördec = 10
                            PIDtest.ScooterLabel(Index).Text = FormatNumber(Reg.Regulator(0).Börvärde, Reg.Regulator(0).Bördec)
                        End If
                    Case 2
                        If PIDtest.CurveVisible(Index) Then
                            ' Negative process-value decimals are raised to 0, and this is also
                            ' stored back into the regulator.
                            If Reg.Regulator(0).Ärvdec < 0 Then Reg.Regulator(0).Ärvdec = 0
                            PIDtest.ScooterLabel(Index).Text = FormatNumber(Reg.Regulator(0).Ärvärde, Reg.Regulator(0).Ärvdec)
                        End If
                    Case 3
                        If PIDtest.CurveVisible(Index) Then
                            PIDtest.ScooterLabel(Index).Text = FormatNumber(Reg.Regulator(0).Utsignal, Reg.Regulator(0).Utdec)
                        End If
                    Case 4
                        If PIDtest.CurveVisible(Index) Then
                            PIDtest.ScooterLabel(Index).Text = FormatNumber(Reg.Regulator(0).pdu, PIDtest.DInfoPanelDecimaler)
                        End If
                    Case 5
                        If PIDtest.CurveVisible(Index) Then
                            PIDtest.ScooterLabel(Index).Text = FormatNumber(Reg.Regulator(0).idu, PIDtest.DInfoPanelDecimaler)
                        End If
                    Case 6
                        If PIDtest.CurveVisible(Index) Then
                            PIDtest.ScooterLabel(Index).Text = FormatNumber(Reg.Regulator(0).dduFinal, PIDtest.DInfoPanelDecimaler)
                        End If
                End Select
            Next
        Else
            ' When stopped, the per-curve decimals are chosen first, but the label branch then
            ' sets Decimaler to 2 before formatting, so every label gets two decimals.
            For Index = 1 To 6
                Select Case Index
                    Case 1
                        Decimaler = Reg.Regulator(0).Bördec
                    Case 2
                        Decimaler = Reg.Regulator(0).Ärvdec
                    Case 3
                        Decimaler = Reg.Regulator(0).Utdec
                    Case 4, 5, 6
                        Decimaler = PIDtest.DInfoPanelDecimaler
                        If Decimaler > 10 Then Decimaler = 10
                End Select
                If PIDtest.ScooterLabel Is Nothing Then
                Else
                    Decimaler = 2
                    ' GetScooterValue(Index) uses the same 1 to 6 curve numbering as the running
                    ' branch.
                    PIDtest.ScooterLabel(Index).Text = FormatNumber(PidUserChartControl11.GetScooterValue(Index), Decimaler)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The scooter labels are recreated on every Resize event, so their layout follows the form
    ''' while it is being dragged.
    ''' </summary>
    Private Sub PIDTestFormulär_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        CreateAndPlaceScooterLabels()
    End Sub

    ''' <summary>
    ''' ToggleGrid already updates the check mark, so the second SetContextMenuToolCheckmarks call
    ''' sets the same state again.
    ''' </summary>
    Private Sub RutnätAvPåToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RutnätAvPåToolStripMenuItem.Click
        ToggleGrid()
        SetContextMenuToolCheckmarks()
    End Sub

    Private Sub PIDTestFormulär_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

    End Sub

    ''' <summary>
    ''' Toggles the direction of TempRegulator between 1 and -1; any value other than 1, including
    ''' 0, becomes 1. ShowPIDSettings then shows the new state.
    ''' </summary>
    Private Sub DirRevButton_Click(sender As Object, e As EventArgs) Handles DirRevButton.Click
        If TempRegulator.DR_status = 1 Then
            TempRegulator.DR_status = -1
        Else
            TempRegulator.DR_status = 1
        End If
        ShowPIDSettings()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before any other code touches the designer controls such as
    ''' PidUserChartControl11.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub PIDTestFormulär_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Runs before the layout steps below, which size the panels from BasicInfo.WorkArea.
        PIDInfoModule.CalcWorkArea(Me)

        ' The form is populated before any panel is positioned or any scale is drawn.
        Call PopulateForm()
        SetDInfoPanelPosAndSize()
        SetRegInfoPanelSize()
        CreateAndPlaceScooterLabels()
        ' The order matters here: the panel size is set, then StapelPanelInfo turns it into pixel
        ' values with CalcPix, and only then are the objects placed.
        SetStapelPanelPosAndSize()
        StapelPanelInfo.CalcPix()
        IsShown = True
        StapelPanelInfo.PlaceObjects()
        ' The bar scale is drawn once after placement and again after CalcStapelLimits, so the
        ' final scale reflects the limits calculated in between.
        RitaStapelPanelSkala()
        StapelPanelInfo.CalcStapelLimits()
        RitaStapelPanelSkala()
        ' Finally the scales of the first regulator form are drawn.
        RegForm(0).RitaSkalor()

    End Sub

    ''' <summary>
    ''' Accepts a ramp start percentage as it is typed: the text goes through
    ''' ConvertToCorrectDecimalSeparator, must pass IsNumeric and must lie between 0 and 100
    ''' inclusive.
    ''' </summary>
    Private Sub RampStartTextBox_TextChanged(sender As Object, e As EventArgs) Handles RampStartTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(RampStartTextBox.Text)

        ' Text that is not numeric, such as an empty box or a lone minus sign, is ignored and
        ' Ramp_start keeps its previous value, with no message to the user.
        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)

            ' Each keystroke is checked on its own: typing 150 stores 1, then 15, and the final
            ' 150 fails the range check, so Ramp_start stays at 15.
            If TheValue >= 0 And TheValue <= 100 Then
                PIDtest.Ramp_start = TheValue
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same rules as the ramp start box, applied to Ramp_slut.
    ''' </summary>
    Private Sub RampSlutTextBox_TextChanged(sender As Object, e As EventArgs) Handles RampSlutTextBox.TextChanged
        Dim Value As String = BasicMethod.ConvertToCorrectDecimalSeparator(RampSlutTextBox.Text)

        If IsNumeric(Value) Then
            Dim TheValue As Single = Convert.ToSingle(Value)

            ' Both end points are checked independently, so nothing here requires Ramp_slut to be
            ' greater than Ramp_start.
            If TheValue >= 0 And TheValue <= 100 Then
                PIDtest.Ramp_slut = TheValue
            End If
        End If


    End Sub

    ''' <summary>
    ''' Makes the grid menu item's check mark mirror PIDtest.GridOn, so the menu shows the stored
    ''' state and not a separately kept one.
    ''' </summary>
    Sub SetContextMenuToolCheckmarks()
        If PIDtest.GridOn Then
            RutnätAvPåToolStripMenuItem.Checked = True
        Else
            RutnätAvPåToolStripMenuItem.Checked = False
        End If

    End Sub
End Class
