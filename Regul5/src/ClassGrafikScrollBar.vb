''' <summary>
''' One slider item in a display's graphic list. Layout, colours and signal binding are plain fields
''' that serialize, while the panel, labels, timer and chart objects are NonSerialized;
''' InitiateScrollBarPanel builds the visible widget from the plain fields.
''' </summary>
<Serializable()> _
Public Class ClassGrafikScrollBar
    ''' <summary>
    ''' Fixed kind name that marks this object as a scroll bar item.
    ''' </summary>
    Public Const GrafikTyp As String = "scrollbar"
    ''' <summary>
    ''' SigTyp selects the data source in UpdateScrollBarPanel and GetScaleText, following the
    ''' code's own case comments: 1 regulator setpoint, 2 regulator measured value, 3 regulator
    ''' output, 4 load, 6 analog variable A. SigNummer indexes the regulator, load or A entry. Any
    ''' other SigTyp reads no source and gives scale text "0".
    ''' </summary>
    Public SigTyp, SigNummer As Integer
    Public Used As Boolean
    Public ToolTipText As String
    Public ThisItemNr As Integer
    ''' <summary>
    ''' Not serialized, so the tick handler GrafikTimerTickHandler has to be attached again after
    ''' the object is restored.
    ''' </summary>
    <NonSerialized()> Public GrafikTimer As Timer
    Public OwnTimerUsed As Boolean

    ''' <summary>
    ''' Taken from Tider for the display that is visible when the object is constructed, or 1.0 when
    ''' Tider does not exist yet.
    ''' </summary>
    Public UpdateRate As Single
    ''' <summary>
    ''' Starts True in the constructor. The first UpdateScrollBarPanel call copies the model value
    ''' into the track bar and clears it, so the bar does not keep the 83 set in
    ''' InitializeTrackBarControl.
    ''' </summary>
    Public FirstTimeFlag As Boolean
    ''' <summary>
    ''' 1 gives a vertical layout. Any other value gives a horizontal one, and it drives label
    ''' placement, the shape of the chart control and the track bar orientation.
    ''' </summary>
    Public Riktning As Integer
    Public Updated As Boolean
    ''' <summary>
    ''' Pixel position and size of the panel on the main form. ShowNewLabelPositionAndSize writes
    ''' them back after a drag or resize, so the next InitiateScrollBarPanel recreates the panel
    ''' where the operator left it.
    ''' </summary>
    Public XposP, YposP, BreddP, LängdP As Integer
    Public XPosRel, YPosRel, WidthRel, LengthRel As Single
    ''' <summary>
    ''' True builds the caption, value and "Kontroll" labels above or beside the bar and pushes the
    ''' chart control below them.
    ''' </summary>
    Public Indikator As Boolean
    Public BGScrollBarColor, IndikatorScrollBarColor As System.Drawing.Color
    ''' <summary>
    ''' Number of decimals FormatNumber uses for the indicator text and the scale labels.
    ''' </summary>
    Public AntalDecimaler As Integer
    Public BStatus As Boolean
    Public BarText As String
   
    ''' <summary>
    ''' Number of scale labels. 0 creates none. The labels live in ScaleLabel(1) to ScaleLabel(N),
    ''' and index 0 is left empty.
    ''' </summary>
    Public NumberOfScaleLabels As Integer
    ''' <summary>
    ''' Only matters for SigTyp 6. True lets the operator's bar position be written into A; False
    ''' leaves the bar as a display.
    ''' </summary>
    Public StyrA As Boolean

    <NonSerialized()> Public IndikatorLabel As Label
    <NonSerialized()> Public BarTextLabel As Label
    <NonSerialized()> Public ScrollBarPanel As Panel
    <NonSerialized()> Public StyrTextLabel As Label
    ''' <summary>
    ''' Index 0 is not used: the Initialize methods fill indices 1 to NumberOfScaleLabels.
    ''' </summary>
    <NonSerialized()> Public ScaleLabel() As Label
    Public Tag As Integer
    Public Comment As String
    Public PrevLength As Integer
    Public IndikatorFont As Font
    Public KontrollText As String
    Public VisningText As String

    ''' <summary>
    ''' Hosts the chart objects. InitiateScrollBarPanel points chartVu at this same control as
    ''' soon as it creates it.
    ''' </summary>
    <NonSerialized()> Public userchartcontrol11 As PIDtestUserChartControl1
    <NonSerialized()> Public Setpoint As com.quinncurtis.rtgraphnet.RTProcessVar
    ''' <summary>
    ''' Starting value for Setpoint when the track bar is initialized. The
    ''' SetpointValue property changes it.
    ''' </summary>
    Private SetpointValueD As Double = 70.0
    ''' <summary>
    ''' The track bar runs from 0 to 100. Its RTValue is the single value shared between operator
    ''' input and the simulation model in UpdateScrollBarPanel.
    ''' </summary>
    <NonSerialized()> Public RullningsList As com.quinncurtis.rtgraphnet.RTControlTrackBar
    <NonSerialized()> Public chartVu As com.quinncurtis.chart2dnet.ChartView
    <NonSerialized()> Public facePlateAttrib As com.quinncurtis.chart2dnet.ChartAttribute

    Public font10Bold As Font
    Public font10 As Font

    Public font18Numeric As Font
    <NonSerialized()> Public frame3d As com.quinncurtis.rtgraphnet.RT3DFrame
    <NonSerialized()> Public attrib1 As com.quinncurtis.chart2dnet.ChartAttribute
    <NonSerialized()> Public formControlTrackBar1 As com.quinncurtis.rtgraphnet.RTFormControlPanelMeter
    ''' <summary>
    ''' Replaced with a new coordinate system by both InitializeBackgroundPanel and
    ''' InitializeTrackBarControl.
    ''' </summary>
    <NonSerialized()> Public pTransform1 As com.quinncurtis.chart2dnet.CartesianCoordinates = New com.quinncurtis.chart2dnet.CartesianCoordinates()

    ''' <summary>
    ''' Builds the widget in a fixed order: it places the panel on the main form from the stored
    ''' pixel fields, puts a new chart control in it, adds the background frame, then adds the
    ''' labels and the track bar.
    ''' </summary>
    Public Sub InitiateScrollBarPanel()
        ScrollBarPanel.Parent = My.Forms.HuvudFormulär
        ScrollBarPanel.BackColor = BGScrollBarColor

        ScrollBarPanel.Top = YposP
        ScrollBarPanel.Left = XposP
        ScrollBarPanel.Width = BreddP
        ScrollBarPanel.Height = LängdP


        ' A new chart control is created on each call and becomes chartVu at once, so the frame
        ' is added to it. It stays unsized until InitializeTrackBarControl positions it. A panel
        ' built before (the editor's preview, an earlier page show) is emptied first, so only this
        ' track bar lies in it.
        ScrollBarPanel.Controls.Clear()
        userchartcontrol11 = New PIDtestUserChartControl1
        userchartcontrol11.Parent = ScrollBarPanel
        chartVu = userchartcontrol11
        Call InitializeBackgroundPanel()

        Call InitializeTrackBarControl()
        chartVu.BorderStyle = BorderStyle.None
        ScrollBarPanel.BorderStyle = BorderStyle.FixedSingle
        ' In PMode 2 the chart control is disabled, so the operator cannot drag the bar.
        If RegModul.BasicInfo.PMode = RegModul.BasicInfo.ProgramMode.Design Then
            userchartcontrol11.Enabled = False
        Else
            userchartcontrol11.Enabled = True
        End If

        ' A double-click on the panel goes to the shared Grafik handler, not to a method of this
        ' class.
        AddHandler ScrollBarPanel.DoubleClick, AddressOf RegModul.Grafik.HandleDynamicScrollBarPanelMouseDoubleclick
    End Sub


    ''' <summary>
    ''' Draws a silver 3D frame over the unit rectangle (0,0)-(1,1), filled with BGScrollBarColor.
    ''' The panel meter built here wraps whichever track bar RullningsList holds at the time of the
    ''' call.
    ''' </summary>
    Private Sub InitializeBackgroundPanel()

        Dim boundingrectangle As com.quinncurtis.chart2dnet.Rectangle2D
        Dim font10Bold As Font = Me.font10Bold
        boundingrectangle = New com.quinncurtis.chart2dnet.Rectangle2D(0.0, 0.0, 1.0, 1.0)

        pTransform1 = New com.quinncurtis.chart2dnet.CartesianCoordinates()
        attrib1 = New com.quinncurtis.chart2dnet.ChartAttribute(System.Drawing.Color.Black, _
  3.0, System.Drawing.Drawing2D.DashStyle.Solid, BGScrollBarColor)
        formControlTrackBar1 = New com.quinncurtis.rtgraphnet.RTFormControlPanelMeter(pTransform1, RullningsList, attrib1)
        facePlateAttrib = New com.quinncurtis.chart2dnet.ChartAttribute(Color.Silver, 0, Drawing2D.DashStyle.Solid, BGScrollBarColor)
        chartVu.BorderStyle = BorderStyle.None
        ' Removes the earlier frame before adding the new one, so repeated initialization leaves
        ' only one frame on the chart.
        chartVu.DeleteChartObject(frame3d)
        Me.frame3d = New com.quinncurtis.rtgraphnet.RT3DFrame(pTransform1, boundingrectangle, facePlateAttrib, 3)
        chartVu.AddChartObject(frame3d)
        chartVu.Refresh()



    End Sub

    ''' <summary>
    ''' Creates the text labels, sizes the chart control inside the panel, and builds a track bar
    ''' that fills the chart's unit area. The scale label methods later copy the BarTextLabel size
    ''' and the chart bounds that are set here.
    ''' </summary>
    Public Sub InitializeTrackBarControl()
        Dim font18Numeric As Font
        font18Numeric = Me.font18Numeric
        Dim font10 As Font = Me.font10
        Dim left, right, bottom, top As Double
        Dim indikatordelta As Integer
        ' The caption shows BarText, the value label starts as "00.0", and a third label shows
        ' "Kontroll". All three use IndikatorFont and IndikatorScrollBarColor.
        If Indikator Then
            BarTextLabel = New Label
            BarTextLabel.Parent = ScrollBarPanel
            BarTextLabel.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            BarTextLabel.Font = IndikatorFont
            BarTextLabel.ForeColor = IndikatorScrollBarColor
            BarTextLabel.AutoSize = True
            BarTextLabel.Text = BarText
            BarTextLabel.Top = 2
            BarTextLabel.Left = 2

            IndikatorLabel = New Label
            IndikatorLabel.Parent = ScrollBarPanel
            IndikatorLabel.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            IndikatorLabel.Font = IndikatorFont
            IndikatorLabel.ForeColor = IndikatorScrollBarColor
            IndikatorLabel.AutoSize = True
            IndikatorLabel.Text = "00.0"
            ' Vertical: the value label goes under the caption. Horizontal: it goes 5 px to the
            ' right of the caption on the same row.
            If Riktning = 1 Then
                IndikatorLabel.Top = BarTextLabel.Bottom + 1
                IndikatorLabel.Left = 2
            Else
                IndikatorLabel.Top = BarTextLabel.Top
                IndikatorLabel.Left = BarTextLabel.Right + 5
            End If

            StyrTextLabel = New Label
            StyrTextLabel.Parent = ScrollBarPanel
            StyrTextLabel.Tag = "styrtextlabel"
            StyrTextLabel.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
            StyrTextLabel.Font = IndikatorFont
            StyrTextLabel.ForeColor = IndikatorScrollBarColor
            StyrTextLabel.AutoSize = True
            StyrTextLabel.Text = "Kontroll"
            StyrTextLabel.Top = 2
            StyrTextLabel.Left = 2
            ' Vertical: "Kontroll" sits right of the caption. Horizontal: it sits right of the
            ' value label, so the three labels form one row.
            If Riktning = 1 Then
                StyrTextLabel.Top = BarTextLabel.Top
                StyrTextLabel.Left = BarTextLabel.Right + 2
            Else
                StyrTextLabel.Top = BarTextLabel.Top
                StyrTextLabel.Left = IndikatorLabel.Right + 2
            End If
            ' The chart starts at the bottom edge of the value label. Example, vertical: value
            ' label bottom 40 and panel height 110 give a chart at top 40 with height 110 - 45 =
            ' 65.
            indikatordelta = IndikatorLabel.Bottom
        Else
            ' The labels are still made, hidden, since the scale labels copy the caption's size
            ' and every update writes the value label's text.
            BarTextLabel = New Label
            IndikatorLabel = New Label
            BarTextLabel.Visible = False
            IndikatorLabel.Visible = False
            indikatordelta = 0
        End If
        If Indikator Then
            ' Vertical: a strip 10 px wide at the left edge, 5 px short of the panel bottom.
            ' Horizontal: a strip 15 px high, inset 10 px on each side, so a 200 px panel gives
            ' width 180.
            If Riktning = 1 Then
                userchartcontrol11.Left = 1
                userchartcontrol11.Height = ScrollBarPanel.Height - (indikatordelta + 5)
                userchartcontrol11.Width = 10
                userchartcontrol11.Top = indikatordelta
            Else
                userchartcontrol11.Left = 10
                userchartcontrol11.Top = indikatordelta
                userchartcontrol11.Width = ScrollBarPanel.Width - 20
                userchartcontrol11.Height = 15

            End If

        Else
            If Riktning = 1 Then
                userchartcontrol11.Left = 1
                userchartcontrol11.Height = ScrollBarPanel.Height - (indikatordelta + 5)
                userchartcontrol11.Width = 10
                userchartcontrol11.Top = indikatordelta
            Else
                userchartcontrol11.Left = 10
                userchartcontrol11.Top = indikatordelta
                userchartcontrol11.Width = ScrollBarPanel.Width - 20
                userchartcontrol11.Height = 15

            End If

        End If

        ' The process variable is limited to 0 to 100 and starts at SetpointValueD.
        Setpoint = New com.quinncurtis.rtgraphnet.RTProcessVar("Set", _
              New com.quinncurtis.chart2dnet.ChartAttribute(Color.Green, 1, _
             Drawing2D.DashStyle.Solid, Color.Green))
        Setpoint.MinimumValue = 0.0
        Setpoint.MaximumValue = 100.0
        Setpoint.DefaultMinimumDisplayValue = 0.0
        Setpoint.DefaultMaximumDisplayValue = 100.0
        Setpoint.SetCurrentValue(SetpointValueD)

        ' Unit coordinates with a 1% border on each side, so the track bar nearly fills the chart
        ' control.
        pTransform1 = New com.quinncurtis.chart2dnet.CartesianCoordinates(0.0, 0.0, 1.0, 1.0)
        pTransform1.SetGraphBorderDiagonal(0.01, 0.01, 0.99, 0.99) 'works
        attrib1 = New com.quinncurtis.chart2dnet.ChartAttribute(Color.Black, 3, Drawing2D.DashStyle.Solid, BGScrollBarColor)
        RullningsList = New com.quinncurtis.rtgraphnet.RTControlTrackBar(0.0, 100.0, 0.1, 0.1, 10)

        ' The bar orientation follows Riktning, matching the strip shape chosen above.
        If Riktning = 1 Then
            RullningsList.Orientation = System.Windows.Forms.Orientation.Vertical
        Else
            RullningsList.Orientation = System.Windows.Forms.Orientation.Horizontal
        End If

        ' Wraps the track bar as a chart object at the origin with size 1 x 1, so it covers the
        ' whole unit area.
        formControlTrackBar1 = New com.quinncurtis.rtgraphnet.RTFormControlPanelMeter(pTransform1, RullningsList, attrib1)
        formControlTrackBar1.InternalAction = True
        formControlTrackBar1.SetLocation(0.0, 0.0, 1)
        formControlTrackBar1.FormControlSize = New com.quinncurtis.chart2dnet.Dimension(1.0, 1.0)
        ' Removes the object before adding it, so only one copy is ever on the chart.
        chartVu.DeleteChartObject(formControlTrackBar1)
        chartVu.AddChartObject(formControlTrackBar1)
        ' A start position only. While FirstTimeFlag is True, the first update replaces it with
        ' the model value, and for SigTyp 2 every update overwrites it.
        RullningsList.RTValue = 83
        chartVu.BackColor = BGScrollBarColor
        chartVu.BorderStyle = BorderStyle.None
    End Sub


    ''' <summary>
    ''' Vertical scale: label 1 shows 0% at the bottom, label N shows 100% at the top, and the rest
    ''' are evenly spaced between them. Each label is centred on its position. Needs BarTextLabel,
    ''' whose size each label copies, and the chart already laid out.
    ''' </summary>
    Public Sub InitializeScaleLabelsLodrät()
        Dim LabelPos(NumberOfScaleLabels) As Integer
        Dim stepvalue As Single
        Dim i As Integer
        Dim top, bottom As Integer
        Dim deltapos, labelareaheight As Integer

        If NumberOfScaleLabels = 0 Then
            Exit Sub
        End If

        ' ReDim gives a new empty array. The labels are added to the panel, and each is brought to
        ' the front so it lies over the chart strip.
        ReDim ScaleLabel(NumberOfScaleLabels)
        For i = 1 To NumberOfScaleLabels
            ScaleLabel(i) = New Label()
            ScaleLabel(i).Tag = "scalelabel" & Str(i)
            ScaleLabel(i).BackColor = BGScrollBarColor
            ScaleLabel(i).ForeColor = IndikatorScrollBarColor
            ScaleLabel(i).TextAlign = ContentAlignment.MiddleLeft
            ScaleLabel(i).Font = IndikatorFont
            ScaleLabel(i).BorderStyle = BorderStyle.None
            ScaleLabel(i).AutoSize = False

            ScaleLabel(i).Height = BarTextLabel.Height
            ScaleLabel(i).Width = BarTextLabel.Width
            ' The labels overlap the right edge of the chart strip by 15 px.
            ScaleLabel(i).Left = chartVu.Right - 15
            ScrollBarPanel.Controls.Add(ScaleLabel(i))
            ScaleLabel(i).BringToFront()

        Next i
        ' The usable span is the chart height less 5 px at each end. Example: chart top 20, bottom
        ' 120 gives top 25, bottom 115 and a span of 90.
        bottom = chartVu.Bottom - 5
        top = chartVu.Top + 5
        labelareaheight = bottom - top
        If NumberOfScaleLabels = 1 Then
            ScaleLabel(1).Text = GetScaleText(SigTyp, SigNummer, 50)
            ' A single label shows the 50% value, centred in the span.
            ScaleLabel(1).Top = top + (labelareaheight / 2) - (ScaleLabel(1).Height / 2)
        End If
        If NumberOfScaleLabels > 1 Then
            ' The spacing is stored as an Integer, so the span divided by N - 1 is rounded.
            ' Example: span 90 with N = 3 gives 45, which puts label 2 centred at 115 - 45 = 70.
            deltapos = labelareaheight / (NumberOfScaleLabels - 1)
            ScaleLabel(1).Text = GetScaleText(SigTyp, SigNummer, 0)
            ScaleLabel(1).Top = bottom - (ScaleLabel(1).Height / 2)
            ScaleLabel(NumberOfScaleLabels).Text = GetScaleText(SigTyp, SigNummer, 100)
            ScaleLabel(NumberOfScaleLabels).Top = top - (ScaleLabel(NumberOfScaleLabels).Height / 2)
            If NumberOfScaleLabels > 2 Then
                deltapos = labelareaheight / (NumberOfScaleLabels - 1)
                ' Percentage step between labels. N = 5 gives 25, so labels 2 to 4 show the values
                ' for 25, 50 and 75.
                stepvalue = 100 / (NumberOfScaleLabels - 1)
                For i = 2 To NumberOfScaleLabels - 1
                    ScaleLabel(i).Text = GetScaleText(SigTyp, SigNummer, stepvalue * (i - 1))
                    ScaleLabel(i).Top = bottom - deltapos * (i - 1) - (ScaleLabel(i).Height / 2)
                Next i
            End If
        End If

    End Sub

    ''' <summary>
    ''' Horizontal scale: label 1 shows 0% at the left, label N shows 100% at the right, and the
    ''' rest are evenly spaced. The labels sit in one row 10 px above the chart bottom, and each is
    ''' centred on its position.
    ''' </summary>
    Public Sub InitializeScaleLabelsVågrät()
        Dim LabelPos(NumberOfScaleLabels) As Integer
        Dim stepvalue As Single
        Dim i As Integer
        Dim left, right As Integer
        Dim deltapos, labelareawidth As Integer

        If NumberOfScaleLabels = 0 Then
            Exit Sub
        End If

        ReDim ScaleLabel(NumberOfScaleLabels)
        For i = 1 To NumberOfScaleLabels
            ScaleLabel(i) = New Label()
            ScaleLabel(i).Tag = "scalelabel" & Str(i)
            ScaleLabel(i).BackColor = BGScrollBarColor
            ScaleLabel(i).ForeColor = IndikatorScrollBarColor
            ScaleLabel(i).TextAlign = ContentAlignment.MiddleCenter
            ScaleLabel(i).Font = IndikatorFont
            ScaleLabel(i).BorderStyle = BorderStyle.None
            ScaleLabel(i).AutoSize = False

            ScaleLabel(i).Height = BarTextLabel.Height
            ScaleLabel(i).Width = BarTextLabel.Width
            ScaleLabel(i).Top = chartVu.Bottom - 10
            ScrollBarPanel.Controls.Add(ScaleLabel(i))
            ScaleLabel(i).BringToFront()

        Next i
        ' The span is inset 10 px from each chart edge. Example: chart left 10, right 190 gives 20
        ' to 180 and a span of 160; with N = 3, label 2 is centred at 20 + 80 = 100.
        left = chartVu.Left + 10
        right = chartVu.Right - 10
        labelareawidth = right - left
        If NumberOfScaleLabels = 1 Then
            ScaleLabel(1).Text = GetScaleText(SigTyp, SigNummer, 50)
            ScaleLabel(1).Left = left + (labelareawidth / 2) - (ScaleLabel(1).Width / 2)
        End If
        If NumberOfScaleLabels > 1 Then
            deltapos = labelareawidth / (NumberOfScaleLabels - 1)
            ScaleLabel(1).Text = GetScaleText(SigTyp, SigNummer, 0)
            ScaleLabel(1).Left = left - (ScaleLabel(1).Width / 2)
            ScaleLabel(NumberOfScaleLabels).Text = GetScaleText(SigTyp, SigNummer, 100)
            ScaleLabel(NumberOfScaleLabels).Left = right - (ScaleLabel(NumberOfScaleLabels).Width / 2)
            If NumberOfScaleLabels > 2 Then
                deltapos = labelareawidth / (NumberOfScaleLabels - 1)
                stepvalue = 100 / (NumberOfScaleLabels - 1)
                For i = 2 To NumberOfScaleLabels - 1
                    ScaleLabel(i).Text = GetScaleText(SigTyp, SigNummer, stepvalue * (i - 1))
                    ScaleLabel(i).Left = left + deltapos * (i - 1) - (ScaleLabel(i).Width / 2)
                Next i
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns a percentage (0 to 100) into scale text. For a setpoint or measured value it is scaled
    ''' by the regulator span Mmax - Mmin without adding Mmin; for example Mmax 150, Mmin 50 and
    ''' Value 50 give 50. For types 3, 4 and 6 the percentage itself is rounded to AntalDecimaler.
    ''' </summary>
    Public Function GetScaleText(ByVal SigTyp As Integer, ByVal SigNummer As Integer, ByVal Value As Single) As String
        Dim scalaValue As Single
        Select Case SigTyp
            Case 1, 2 'regulatorbörvärde och ärvärde
                scalaValue = FormatNumber((RegModul.Reg.Regulator(SigNummer).Mmax - RegModul.Reg.Regulator(SigNummer).Mmin) * Value / 100, AntalDecimaler)
            Case 3
                scalaValue = FormatNumber(Value, AntalDecimaler)
            Case 4
                scalaValue = FormatNumber(Value, AntalDecimaler)
            Case 6
                scalaValue = FormatNumber(Value, AntalDecimaler)
        End Select
        ' The FormatNumber string is converted back to Single. Str then writes it with a period
        ' and a leading space for non-negative numbers, and Trim removes that space.
        Return Trim(Str(scalaValue))
    End Function

    ''' <summary>
    ''' Keeps the stored value and moves the track bar to it when the bar exists. Before the bar
    ''' exists, the stored value only becomes the start value of Setpoint.
    ''' </summary>
    Public Property SetpointValue() As Double
        Get
            Return SetpointValueD
        End Get
        Set(ByVal value As Double)
            SetpointValueD = value
            If RullningsList IsNot Nothing Then
                RullningsList.RTValue = SetpointValueD
            End If
        End Set
    End Property


    ''' <summary>
    ''' Runs once per timer tick and keeps the model and the bar in step. SigTyp and SigNummer come
    ''' from the graphic list entry, not from this object's fields. For setpoint, output and load,
    ''' the matching BasicInfo flag or ForceUpdate copies the model into the bar. Otherwise a bar
    ''' value that differs from the model is treated as operator input and written into the model.
    ''' </summary>
    Public Sub UpdateScrollBarPanel(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByVal ForceUpdate As Boolean)
        Dim ScrollBarPanelRange As Integer
        If Grafik.Grafiklista(BildNr).Count < ItemNr Then
            ScrollBarPanelRange = Grafik.Grafiklista(BildNr).Item(ItemNr).längdP
        End If
        Dim SigTyp, SigNummer As Integer
        Dim scalaValue As Single
        Dim ypos As Integer
        SigTyp = Grafik.Grafiklista(BildNr).Item(ItemNr).sigtyp
        SigNummer = Grafik.Grafiklista(BildNr).Item(ItemNr).SigNummer
        Select Case SigTyp
            Case 1 'regulatorbörvärde
                ' On the first update the bar is loaded from the model, so an untouched bar is not
                ' mistaken for an operator change.
                If FirstTimeFlag Then
                    RullningsList.RTValue = Reg.Regulator(SigNummer).Börvärde
                    FirstTimeFlag = False
                End If
                scalaValue = Reg.Regulator(SigNummer).Abörvärde
                If BasicInfo.BorOpen Or ForceUpdate Then
                    RullningsList.RTValue = Reg.Regulator(SigNummer).Börvärde
                    IndikatorLabel.Text = FormatNumber(RullningsList.RTValue, AntalDecimaler)

                Else
                    ' Only a real difference writes the value back, so the regulator form is
                    ' refreshed through UppDateraBor only when the operator has moved the bar.
                    If Reg.Regulator(SigNummer).Börvärde <> RullningsList.RTValue Then 'användaren har ändrat värdet
                        Reg.Regulator(SigNummer).Börvärde = RullningsList.RTValue
                        RegForm(SigNummer).UppDateraBor()
                    End If
                End If
            ' The measured value only follows the model. Any drag by the operator is overwritten
            ' on the next tick.
            Case 2 'regulatorärvärde
                scalaValue = Reg.Regulator(SigNummer).Ärvärde
                RullningsList.RTValue = Reg.Regulator(SigNummer).Ärvärde
                IndikatorLabel.Text = FormatNumber(RullningsList.RTValue, AntalDecimaler)
            Case 3 'regulator utsignal
                If FirstTimeFlag Then
                    RullningsList.RTValue = Reg.Regulator(SigNummer).Utsignal
                    FirstTimeFlag = False
                End If
                scalaValue = Reg.Regulator(SigNummer).Utsignal
                ' MA_STATUS also forces the model into the bar, so while it is True the operator
                ' cannot change the output from here.
                If BasicInfo.OutOpen Or ForceUpdate Or Reg.Regulator(SigNummer).MA_STATUS Then
                    RullningsList.RTValue = Reg.Regulator(SigNummer).Utsignal
                    IndikatorLabel.Text = FormatNumber(RullningsList.RTValue, AntalDecimaler)
                Else
                    If Reg.Regulator(SigNummer).Utsignal <> RullningsList.RTValue Then 'användaren har ändrat värdet
                        Reg.Regulator(SigNummer).Utsignal = RullningsList.RTValue
                        RegForm(SigNummer).UppDateraUt()
                    End If
                End If
            Case 4 'In/Ut
                If FirstTimeFlag Then
                    RullningsList.RTValue = LastInfo.Last(SigNummer).Värde
                    FirstTimeFlag = False
                End If
                scalaValue = LastInfo.Last(SigNummer).Värde
                If BasicInfo.LastOpen Or ForceUpdate Then
                    RullningsList.RTValue = LastInfo.Last(SigNummer).Värde
                    IndikatorLabel.Text = FormatNumber(RullningsList.RTValue, AntalDecimaler)
                Else
                    ' The load value is written back, and the load's own indicator is then
                    ' refreshed.
                    If LastInfo.Last(SigNummer).Värde <> RullningsList.RTValue Then 'användaren har ändrat värdet
                        LastInfo.Last(SigNummer).Värde = RullningsList.RTValue

                        LastInfo.Last(SigNummer).UpdateLastValueIndikator()
                    End If
                End If
            Case 6  'Analog variabel
                If FirstTimeFlag Then
                    RullningsList.RTValue = A(SigNummer)
                    FirstTimeFlag = False
                End If
                ' With StyrA set, nothing happens until BlockLista.FirstTimeFlag is False. After
                ' that, the first tick with the entry's Updated flag False loads the bar from A
                ' and sets the flag, and later ticks write the bar value into A.
                If StyrA Then
                    'Kan användaren ändra värde?
                    If BlockLista.FirstTimeFlag = False Then
                        If Grafik.Grafiklista(BasicInfo.VBild).Item(ItemNr).Updated = False Then
                            RullningsList.RTValue = A(SigNummer)
                            Grafik.Grafiklista(BasicInfo.VBild).Item(ItemNr).Updated = True
                        Else
                            A(SigNummer) = RullningsList.RTValue
                        End If
                    End If
                Else
                    scalaValue = A(SigNummer)
                End If
        End Select
        ' scalaValue is clamped to 0 to 100 before it is scaled by the panel range. Example: 130
        ' becomes 100 and -5 becomes 0.
        If scalaValue > 100 Then scalaValue = 100
        If scalaValue < 0 Then scalaValue = 0
        ypos = (scalaValue / 100) * ScrollBarPanelRange
        ' On every path the indicator ends up showing the bar value, using the default
        ' number-to-text conversion rather than AntalDecimaler.
        IndikatorLabel.Text = RullningsList.RTValue
    End Sub

    ''' <summary>
    ''' Copies the panel's current geometry into the persisted pixel fields. It then refreshes the
    ''' position text boxes of an open GrafikScrollBarFormulär, found by matching the type name
    ''' among the open forms; if none is open, only the fields change.
    ''' </summary>
    Public Sub ShowNewLabelPositionAndSize()
        Dim frm As GrafikScrollBarFormulär
        BreddP = ScrollBarPanel.Width
        LängdP = ScrollBarPanel.Height
        XposP = ScrollBarPanel.Left
        YposP = ScrollBarPanel.Top

        Dim typname As String
        typname = GetType(GrafikScrollBarFormulär).Name
        frm = (From w In Application.OpenForms.Cast(Of Object)() _
                Where w.GetType().Name = typname _
                Select w).FirstOrDefault
        If frm IsNot Nothing Then
            frm.PopulatePosTextBoxes()
        End If

    End Sub

    ''' <summary>
    ''' The parameters hide the fields of the same name, so only the panel moves. XposP and YposP
    ''' stay unchanged until ShowNewLabelPositionAndSize runs.
    ''' </summary>
    Public Sub PlaceScrollBarlabel(ByVal XposP As Integer, ByVal YposP As Integer)

        If IsNothing(ScrollBarPanel) Then
            Exit Sub
        End If

        ScrollBarPanel.Top = YposP
        ScrollBarPanel.Left = XposP

    End Sub

    ''' <summary>
    ''' Takes its size from the given object's fields, which may be this object itself, and beeps
    ''' when done. It does nothing if no panel exists.
    ''' </summary>
    Public Sub SizeScrollBarPanel(ByVal MyGrafikScrollBarObjekt As ClassGrafikScrollBar)
        If IsNothing(ScrollBarPanel) Then
            Exit Sub

        End If
        ScrollBarPanel.Width = MyGrafikScrollBarObjekt.BreddP
        ScrollBarPanel.Height = MyGrafikScrollBarObjekt.LängdP
        Beep()

    End Sub

    ''' <summary>
    ''' Sets the defaults: vertical layout, a 40 x 110 panel 35 px inside the work area, blue
    ''' background with red text, three scale labels and StyrA on. It creates the panel, chart
    ''' control and track bar, but none of them is placed until InitiateScrollBarPanel runs.
    ''' </summary>
    Public Sub New(ByVal MyItemNr As Integer)
        ThisItemNr = MyItemNr
        SigTyp = 0
        SigNummer = 0
        Used = True
        ToolTipText = ""
        FirstTimeFlag = True
        OwnTimerUsed = False
        ' Tider can be Nothing when the object is constructed, so the update rate falls back to
        ' 1.0.
        If Not IsNothing(Tider) Then
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1.0
        End If

        Riktning = 1
        Updated = False
        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35
        BreddP = 40
        LängdP = 110
        XPosRel = 0.0F
        YPosRel = 0.0F
        WidthRel = 0.0F
        LengthRel = 0.0F
        ScrollBarPanel = New Panel()
        IndikatorFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular)
        Indikator = True
        NumberOfScaleLabels = 3
        Dim ScaleLabel(NumberOfScaleLabels)
        StyrA = True
        BGScrollBarColor = Color.Blue
        IndikatorScrollBarColor = Color.Red
        BarText = "Text "

        Tag = 0
        Comment = ""
        KontrollText = "Kontroll"
        VisningText = "Visning"

        Setpoint = New com.quinncurtis.rtgraphnet.RTProcessVar("Set", _
            New com.quinncurtis.chart2dnet.ChartAttribute(Color.Green, 1, _
           Drawing2D.DashStyle.Solid, Color.Green))
        Setpoint.MinimumValue = 0.0
        Setpoint.MaximumValue = 100.0
        Setpoint.DefaultMinimumDisplayValue = 0.0
        Setpoint.DefaultMaximumDisplayValue = 100.0
        Setpoint.SetCurrentValue(0.0)
        Setpoint.DatasetEnableUpdate = True
        userchartcontrol11 = New PIDtestUserChartControl1()

        ' A temporary bar; InitializeTrackBarControl replaces it with a 0 to 100 bar that has its
        ' own settings.
        RullningsList = New com.quinncurtis.rtgraphnet.RTControlTrackBar(0.0, 100.0, 0.2, _
                       2.0, 20)
        chartVu = userchartcontrol11
        facePlateAttrib = New com.quinncurtis.chart2dnet.ChartAttribute(Color.Silver, 0, _
               Drawing2D.DashStyle.Solid, BGScrollBarColor)
        font10Bold = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Bold)
        font10 = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Regular)
        font18Numeric = New Font("Digital SF", 18, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' Stores the distance from the parent panel's top-left corner to the cursor in screen
    ''' coordinates, so that MouseMove keeps the grab point under the cursor. Example: cursor X 300
    ''' and panel Left 250 give off.X 50, and a later cursor X of 320 puts the panel's Left at 270.
    ''' </summary>
    Public Sub HandleDynamicLabelMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        My.Forms.HuvudFormulär.off.X = Windows.Forms.Control.MousePosition.X - sender.parent.Left
        My.Forms.HuvudFormulär.off.Y = Windows.Forms.Control.MousePosition.Y - sender.parent.Top

    End Sub

    ''' <summary>
    ''' Within 15 px of the control's bottom-right corner the cursor becomes a cross and a
    ''' left-button move resizes the sender and its parent panel; elsewhere a left-button move drags
    ''' the parent panel, and the sender keeps its place in it. The new geometry is then recorded.
    ''' </summary>
    Public Sub HandleDynamicLabelMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim resizeable As Boolean
        Dim p As Point
        Dim xdiff, ydiff As Integer
        p.X = sender.right
        p.Y = sender.bottom

        xdiff = Math.Abs(p.X - Windows.Forms.Control.MousePosition.X)
        ' The main form's Top and menu strip height enter the vertical distance because
        ' MousePosition is in screen coordinates while Bottom is measured in the parent.
        ydiff = Math.Abs(p.Y - Windows.Forms.Control.MousePosition.Y + My.Forms.HuvudFormulär.MenuStrip1.Height + My.Forms.HuvudFormulär.Top)
        If xdiff < 15 And ydiff < 15 Then
            sender.Cursor = Windows.Forms.Cursors.Cross
            resizeable = True
        Else
            sender.Cursor = Windows.Forms.Cursors.Arrow
            resizeable = False
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If resizeable = False Then
                sender.parent.Left = Windows.Forms.Control.MousePosition.X - My.Forms.HuvudFormulär.off.X
                sender.parent.Top = Windows.Forms.Control.MousePosition.Y - My.Forms.HuvudFormulär.off.Y
            Else
                ' e.X and e.Y are relative to the sender, so the new size equals the cursor's
                ' offset from its top-left corner.
                sender.width = e.X
                sender.height = e.Y
                sender.parent.width = e.X
                sender.parent.height = e.Y
            End If

            ShowNewLabelPositionAndSize()

        End If
    End Sub

    ''' <summary>
    ''' When the mouse is released, refreshes the editing form's position boxes and brings that form
    ''' to the front if it is open.
    ''' </summary>
    Public Sub HandleDynamicLabelMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim frm As GrafikScrollBarFormulär
        Dim typname As String
        typname = GetType(GrafikScrollBarFormulär).Name
        frm = (From w In Application.OpenForms.Cast(Of Object)() _
                Where w.GetType().Name = typname _
                Select w).FirstOrDefault
        If frm IsNot Nothing Then
            frm.PopulatePosTextBoxes()
            frm.activate()
        End If
    End Sub

    ''' <summary>
    ''' Each tick updates this item on the currently visible display, without forcing model values
    ''' into the bar.
    ''' </summary>
    Public Sub GrafikTimerTickHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim MyTimer As Timer = DirectCast(sender, Timer)

        Call UpdateScrollBarPanel(BasicInfo.VBild, ThisItemNr, False)

    End Sub

End Class
