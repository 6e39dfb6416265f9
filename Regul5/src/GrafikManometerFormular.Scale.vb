Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Imports System.IO.Ports
Imports System.Management
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Threading

Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet


Partial Public Class GrafikManometerFormular
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the first version of the gauge on userchartcontrol11: a meter frame from the stored
    ''' settings, then the needle, the scale axis and its labels, in that order. The needle uses a
    ''' fixed starting shape, and everything here is later replaced by
    ''' ApplyNewManometerConfiguration with the stored needle sizes, tick lengths and colours.
    ''' </summary>
    Public Sub InitializeOutsideTemperature()

        Dim myview As ChartView
        Dim arcdirection As Boolean
        Dim arcextent, arcradius, centerX, centerY As Double
        Dim endarcscale As Double
        Dim DemoMeterSkalFont As Font
        Dim startarcangle As Double
        Dim startarcscale As Double


        ' Every chart object created below is added to this view, so it holds the objects that
        ' ApplyNewManometerConfiguration later deletes and replaces.
        myview = userchartcontrol11

        ' define background attribute
        attrib1 = New ChartAttribute(Color.Black, 1, DashStyle.Solid, Color.Blue)

        startarcangle = 225 ' starting angle in degrees - normally measured counterclockwise from 3:00 o'clock position
        arcextent = 270 ' extent of the arc in degrees - can be positive or negative

        startarcscale = -20 ' starting value of the scale. Not same as Start Arc angle
        endarcscale = 122 ' ending value of the scale
        arcdirection = False  ' Direction of arc

        arcradius = 0.6    ' Radius of arc from 0.0 to 1.0
        centerX = 0.0
        centerY = 0.0

        DemoMeterSkalFont = MyGrafikManometerObjekt.SkalFont

        ' coordinate system found on this arc - the meter x coordinate is the angle
        ' the meter y coordinate is the distance from the center
        meterframe1 = New RTMeterCoordinates(MyGrafikManometerObjekt.startarcangle,
                                             MyGrafikManometerObjekt.arcextent,
                                             MyGrafikManometerObjekt.startarcscale,
                                             MyGrafikManometerObjekt.endarcscale,
                                             MyGrafikManometerObjekt.arcdirection,
                                             MyGrafikManometerObjekt.centerX,
                                             MyGrafikManometerObjekt.centerY,
                                             MyGrafikManometerObjekt.arcradius)

        ' Maps the meter coordinate system onto the whole normalized plot area, from corner (0,0)
        ' to corner (1,1).
        meterframe1.SetGraphBorderDiagonal(0.0, 0.0, 1.0, 1.0)

        ' The needle is bound to ManometerVärde, so later calls to SetCurrentValue on that
        ' variable move this needle.
        meterneedle = New RTMeterNeedleIndicator(meterframe1, ManometerVärde)
        meterneedle.SetChartObjAttributes(attrib1)
        ' A fixed starting shape; the rebuild uses NeedleLength, NeedleBaseWidth and
        ' needleOverhang from MyGrafikManometerObjekt instead.
        meterneedle.NeedleLength = 0.6
        meterneedle.NeedleBaseWidth = 15
        meterneedle.NeedleOverhang = 0.2
        myview.AddChartObject(meterneedle)


        ' The axis is built from the frame and the needle, so the needle must exist first.
        meteraxis1 = New RTMeterAxis(meterframe1, meterneedle)
        meteraxis1.SetChartObjAttributes(attrib1)
        meteraxis1.SetAxisTickDir(0) ' INNER tick
        meteraxis1.LineWidth = MyGrafikManometerObjekt.LineWidth           ' choose appropriate line width
        meteraxis1.LineColor = MyGrafikManometerObjekt.ManometerScaleColor
        meteraxis1.SetAxisTickSpace(MyGrafikManometerObjekt.TickSpace)
        meteraxis1.SetAxisMinorTicksPerMajor(MyGrafikManometerObjekt.MinorTicksPerMajor)
        meteraxis1.ShowAlarms = False ' display no alarm range
        ' Links the needle back to the axis it belongs to, which completes the two-way link
        ' between needle and axis.
        meterneedle.MeterAxis = meteraxis1
        myview.AddChartObject(meteraxis1)

        ' The labels read their positions from meteraxis1, so the axis has to be fully configured
        ' before this point.
        meteraxislabels1 = New RTMeterAxisLabels(meteraxis1)
        meteraxislabels1.SetTextFont(MyGrafikManometerObjekt.SkalFont)
        ' Copies the axis tick direction, which puts the labels on the same side of the arc as the
        ' ticks.
        meteraxislabels1.SetAxisLabelsDir(meteraxis1.GetAxisTickDir())
        meteraxislabels1.OverlapLabelMode = 0
        myview.AddChartObject(meteraxislabels1)
        meteraxislabels1.SetChartObjAttributes(attrib1)


    End Sub

    ''' <summary>
    ''' Drives the preview: on each tick the stored value takes a small random step and the chart
    ''' redraws. It works against whichever ManometerVärde instance the last rebuild created.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' If there is a timer routine, then this is the function that is called
        ' whenever the timer interupt occurs.
        ' It is important that you test the IsDesignMode() function in the first
        ' line to keep this code from running in design mode.
        Dim i As Double
        ' Centre of the random step: subtracting the random number from 0.5 gives a step that can
        ' be positive or negative.
        Dim minvalue As Double = 0.5

        If userchartcontrol11.IsDesignMode() Then Exit Sub

        ' Continuously shift the results through the demo array

        i = ChartSupport.GetRandomDouble()
        ' If i lies between 0 and 1, the step 2 * (0.5 - i) lies between -1 and +1. For example, i
        ' = 0.3 adds 0.4 and i = 0.8 subtracts 0.6. outsideTemperatureValue is kept across
        ' rebuilds, so the needle carries on from where it was.
        outsideTemperatureValue = outsideTemperatureValue + 2 * (minvalue - i)
        ' ManometerVärde is replaced on every rebuild, so this always writes to the variable that
        ' the current needle and panel meter display.
        ManometerVärde.SetCurrentValue(outsideTemperatureValue)

        ' The value change does not appear until the chart control redraws.
        userchartcontrol11.UpdateDraw()
    End Sub

    ''' <summary>
    ''' Lets the user choose the scale label font. The current font is preloaded in the dialog, and
    ''' the gauge is rebuilt only after accepting.
    ''' </summary>
    Private Sub SkalFontLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles SkalFontLabel.Click

        ' Turns off the effects and script options, so the dialog offers only font face, style and
        ' size.
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = MyGrafikManometerObjekt.SkalFont

        If (FontDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            MyGrafikManometerObjekt.SkalFont = FontDialog1.Font
            PopulateSkalFontLabel()
            ' Rebuilds only if the axis labels already exist, that is, after the gauge has been
            ' built once.
            If Not IsNothing(meteraxislabels1) Then
                ApplyNewManometerConfiguration()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tears down and recreates the needle, panel meter, axis, labels and background from the
    ''' current MyGrafikManometerObjekt values, because each of these objects is bound to a meter
    ''' frame that is itself rebuilt here. Every settings handler calls this after storing its
    ''' value, whether or not the input was valid.
    ''' </summary>
    Public Sub ApplyNewManometerConfiguration()

        ' Until the chart control has been created, there is nothing to rebuild and the chart
        ' objects may not exist yet.
        If Not MyManometerControlCreated Then
            Exit Sub
        End If

        ' A new frame on every call means every object below must also be recreated; objects from
        ' the previous call stay bound to the old frame.
        meterframe1 = New RTMeterCoordinates(MyGrafikManometerObjekt.startarcangle,
                                             MyGrafikManometerObjekt.arcextent,
                                             MyGrafikManometerObjekt.startarcscale,
                                             MyGrafikManometerObjekt.endarcscale,
                                             MyGrafikManometerObjekt.arcdirection,
                                             MyGrafikManometerObjekt.centerX,
                                             MyGrafikManometerObjekt.centerY,
                                             MyGrafikManometerObjekt.arcradius)
        meterframe1.SetGraphBorderDiagonal(0.0, 0.0, 1.0, 1.0)


        ' define background attribute
        attrib1 = New ChartAttribute(MyGrafikManometerObjekt.NeedleEdgeColor,
                                     MyGrafikManometerObjekt.NeedleEdgeWidth,
                                     DashStyle.Solid,
                                     MyGrafikManometerObjekt.ManometerNeedleColor)

        ' The old needle has to leave the view before its replacement is added, or both would be
        ' drawn.
        chartVu.DeleteChartObject(meterneedle)

        ' This attribute belongs only to the process variable; the needle's look comes from
        ' attrib1.
        defaultAttribute = New ChartAttribute(System.Drawing.Color.SpringGreen, 1, DashStyle.Solid, System.Drawing.Color.Black)

        ' Set up the process variables

        ManometerVärde = New RTProcessVar(MyGrafikManometerObjekt.CreateUnitText(), defaultAttribute)
        ' The variable's range is fixed here and does not follow the scale ends set in the form.
        ManometerVärde.MinimumValue = -100.0
        ManometerVärde.MaximumValue = 160.0
        ManometerVärde.DatasetEnableUpdate = True

        ' The needle indicator is another "plot type" which graphs the numerical value
        ' of the variable on the graph
        meterneedle = New RTMeterNeedleIndicator(meterframe1, ManometerVärde)
        meterneedle.SetChartObjAttributes(attrib1)
        meterneedle.NeedleLength = MyGrafikManometerObjekt.NeedleLength
        meterneedle.NeedleBaseWidth = MyGrafikManometerObjekt.NeedleBaseWidth
        meterneedle.NeedleOverhang = MyGrafikManometerObjekt.needleOverhang


        panelmetertagattrib = New ChartAttribute(System.Drawing.Color.SteelBlue, 3.0, DashStyle.Solid, System.Drawing.Color.White)

        ' The panel meter shows the process variable on the gauge, using the unit colour and font
        ' chosen in the form.
        panelmeter3 = New RTStringPanelMeter(meterframe1, ManometerVärde, panelmetertagattrib, 2)
        panelmeter3.PanelMeterPosition = 47
        panelmeter3.StringTemplate.XJust = 1
        panelmeter3.StringTemplate.YJust = 0
        ' UnitYOffset moves the panel text only vertically; the horizontal nudge is always zero.
        panelmeter3.PanelMeterNudge = New Point2D(0, MyGrafikManometerObjekt.UnitYOffset)
        panelmeter3.TextColor = MyGrafikManometerObjekt.UnitColor
        panelmeter3.StringTemplate.TextFont = MyGrafikManometerObjekt.UnitFont
        panelmeter3.Frame3DEnable = False
        ' The panel meter is attached to the needle before the needle is added to the view, so it
        ' is drawn as part of the needle.
        meterneedle.AddPanelMeter(panelmeter3)
        chartVu.AddChartObject(meterneedle)


        ' The check is needed because no axis may exist yet when this runs.
        If Not IsNothing(meteraxis1) Then
            chartVu.DeleteChartObject(meteraxis1)
        End If

        ' The axis is built with the needle that was just created, which keeps the axis and needle
        ' pointing at each other after the rebuild.
        meteraxis1 = New RTMeterAxis(meterframe1, meterneedle)

        meteraxis1.SetAxisTickSpace(MyGrafikManometerObjekt.TickSpace)
        meteraxis1.SetAxisMinorTicksPerMajor(MyGrafikManometerObjekt.MinorTicksPerMajor)
        meteraxis1.SetLineWidth(MyGrafikManometerObjekt.LineWidth)

        ' re-copy the meter framepackground parameters
        meterframe1.StartArcAngle = MyGrafikManometerObjekt.startarcangle
        meterframe1.ArcExtent = MyGrafikManometerObjekt.arcextent
        meterframe1.StartArcScale = MyGrafikManometerObjekt.startarcscale
        meterframe1.EndArcScale = MyGrafikManometerObjekt.endarcscale
        meterframe1.ArcDirectionPositive = MyGrafikManometerObjekt.arcdirection
        meterframe1.ArcRadius = MyGrafikManometerObjekt.arcradius
        meterframe1.ArcCenterX = MyGrafikManometerObjekt.centerX
        meterframe1.ArcCenterY = MyGrafikManometerObjekt.centerY

        ' The axis gets the same attribute as the needle; its line colour is then set from the
        ' scale colour.
        meteraxis1.SetChartObjAttributes(attrib1)
        meteraxis1.SetAxisTickDir(0) ' INNER tick
        meteraxis1.LineWidth = MyGrafikManometerObjekt.LineWidth           ' choose appropriate line width
        meteraxis1.LineColor = MyGrafikManometerObjekt.ManometerScaleColor
        meteraxis1.SetAxisTickSpace(MyGrafikManometerObjekt.TickSpace)
        meteraxis1.SetAxisMinorTicksPerMajor(MyGrafikManometerObjekt.MinorTicksPerMajor)
        meteraxis1.ShowAlarms = False ' display no alarm range
        ' Tick lengths are applied only here, not in the initial build, so they take effect from
        ' the first rebuild onward.
        meteraxis1.SetAxisMinorTickLength(MyGrafikManometerObjekt.MinorTickLength)
        meteraxis1.SetAxisMajorTickLength(MyGrafikManometerObjekt.MajorTickLength)
        meterneedle.MeterAxis = meteraxis1

        chartVu.AddChartObject(meteraxis1)

        ' The old labels refer to the old axis, so they are removed and rebuilt on meteraxis1.
        userchartcontrol11.DeleteChartObject(meteraxislabels1)
        meteraxislabels1 = New RTMeterAxisLabels(meteraxis1)
        meteraxislabels1.SetTextFont(MyGrafikManometerObjekt.SkalFont)
        ' The labels use the scale colour with a transparent fill, so they match the axis line and
        ' draw no filled box.
        Dim labelattrib As New ChartAttribute(MyGrafikManometerObjekt.ManometerScaleColor, 1, DashStyle.Solid, Color.Transparent)

        meteraxislabels1.SetChartObjAttributes(labelattrib)
        ' Runs after the tick direction has been set, so the labels take the inner direction.
        meteraxislabels1.SetAxisLabelsDir(meteraxis1.GetAxisTickDir())
        meteraxislabels1.OverlapLabelMode = 0
        userchartcontrol11.chartVu.AddChartObject(meteraxislabels1)

        ' The background is replaced only when one already exists; if graphbackground is Nothing,
        ' none is created here.
        If Not IsNothing(graphbackground) Then
            chartVu.DeleteChartObject(graphbackground)
            ' When BGInvisible is set, a transparent background replaces the coloured one, so
            ' ManometerBackColor stays stored but is not shown.
            If Not MyGrafikManometerObjekt.BGInvisible Then
                graphbackground = New Background(pTransform1, 0, MyGrafikManometerObjekt.ManometerBackColor)
            Else
                graphbackground = New Background(pTransform1, 0, System.Drawing.Color.Transparent)
            End If
            chartVu.AddChartObject(graphbackground)

        End If

        ' The preview timer is restarted after every rebuild, but never in the designer.
        If userchartcontrol11.IsDesignMode() Then
            Timer1.Enabled = False
        Else
            Timer1.Enabled = True

        End If

    End Sub


    ''' <summary>
    ''' One colour is used for the axis line, the tick labels and the preview colour of the scale
    ''' font label.
    ''' </summary>
    Private Sub SkalColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles SkalColorLabel.Click

        ColorDialog1.Color = MyGrafikManometerObjekt.ManometerScaleColor
        If (ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            MyGrafikManometerObjekt.ManometerScaleColor = ColorDialog1.Color
            SkalColorLabel.BackColor = ColorDialog1.Color
            ' The scale font label is drawn in the scale colour, so it previews how the labels
            ' will look.
            SkalFontLabel.ForeColor = ColorDialog1.Color
            If Not IsNothing(meteraxislabels1) Then
                meteraxislabels1.SetColor(MyGrafikManometerObjekt.ManometerScaleColor)
            End If
            If Not IsNothing(meteraxis1) Then
                meteraxis1.SetColor(MyGrafikManometerObjekt.ManometerScaleColor)
            End If
            ' The rebuild recreates the axis and labels with ManometerScaleColor, so the colours
            ' set just above are applied to the new objects as well.
            ApplyNewManometerConfiguration()
        End If

    End Sub

    ''' <summary>
    ''' Accepts only a positive whole number for the major tick spacing. Invalid input turns the box
    ''' red and keeps the previous stored value, and the gauge is redrawn either way. CInt rounds,
    ''' so "0.4" becomes 0 and is rejected, while "2.5" rounds to 2 and is accepted.
    ''' </summary>
    Private Sub TickSpaceTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TickSpaceTextBox.LostFocus

        Dim strval As String
        Dim intval As Integer

        strval = TickSpaceTextBox.Text
        If IsNumeric(strval) Then
            intval = CInt(strval)
            If intval > 0 Then
                ' Str puts a leading space before non-negative numbers, so 5 is written back as "
                ' 5".
                TickSpaceTextBox.Text = Str(intval)
                MyGrafikManometerObjekt.TickSpace = intval
            Else
                TickSpaceTextBox.BackColor = Color.Red
            End If
        Else
            TickSpaceTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    ''' <summary>
    ''' Clears the red error colour as soon as the user edits the text again. The same pattern is
    ''' used for every text box below.
    ''' </summary>
    Private Sub TickSpaceTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        TickSpaceTextBox.TextChanged
        TickSpaceTextBox.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' Same check as the tick spacing: a positive whole number is required, otherwise the box turns
    ''' red and the old value stays in place.
    ''' </summary>
    Private Sub MinorTicksPerMajorTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        MinorTicksPerMajorTextBox.LostFocus

        Dim strval As String
        Dim intval As Integer

        strval = MinorTicksPerMajorTextBox.Text
        If IsNumeric(strval) Then
            intval = CInt(strval)
            If intval > 0 Then
                MinorTicksPerMajorTextBox.Text = Str(intval)
                MyGrafikManometerObjekt.MinorTicksPerMajor = intval
            Else
                MinorTicksPerMajorTextBox.BackColor = Color.Red
            End If
        Else
            MinorTicksPerMajorTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    Private Sub MinorTicksPerMajorTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        MinorTicksPerMajorTextBox.TextChanged
        MinorTicksPerMajorTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Clicking the label flips the arc direction. PopulateForm runs before the rebuild.
    ''' </summary>
    Private Sub arcdirectionLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        arcdirectionLabel.Click

        MyGrafikManometerObjekt.arcdirection = Not MyGrafikManometerObjekt.arcdirection
        PopulateForm()
        ApplyNewManometerConfiguration()

    End Sub

    ''' <summary>
    ''' Accepts a starting angle from 0 up to, but not including, 360 degrees: 359.5 is stored,
    ''' while 360 and -10 turn the box red.
    ''' </summary>
    Private Sub startarcangleTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles startarcangleTextBox.LostFocus


        Dim strval As String
        Dim dblval As Double

        strval = startarcangleTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            If dblval >= 0 And dblval < 360 Then
                startarcangleTextBox.Text = Str(dblval)
                MyGrafikManometerObjekt.startarcangle = dblval
            Else
                startarcangleTextBox.BackColor = Color.Red
            End If
        Else
            startarcangleTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    Private Sub startarcangleTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        startarcangleTextBox.TextChanged
        startarcangleTextBox.BackColor = Color.White
    End Sub



    ''' <summary>
    ''' The extent must be strictly between 0 and 360, so a full 360-degree arc and a negative
    ''' extent are both rejected here.
    ''' </summary>
    Private Sub arcextentTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        arcextentTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = arcextentTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            If dblval > 0 And dblval < 360 Then
                arcextentTextBox.Text = Str(dblval)
                MyGrafikManometerObjekt.arcextent = dblval
            Else
                arcextentTextBox.BackColor = Color.Red
            End If
        Else
            arcextentTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub arcextentTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        arcextentTextBox.TextChanged
        arcextentTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Any numeric value is stored as the scale start; unlike the angle fields, there is no range
    ''' check.
    ''' </summary>
    Private Sub startarcscaleTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles startarcscaleTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = startarcscaleTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            startarcscaleTextBox.Text = Str(dblval)
            MyGrafikManometerObjekt.startarcscale = dblval
        Else
            startarcscaleTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub startarcscaleTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles startarcscaleTextBox.TextChanged
        startarcscaleTextBox.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' Any numeric value is stored as the scale end; there is no range check here either.
    ''' </summary>
    Private Sub endarcscaleTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles endarcscaleTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = endarcscaleTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            endarcscaleTextBox.Text = Str(dblval)
            MyGrafikManometerObjekt.endarcscale = dblval
        Else
            endarcscaleTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub endarcscaleTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        endarcscaleTextBox.TextChanged
        endarcscaleTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The radius must be greater than 0 and at most 1: 1.5 and 0 turn the box red, and 0.666 is
    ''' stored in full but shown as 0.67.
    ''' </summary>
    Private Sub arcradiusTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        arcradiusTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = arcradiusTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            If dblval > 0 And dblval <= 1 Then
                ' FormatNumber rounds only the text shown; the stored value keeps full precision.
                arcradiusTextBox.Text = FormatNumber(dblval, 2)
                MyGrafikManometerObjekt.arcradius = dblval
            Else
                arcradiusTextBox.BackColor = Color.Red
            End If
        Else
            arcradiusTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    Private Sub arcradiusTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        arcradiusTextBox.TextChanged
        arcradiusTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Any numeric centre X is accepted and shown with two decimals. IsNumeric, CDbl and
    ''' FormatNumber all use the current culture's decimal separator.
    ''' </summary>
    Private Sub centerxTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        centerxTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = centerxTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            centerxTextBox.Text = FormatNumber(dblval, 2)
            MyGrafikManometerObjekt.centerX = dblval
        Else
            centerxTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    Private Sub centerxTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        centerxTextBox.TextChanged
        centerxTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Any numeric centre Y is accepted, with the same two-decimal display as centre X.
    ''' </summary>
    Private Sub centeryTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        centeryTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = centeryTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            centeryTextBox.Text = FormatNumber(dblval, 2)
            MyGrafikManometerObjekt.centerY = dblval
        Else
            centeryTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    Private Sub centeryTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        centeryTextBox.TextChanged
        centeryTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The needle length must be greater than zero; zero or a negative value turns the box red.
    ''' </summary>
    Private Sub NeedleLengthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NeedleLengthTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = NeedleLengthTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            If dblval > 0.0 Then
                NeedleLengthTextBox.Text = FormatNumber(dblval, 2)
                MyGrafikManometerObjekt.NeedleLength = dblval
            Else
                NeedleLengthTextBox.BackColor = Color.Red
            End If
        Else
            NeedleLengthTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub NeedleLengthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NeedleLengthTextBox.TextChanged
        NeedleLengthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Zero overhang is allowed, so the needle can end exactly at its pivot; only negative values
    ''' are rejected.
    ''' </summary>
    Private Sub NeedleOverhangTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NeedleOverhangTextBox.LostFocus

        Dim strval As String
        Dim dblval As Double

        strval = NeedleOverhangTextBox.Text
        If IsNumeric(strval) Then
            dblval = CDbl(strval)
            If dblval >= 0.0 Then
                NeedleOverhangTextBox.Text = FormatNumber(dblval, 2)
                MyGrafikManometerObjekt.needleOverhang = dblval
            Else
                NeedleOverhangTextBox.BackColor = Color.Red
            End If
        Else
            NeedleOverhangTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub NeedleOverhangTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NeedleOverhangTextBox.TextChanged
        NeedleOverhangTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The base width is rounded to a whole number by CInt and must be positive.
    ''' </summary>
    Private Sub NeedleBaseWidthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NeedleBaseWidthTextBox.LostFocus

        Dim strval As String
        Dim intval As Integer

        strval = NeedleBaseWidthTextBox.Text
        If IsNumeric(strval) Then
            intval = CInt(strval)
            If intval > 0 Then
                NeedleBaseWidthTextBox.Text = Str(intval)
                MyGrafikManometerObjekt.NeedleBaseWidth = intval
            Else
                NeedleBaseWidthTextBox.BackColor = Color.Red
            End If
        Else
            NeedleBaseWidthTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub NeedleBaseWidthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NeedleBaseWidthTextBox.TextChanged
        NeedleBaseWidthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The edge width may be zero, unlike the line and base widths. It becomes the line width of
    ''' attrib1 on the next rebuild.
    ''' </summary>
    Private Sub NeedleEdgeWidthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        NeedleEdgeWidthTextBox.LostFocus

        Dim strval As String
        Dim intval As Integer

        strval = NeedleEdgeWidthTextBox.Text
        If IsNumeric(strval) Then
            intval = CInt(strval)
            If intval >= 0 Then
                NeedleEdgeWidthTextBox.Text = Str(intval)
                MyGrafikManometerObjekt.NeedleEdgeWidth = intval
            Else
                NeedleEdgeWidthTextBox.BackColor = Color.Red
            End If
        Else
            NeedleEdgeWidthTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    Private Sub NeedleEdgeWidthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles NeedleEdgeWidthTextBox.TextChanged
        NeedleEdgeWidthTextBox.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' The edge colour goes into attrib1 during the rebuild, so it affects both the needle outline
    ''' and the axis, which shares that attribute.
    ''' </summary>
    Private Sub NeedleEdgeColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles NeedleEdgeColorLabel.Click

        ColorDialog1.Color = MyGrafikManometerObjekt.NeedleEdgeColor
        If (ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            MyGrafikManometerObjekt.NeedleEdgeColor = ColorDialog1.Color
            NeedleEdgeColorLabel.BackColor = ColorDialog1.Color
            ApplyNewManometerConfiguration()
        End If

    End Sub

    ''' <summary>
    ''' The axis line width must be a positive whole number; "0" and "abc" both turn the box red.
    ''' </summary>
    Private Sub LineWidthTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles LineWidthTextBox.LostFocus

        Dim strval As String
        Dim intval As Integer

        strval = LineWidthTextBox.Text
        If IsNumeric(strval) Then
            intval = CInt(strval)
            If intval > 0 Then
                LineWidthTextBox.Text = Str(intval)
                MyGrafikManometerObjekt.LineWidth = intval
            Else
                LineWidthTextBox.BackColor = Color.Red
            End If
        Else
            LineWidthTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()

    End Sub

    Private Sub LineWidthTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        LineWidthTextBox.TextChanged
        LineWidthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The unit font is applied to the panel meter text when the gauge is rebuilt. The rebuild
    ''' still waits until the axis labels exist.
    ''' </summary>
    Private Sub FontUnitLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles FontUnitLabel.Click

        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = MyGrafikManometerObjekt.UnitFont

        If (FontDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            MyGrafikManometerObjekt.UnitFont = FontDialog1.Font
            PopulateFontUnitLabel()

            If Not IsNothing(meteraxislabels1) Then
                ApplyNewManometerConfiguration()
            End If
        End If

    End Sub

    Private Sub UnitColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles UnitColorLabel.Click

        ColorDialog1.Color = MyGrafikManometerObjekt.UnitColor
        If (ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            MyGrafikManometerObjekt.UnitColor = ColorDialog1.Color
            UnitColorLabel.BackColor = ColorDialog1.Color
            FontUnitLabel.ForeColor = ColorDialog1.Color
            ' Updates the existing panel meter straight away if there is one; the rebuild then
            ' creates a new one from UnitColor.
            If Not IsNothing(panelmeter3) Then
                panelmeter3.TextColor = ColorDialog1.Color
            End If
            ApplyNewManometerConfiguration()
        End If

    End Sub

    ''' <summary>
    ''' The background colour is used only if a background object already exists and BGInvisible is
    ''' not set.
    ''' </summary>
    Private Sub ManometerBackColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ManometerBackColorLabel.Click

        ColorDialog1.Color = MyGrafikManometerObjekt.ManometerBackColor
        If (ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            MyGrafikManometerObjekt.ManometerBackColor = ColorDialog1.Color
            ManometerBackColorLabel.BackColor = ColorDialog1.Color
            ApplyNewManometerConfiguration()
        End If
    End Sub

    ''' <summary>
    ''' The unit text is stored on every keystroke but shown only when the gauge is rebuilt here,
    ''' because it is read when the process variable is created.
    ''' </summary>
    Private Sub Unit1TextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Unit1TextBox.LostFocus

        ApplyNewManometerConfiguration()

    End Sub

    Private Sub Unit1TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Unit1TextBox.TextChanged
        ' Stores each keystroke without redrawing; the rebuild on leaving the box picks up the
        ' text.
        MyGrafikManometerObjekt.UnitText(1) = Unit1TextBox.Text
    End Sub

    Private Sub Unit2TextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Unit2TextBox.LostFocus
        ' Rebuilds so that the second unit text reaches the new process variable.
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub Unit2TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Unit2TextBox.TextChanged
        ' Like the first unit text, this is stored on every edit and shown on the next rebuild.
        MyGrafikManometerObjekt.UnitText(2) = Unit2TextBox.Text
    End Sub



End Class
