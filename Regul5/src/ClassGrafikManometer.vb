Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO.Ports
Imports System.IO.MemoryStream
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet


''' <summary>
''' Holds the settings of one dial gauge and builds it from QuinnCurtis chart objects.
''' InitiateManometerControl sizes ManometerPanel from the stored position fields, puts a new
''' PIDtestUserChartControl1 in it, and hangs meter coordinates, needle, panel meter, axis, labels
''' and background on that control's chartVu. UpdateManometerControl is called directly or from
''' GrafikTimerTickHandler; it reads the selected signal, clamps it to 0–100 and redraws the needle,
''' so InitiateManometerControl must have run first. In configuration mode the mouse handlers drag
''' or resize the panel, and ShowNewManometerPanelPositionAndSize writes the new geometry back into
''' XposP, YposP, BreddP and LängdP and refreshes an open GrafikManometerFormular. The plain setting
''' fields take part in serialization, while every control and chart object is marked NonSerialized
''' and is rebuilt at initiation.
''' </summary>
<Serializable()> _
Public Class ClassGrafikManometer
    Public Const GrafikTyp As String = "manometer"
    '
    '   SigTyp
    '   Anger om det är en ärvärde, börvärde eller utsignal
    '
    Public SigTyp As Integer
    '
    '   Signummer
    '   Detta är regulatornummer för Börvärde, Ärvärde och utsignal och sensornummer för Mätvärde.
    '   Syftet med detta är att verka som pekare på själva signalen i dess resp datauppsättning.
    '
    Public SigNummer As Integer
    Public Used As Boolean '   Om inställningarna ska användas = också columns och rows i gridlösning med 1 panel
    Public ToolTipText As String
    ''' <summary>
    ''' Index of this gauge in its picture's item list; GrafikTimerTickHandler passes it to
    ''' UpdateManometerControl so each tick updates this entry.
    ''' </summary>
    Public ThisItemNr As Integer
    <NonSerialized()> Public GrafikTimer As System.Windows.Forms.Timer
    Public OwnTimerUsed As Boolean
    ''' <summary>
    ''' Taken from Tider.GrafikObjektUpdateRate for the current picture when Tider exists, otherwise
    ''' 1.
    ''' </summary>
    Public UpdateRate As Single
    Public Riktning As Integer '1=vänster till höger 2=nerifrån upp 3=från höger mot vänster, 4=uppifrån och ned
    ''' <summary>
    ''' XposP, YposP, BreddP and LängdP are the stored geometry: InitiateManometerControl copies
    ''' them onto ManometerPanel, and ShowNewManometerPanelPositionAndSize copies the panel's live
    ''' values back after a mouse drag or resize.
    ''' </summary>
    Public XposP As Integer '       Position av panelmeter (PM) i pixlar (origo i vänstra hörnet)   
    Public YposP As Integer '       Position av PM i pixlar (origo i övrekanten)     
    Public BreddP As Integer '       Bredd och höjd av PM (Measurement values) panel i pixlar
    Public LängdP As Integer
    ''' <summary>
    ''' True gives ManometerPanel a FixedSingle border at initiation, False gives it none.
    ''' </summary>
    Public Border As Boolean
    'Manometer specialA
    '*******************************************************************************
    Public ManometerNeedleColor As Color '       Color of dial needle
    Public ManometerScaleColor As Color '         Color of graduation scale
    ''' <summary>
    ''' Colors the panel itself, and the chart background only when BGInvisible is False; the
    ''' constructor starts it at the current picture's BGColor.
    ''' </summary>
    Public ManometerBackColor As Color '          Color of Panel Background
    Public UnitColor As Color '         Färg på sign

    ''' <summary>
    ''' Font of panelmeter3's text, drawn in UnitColor.
    ''' </summary>
    Public UnitFont As Font
    '**********************************
    ' From here on it is the behavior of
    ' the meter that is defined.
    ' startarcangle -  The start angle of the dial
    ' arcextent  - the angle of rotation of the meter
    ' startscale -  scale min value ; endscsle -  scale max value
    ' arcdirection - direction of the scale if true then scale is clockwise
    ' arcradius - the  distance from the dial center to the scale major ticks.
    '   it is a fraction of the distance from the center to the start of the
    '   start of the marker box.

    Public startarcangle As Double
    ''' <summary>
    ''' The arc fields feed both the RTMeterCoordinates constructor and its properties in
    ''' InitiateManometerControl, so a change takes effect only on the next initiation; with the
    ''' defaults the 0 to 100 scale sweeps 270 degrees starting at 225 degrees.
    ''' </summary>
    Public arcextent As Double
    Public startarcscale As Double
    Public endarcscale As Double
    Public arcdirection As Boolean
    Public arcradius As Double
    '
    Public centerX As Double
    Public centerY As Double
    '
    '***************************************
    '  Scale data

    Public SkalFont As Font  '         Font in scale markings
    ''' <summary>
    ''' Spacing between major ticks in scale units, so the default 20 on a 0 to 100 scale gives five
    ''' major intervals.
    ''' </summary>
    Public TickSpace As Integer
    Public MinorTicksPerMajor As Integer
    Public MinorTickLength As Double
    Public MajorTickLength As Double
    ''' <summary>
    ''' Passed both to SetLineWidth and to the LineWidth property of meteraxis1; the constructor
    ''' stores the Integer 3.
    ''' </summary>
    Public LineWidth As Object
    '
    '****************************************
    ' The meter needle can be defined as well.
    '
    Public NeedleLength As Double
    Public NeedleBaseWidth As Integer
    Public needleOverhang As Double
    Public NeedleEdgeWidth As Integer
    Public NeedleEdgeColor As System.Drawing.Color

    '******************************************
    Public BGInvisible As Boolean '   BackGround  
    ''' <summary>
    ''' Entries 1 to 3 are joined by CreateUnitText into the tag of ManometerVärde; entry 0 is not
    ''' used there.
    ''' </summary>
    Public UnitText(3) As String  '    Sign
    Public UnitYOffset As Integer
    '
    '****************************************
    <NonSerialized()> Public ManometerPanel As Panel ' Panel pücklad på Formens chartVu
    <NonSerialized()> Public UserChartcontrol11 As PIDtestUserChartControl1 'Panel pücklad på Panel
    'Here is all the manometer dial specific charting objects which has to be defined
    '
    '
    <NonSerialized()> Public Meterframe1 As com.quinncurtis.rtgraphnet.RTMeterCoordinates
    <NonSerialized()> Public Attrib1 As com.quinncurtis.chart2dnet.ChartAttribute
    <NonSerialized()> Public chartVu As com.quinncurtis.chart2dnet.ChartView
    <NonSerialized()> Public meterneedle As com.quinncurtis.rtgraphnet.RTMeterNeedleIndicator
    <NonSerialized()> Public ManometerVärde As com.quinncurtis.rtgraphnet.RTProcessVar
    <NonSerialized()> Public defaultAttribute As com.quinncurtis.chart2dnet.ChartAttribute
    <NonSerialized()> Public panelmetertagattrib As com.quinncurtis.chart2dnet.ChartAttribute
    <NonSerialized()> Public panelmeter3 As com.quinncurtis.rtgraphnet.RTStringPanelMeter
    <NonSerialized()> Public meteraxis1 As com.quinncurtis.rtgraphnet.RTMeterAxis
    <NonSerialized()> Public graphbackground As com.quinncurtis.chart2dnet.Background
    <NonSerialized()> Public meteraxislabels1 As com.quinncurtis.rtgraphnet.RTMeterAxisLabels
    <NonSerialized()> Public pTransform1 As New com.quinncurtis.chart2dnet.CartesianCoordinates
    '
    'End of Manometer Charting objects
    '
    Public Tag As Integer
    Public Comment As String
    Public PrevPos As Single

    '**************************************************************************************************
    '**************************************************************************************************
    '    STARTUP PROCEDURE
    '
    Public Sub InitiateManometerControl()
        '
        '  Initiating a grafikobjekt is the same as starting a fresh image but with many
        '       complicating elements in the create procedures, as it should be possible
        '       to add and remove grafik objects.
        '  Also, whenever possible, existing Reg setvalue or Sensor values should be in place
        '
        '  First step create panel to put the grafikobjects on top of
        '
        ManometerPanel.Parent = Huvudformulär
        ManometerPanel.BackColor = Me.ManometerBackColor
        ManometerPanel.Top = YposP
        ManometerPanel.Left = XposP
        ManometerPanel.Width = BreddP
        ManometerPanel.Height = LängdP
        ' Clearing the panel lets the method run again without stacking chart controls in it.
        If Not IsNothing(UserChartcontrol11) Then UserChartcontrol11.Dispose()
        ManometerPanel.Controls.Clear()
        If Me.Border = True Then
            ManometerPanel.BorderStyle = BorderStyle.FixedSingle
        Else
            ManometerPanel.BorderStyle = BorderStyle.None
        End If
        '
        '   Now there should only be the usercontrol plus markers if their enabled
        '   now the panel is ready to host the charting objects (User control panel grafikobjekt.)
        '
        '*****************************************************************
        '   Here is all the charting objects and their setup
        '*****************************************************************
        If IsNothing(Me.ManometerPanel.Controls) = False Then
            ' Dropping the old references first means nothing from a previous build stays attached
            ' to the new chartVu.
            Me.UserChartcontrol11 = Nothing
            Me.Meterframe1 = Nothing
            Me.Attrib1 = Nothing
            defaultAttribute = Nothing
            ManometerVärde = Nothing
            Me.meterneedle = Nothing
            panelmetertagattrib = Nothing
            Me.chartVu = Nothing
            Me.meteraxis1 = Nothing
            Me.meteraxislabels1 = Nothing
            Me.graphbackground = Nothing
        End If
        ' A new chart control is made on every call; it must be parented and sized before chartVu
        ' is taken from it further down.
        UserChartcontrol11 = New PIDtestUserChartControl1
        UserChartcontrol11.Parent = ManometerPanel
        SizeUserChartControl11()
        '
        Me.Meterframe1 = New com.quinncurtis.rtgraphnet.RTMeterCoordinates _
                    (startarcangle, _
                     arcextent, _
                     startarcscale, _
                     endarcscale, _
                     arcdirection, _
                     centerX, _
                     centerY, _
                     arcradius)
        Me.Meterframe1.SetGraphBorderDiagonal(0.0, 0.0, 1.0, 1.0)
        Me.Attrib1 = New com.quinncurtis.chart2dnet.ChartAttribute(Me.NeedleEdgeColor, Me.NeedleEdgeWidth, System.Drawing.Drawing2D.DashStyle.Solid, Me.ManometerNeedleColor)
        defaultAttribute = New com.quinncurtis.chart2dnet.ChartAttribute(Color.SpringGreen, 1.0, Drawing2D.DashStyle.Solid, Color.Black)
        'Skapa mätvariabelns RTProcess objekt
        ManometerVärde = _
            New com.quinncurtis.rtgraphnet.RTProcessVar(CreateUnitText, defaultAttribute)
        ' CreateUnitText is evaluated when the process variable is built, so a changed UnitText
        ' shows only after a new initiation. The limits -100 and 160 enclose the 0 to 100 range
        ' that UpdateManometerControl clamps to, so every value it sets lies inside them.
        ManometerVärde.MinimumValue = -100
        ManometerVärde.MaximumValue = 160
        ManometerVärde.DatasetEnableUpdate = True
        ' The needle is bound to ManometerVärde, so SetCurrentValue on that variable is what moves
        ' it.
        Me.meterneedle = New com.quinncurtis.rtgraphnet.RTMeterNeedleIndicator(Me.Meterframe1, ManometerVärde)
        meterneedle.SetChartObjAttributes(Me.Attrib1)
        meterneedle.NeedleLength = Me.NeedleLength
        meterneedle.NeedleBaseWidth = Me.NeedleBaseWidth
        meterneedle.NeedleOverhang = Me.needleOverhang
        'Panelmetern skapas som ska visa mätvärdet
        panelmetertagattrib = _
            New com.quinncurtis.chart2dnet.ChartAttribute(Color.SteelBlue, 3.0, Drawing2D.DashStyle.Solid, Color.White)
        panelmeter3 = _
            New com.quinncurtis.rtgraphnet.RTStringPanelMeter _
                (Meterframe1, _
                ManometerVärde, _
                panelmetertagattrib, 2)
        panelmeter3.PanelMeterPosition = 47
        panelmeter3.StringTemplate.XJust = 1
        panelmeter3.StringTemplate.YJust = 0
        ' UnitYOffset is the vertical nudge of the text relative to its panel meter position.
        panelmeter3.PanelMeterNudge = New Point2D(0.0, Me.UnitYOffset)
        panelmeter3.TextColor = Me.UnitColor
        panelmeter3.StringTemplate.TextFont = Me.UnitFont
        panelmeter3.Frame3DEnable = False
        'END of config of panel meter
        meterneedle.AddPanelMeter(panelmeter3)
        'Define Chartview
        chartVu = UserChartcontrol11.chartVu
        ' The needle is added to chartVu first, then the axis, labels and background, in that
        ' order.
        chartVu.AddChartObject(Me.meterneedle)
        'Initiate the meter axis
        meteraxis1 = New com.quinncurtis.rtgraphnet.RTMeterAxis(Me.Meterframe1, Me.meterneedle)
        meteraxis1.SetAxisTickSpace(Me.TickSpace)
        meteraxis1.SetAxisMinorTicksPerMajor(Me.MinorTicksPerMajor)
        meteraxis1.SetLineWidth(Me.LineWidth)
        ' Set again from the same fields that built Meterframe1, so both paths carry the same arc.
        Me.Meterframe1.StartArcAngle = startarcangle
        Me.Meterframe1.ArcExtent = arcextent
        Me.Meterframe1.StartArcScale = startarcscale
        Me.Meterframe1.EndArcScale = endarcscale
        Me.Meterframe1.ArcDirectionPositive = Me.arcdirection
        Me.Meterframe1.ArcRadius = Me.arcradius
        Me.Meterframe1.ArcCenterX = Me.centerX
        Me.Meterframe1.ArcCenterY = Me.centerY
        Me.meteraxis1.SetChartObjAttributes(Me.Attrib1)
        ' Tick direction 0 is read back below as the label direction, so labels follow the ticks.
        Me.meteraxis1.SetAxisTickDir(0)
        Me.meteraxis1.LineWidth = Me.LineWidth
        Me.meteraxis1.LineColor = Me.ManometerScaleColor
        Me.meteraxis1.SetAxisTickSpace(Me.TickSpace)
        Me.meteraxis1.SetAxisMinorTicksPerMajor(Me.MinorTicksPerMajor)
        Me.meteraxis1.ShowAlarms = False
        Me.meteraxis1.SetAxisMinorTickLength(Me.MinorTickLength)
        Me.meteraxis1.SetAxisMajorTickLength(Me.MajorTickLength)
        Me.meterneedle.MeterAxis = meteraxis1
        chartVu.AddChartObject(Me.meteraxis1)

        'Deceleration of meterscakelabels
        meteraxislabels1 = _
          New com.quinncurtis.rtgraphnet.RTMeterAxisLabels(meteraxis1)
        meteraxislabels1.SetTextFont(Me.SkalFont)

        'Create label print attributes
        Dim labelattrib1 As _
         New com.quinncurtis.chart2dnet.ChartAttribute(Me.ManometerScaleColor, 1.0, _
                     System.Drawing.Drawing2D.DashStyle.Solid, _
                     Color.Transparent)
        ' Labels draw in ManometerScaleColor with a transparent fill.
        meteraxislabels1.SetChartObjAttributes(labelattrib1)
        meteraxislabels1.SetAxisLabelsDir(meteraxis1.GetAxisTickDir())
        meteraxislabels1.OverlapLabelMode = 0
        UserChartcontrol11.chartVu.AddChartObject(meteraxislabels1)
        meteraxislabels1.SetAxisLabelsDir(meteraxis1.GetAxisTickDir())
        meteraxislabels1.OverlapLabelMode = 0
        UserChartcontrol11.chartVu.AddChartObject(meteraxislabels1)
        pTransform1 = New com.quinncurtis.chart2dnet.CartesianCoordinates
        pTransform1.SetGraphBorderDiagonal(0.0, 0.0, 1.0, 1.0)
        '
        '
        If Me.BGInvisible = False Then
            graphbackground = New com.quinncurtis.chart2dnet.Background _
           (pTransform1, 0, Me.ManometerBackColor)
        Else
            graphbackground = New com.quinncurtis.chart2dnet.Background _
           (pTransform1, 0, BildEgenskaper(BasicInfo.VBild).BGColor)
        End If
        chartVu.AddChartObject(Me.graphbackground)
        '***********************************************
        '  The charting objects are there for the grafikpanel which resides
        '  within the grafikobjekt panel which is posted in the form chartVu
        '***********************************************
        '***********************************************
        '   Finally, activation of events if in aktiv control mode
        '***********************************************
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then 'Detta är bara aktivt om konfigurering är o
            AddHandler Me.UserChartcontrol11.MouseDown, AddressOf Me.HandleDynamicPanelMouseDown
            AddHandler Me.UserChartcontrol11.MouseMove, AddressOf Me.HandleDynamicPanelMouseMove
            AddHandler Me.UserChartcontrol11.MouseUp, AddressOf Me.HandleDynamicPanelMouseUp
            AddHandler Me.UserChartcontrol11.DoubleClick, AddressOf Grafik.HandleDynamicManometerPanelMouseDoubleclick
        End If
    End Sub
    '**************************************************************************************************
    Private Sub SizeUserChartControl11()
        ' Puts the chart control at the panel's origin with the panel's size;
        ' HandleDynamicPanelMouseUp calls it so the chart catches up after the panel was resized
        ' by dragging.
        UserChartcontrol11.Left = 0
        UserChartcontrol11.Top = 0
        UserChartcontrol11.Width = ManometerPanel.Width
        UserChartcontrol11.Height = ManometerPanel.Height
    End Sub
    '**************************************************************************************************
    Public Sub UpdateManometerControl(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByVal ForceUpdate As Boolean)
        '  Updates the charting values
        '
        '  First define existing parameters
        Dim BildBredd As Integer = Grafik.Grafiklista(BildNr).Item(ItemNr).längdP
        ' SigTyp and SigNummer here are locals that shadow the fields; their values come from the
        ' list entry at BildNr and ItemNr, not from this object.
        Dim SigTyp As Integer
        Dim SigNummer As Integer
        Dim TestVärde As Single
        '
        '   Charts next data value in linegrafik
        '
        SigTyp = Grafik.Grafiklista(BildNr).Item(ItemNr).sigtyp
        SigNummer = Grafik.Grafiklista(BildNr).Item(ItemNr).SigNummer
        ' SigTyp 1 to 3 read a regulator's Abörvärde, Ärvärde or Utsignal, 4 reads a LastInfo
        ' value and 6 reads A(SigNummer); any other type leaves TestVärde at 0, so the needle
        ' shows 0.
        Select Case SigTyp
            Case 1
                TestVärde = Reg.Regulator(SigNummer).Abörvärde
            Case 2
                TestVärde = Reg.Regulator(SigNummer).Ärvärde
            Case 3
                TestVärde = Reg.Regulator(SigNummer).Utsignal
            Case 4
                TestVärde = LastInfo.Last(SigNummer).Värde
            Case 6
                TestVärde = A(SigNummer)
        End Select
        '
        If TestVärde > 100 Then TestVärde = 100
        If TestVärde < 0 Then TestVärde = 0
        ' ManometerVärde and UserChartcontrol11 exist only after InitiateManometerControl;
        ' UpdateDraw repaints the chart with the new value.
        ManometerVärde.SetCurrentValue(TestVärde)
        UserChartcontrol11.UpdateDraw()

    End Sub
    '**************************************************************************************************
    Public Sub ShowNewManometerPanelPositionAndSize()
        'Sub to change position and size of updated grafikobject panel
        BreddP = ManometerPanel.Width
        LängdP = ManometerPanel.Height
        XposP = ManometerPanel.Left
        YposP = ManometerPanel.Top
        Dim MForm As GrafikManometerFormular
        ' Takes the first open form whose type name matches GrafikManometerFormular;
        ' FirstOrDefault gives Nothing when none is open, and then no text boxes are refreshed.
        MForm = Application.OpenForms _
            .Cast(Of Object) _
            .Where(Function(w) CType(w, Form).GetType().Name = GetType(GrafikManometerFormular).Name) _
            .Select(Function(w) w) _
            .FirstOrDefault
        If Not IsNothing(MForm) Then
            MForm.PopulatePosTextBoxes()
        End If
    End Sub
    '**************************************************************************************************
    Public Sub PlaceManometerlabel(ByVal XposP As Integer, ByVal YposP As Integer)
        'Sub to place the Thislabel in current position
        'This is run from the Panelmetervärde cur form
        '
        If IsNothing(ManometerPanel) Then Exit Sub 'Exit sub if way during the startup and no panel has yet been instansated.
        '
        '
        ManometerPanel.Top = YposP
        ' The parameters shadow XposP and YposP, so only the panel moves; the stored fields change
        ' only when ShowNewManometerPanelPositionAndSize copies them back.
        ManometerPanel.Left = XposP
    End Sub
    '**************************************************************************************************
    Public Sub SizeManometerlabel(ByVal MyGrafikManometerObjekt As ClassGrafikManometer)
        'Sub to place the thislabel infocus in specified position
        If IsNothing(ManometerPanel) Then Exit Sub 'Exit sub if way during the startup and no panel has yet been instansated.
        '
        If MyGrafikManometerObjekt.Riktning = 1 _
            Or MyGrafikManometerObjekt.Riktning = 3 Then
            ' Sizes come from the passed object, not from Me. Riktning 1 or 3 keeps them as
            ' stored, and any other value swaps them, so BreddP 40 and LängdP 80 with Riktning 2
            ' give a panel 80 wide and 40 high.
            ManometerPanel.Width = MyGrafikManometerObjekt.BreddP
            ManometerPanel.Height = MyGrafikManometerObjekt.LängdP
        Else 'om lodrät sensor måste texten roteras. Rotera obbjekt när u har flera rader ska text räknas.
            ManometerPanel.Width = MyGrafikManometerObjekt.LängdP
            ManometerPanel.Height = MyGrafikManometerObjekt.BreddP
        End If
    End Sub
    '**************************************************************************************************
    Public Function CreateUnitText() As String
        Dim Utsträng As String = ""
        Utsträng = Me.UnitText(1)
        If Me.UnitText(2) > "" Or Me.UnitText(3) > "" Then
            Utsträng = Utsträng & ControlChars.Lf & Me.UnitText(2)
        End If
        If Me.UnitText(3) > "" Then
            Utsträng = Utsträng & ControlChars.Lf & Me.UnitText(3)
        End If
        Return Utsträng
    End Function
    '**************************************************************************************************
    '***************************************************************************************************
    '

    Public Sub New(ByVal MyItemNr As Integer)
        'Less interactive variables
        '
        ThisItemNr = MyItemNr
        ' SigTyp 0 matches no case in UpdateManometerControl's selection.
        SigTyp = 0
        SigNummer = 0
        Used = True
        ToolTipText = ""
        OwnTimerUsed = False

        If Not IsNothing(Tider) Then
            'Grafikuppdateringsfrekvens är satt i berörd klass ClassGrafikControl
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1
        End If

        Riktning = 1 'Bestämmer textriktning
        ' A new gauge starts 35 pixels inside the work area's top-left corner, 40 by 40 pixels.
        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35
        BreddP = 40
        LängdP = 40
        '
        '   UserCustomizable defaults 
        ManometerPanel = New Panel
        Border = True
        Me.ManometerNeedleColor = Color.Blue
        Me.ManometerScaleColor = Color.Black
        Me.ManometerBackColor = BildEgenskaper(BasicInfo.VBild).BGColor

        ' Default dial: a 270 degree sweep from 225 degrees covering 0 to 100, centered at 0,0
        ' with scale radius 0.7.
        Me.startarcangle = 225.0
        Me.arcextent = 270.0
        Me.startarcscale = 0.0
        Me.endarcscale = 100.0
        Me.arcdirection = False
        Me.arcradius = 0.7
        Me.centerX = 0.0
        Me.centerY = 0.0

        Me.NeedleLength = 0.6
        Me.NeedleBaseWidth = 15
        Me.needleOverhang = 0.2
        Me.NeedleEdgeWidth = 3
        Me.NeedleEdgeColor = Color.Red
        Me.UnitFont = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        Me.UnitColor = Color.Black
        Me.SkalFont = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        Me.TickSpace = 20
        Me.MinorTicksPerMajor = 1
        Me.MinorTickLength = 15.0
        Me.MajorTickLength = 20.0
        Me.LineWidth = 3

        ' With BGInvisible True, the chart background uses the picture's BGColor, which is also
        ' the default ManometerBackColor.
        Me.BGInvisible = True

        UnitText(1) = "Mätområde"
        UnitText(2) = "0 - 100 %"
        UnitText(3) = ""
        '
        UnitYOffset = 100
        Tag = 0
        Comment = ""
        PrevPos = 0
    End Sub
    '*********************************************************************************************************************
    Private Sub HandleDynamicPanelMouseDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs)
        'Handles the event when the mouse if clicked on a panel with draglabel ability
        '
        Huvudformulär.off.X = _
            System.Windows.Forms.Control.MousePosition.X - _
            sender.parent.Left

        ' sender is the chart control and sender.parent is ManometerPanel. The pointer's screen
        ' offset from the panel's top-left is stored so that MouseMove can keep the grab point
        ' under the pointer: panel Left 50 and pointer X 130 give an offset of 80.
        Huvudformulär.off.Y = _
                            System.Windows.Forms.Control.MousePosition.Y - _
                            sender.parent.Top
    End Sub
    '*********************************************************************************************************************
    Private Sub HandleDynamicPanelMouseMove(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs)
        'Handles the Mousemove Event 
        '
        Dim r As System.Drawing.Point
        r.X = sender.parent.right
        r.Y = sender.parent.bottom
        ' inrad is True when the pointer is within 15 pixels of the panel's bottom-right corner.
        ' The Y test adds the menu strip height and the main form's Top, so with bottom 200, menu
        ' 24, form Top 100 and pointer Y 320 the difference is 4, which counts as inside.
        Dim inrad As Boolean
        ' Change cursor when inside bottom right corner
        If Math.Abs(r.X - System.Windows.Forms.Control.MousePosition.X + Huvudformulär.Left) < 15 And Math.Abs(r.Y - System.Windows.Forms.Control.MousePosition.Y + Huvudformulär.MenuStrip1.Height + Huvudformulär.Top) < 15 Then
            sender.Cursor = System.Windows.Forms.Cursors.Cross
            inrad = True
        Else
            sender.Cursor = System.Windows.Forms.Cursors.Arrow
            inrad = False
        End If

        ' When dragging outside the corner, the panel moves and keeps the MouseDown offset: offset
        ' 80 and pointer X 200 give Left 120. Inside the corner, the panel is resized to the
        ' pointer's position within the chart control, which sits at the panel's origin.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If inrad = False Then
                sender.parent.Left = System.Windows.Forms.Control.MousePosition.X - _
                            Huvudformulär.off.X
                sender.parent.Top = System.Windows.Forms.Control.MousePosition.Y - _
                            Huvudformulär.off.Y
            Else ' mousedown inside bottom right corner - resize panel from sender panel
                sender.parent.width = e.X
                sender.parent.height = e.Y
            End If
            ' The stored fields and any open position form follow every drag step.
            ShowNewManometerPanelPositionAndSize()
        End If

    End Sub
    '*********************************************************************************************************************
    Private Sub HandleDynamicPanelMouseUp(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs)

        ' On release the position form is refreshed and brought to the front. The chart control is
        ' then fitted to the panel, because the drag resized only the panel.
        Dim MForm As GrafikManometerFormular
        MForm = Application.OpenForms _
            .Cast(Of Object) _
            .Where(Function(w) CType(w, Form).GetType().Name = GetType(GrafikManometerFormular).Name) _
            .Select(Function(w) w) _
            .FirstOrDefault
        If Not IsNothing(MForm) Then
            MForm.PopulatePosTextBoxes()
            MForm.Activate()
        End If
        SizeUserChartControl11()

    End Sub
    '*********************************************************************************************************************
    Sub GrafikTimerTickHandler(ByVal sender As Object, _
          ByVal e As System.EventArgs)
        'Handles the event from the individually own timer
        '
        UpdateManometerControl(BasicInfo.VBild, Me.ThisItemNr, False)
        '
    End Sub

    '***************************************************************************************************
End Class
