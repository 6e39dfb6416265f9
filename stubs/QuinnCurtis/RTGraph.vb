' Stand-in for the QuinnCurtis real-time chart library com.quinncurtis.rtgraphnet (not to be had
' here): process variables with their history, scroll frames, real-time line plots, the meter
' (coordinates, axis, labels, needle, string panel), the 3D frame and a track bar hosted in a
' ChartView. Only the members Regul5 calls, written from its callers.
Namespace com.quinncurtis.rtgraphnet

    ''' <summary>
    ''' A named value with its history of (x, y) points. History index 0 is the newest point.
    ''' Auto-truncation cuts the history back to AutoTruncateMinCount newest points once it
    ''' reaches AutoTruncateMaxCount.
    ''' </summary>
    Public Class RTProcessVar
        Friend Name As String
        Friend CurrentX, CurrentY As Double
        Private hx As New List(Of Double), hy As New List(Of Double)
        Public Property MinimumValue As Double
        Public Property MaximumValue As Double
        Public Property DefaultMinimumDisplayValue As Double
        Public Property DefaultMaximumDisplayValue As Double
        Public Property DatasetEnableUpdate As Boolean = True
        Public Property AutoTruncateDataset As Boolean
        Public Property AutoTruncateMaxCount As Integer
        Public Property AutoTruncateMinCount As Integer
        Private ReadOnly attrib As ChartAttribute

        Public Sub New(ByVal name As String, ByVal a As ChartAttribute)
            Me.Name = name : attrib = a
        End Sub

        Public Sub SetCurrentValue(ByVal x As Double, ByVal y As Double)
            CurrentX = x : CurrentY = y
            If Not DatasetEnableUpdate Then Exit Sub
            hx.Add(x) : hy.Add(y)
            If AutoTruncateDataset AndAlso AutoTruncateMaxCount > 0 AndAlso hx.Count >= AutoTruncateMaxCount Then
                TruncateProcessVarDataset(AutoTruncateMinCount)
            End If
        End Sub

        ''' <summary>A value without a time: it is stamped one step after the previous one.</summary>
        Public Sub SetCurrentValue(ByVal y As Double)
            SetCurrentValue(If(hx.Count > 0, hx(hx.Count - 1) + 1, 0), y)
        End Sub

        ''' <summary>Keeps the newest n points.</summary>
        Public Sub TruncateProcessVarDataset(ByVal n As Integer)
            Dim cut = hx.Count - Math.Max(n, 0)
            If cut > 0 Then hx.RemoveRange(0, cut) : hy.RemoveRange(0, cut)
        End Sub

        Public Function GetHistoryPoint(ByVal index As Integer) As Point2D
            If hx.Count = 0 Then Return New Point2D(CurrentX, CurrentY)
            Dim i = hx.Count - 1 - Math.Min(Math.Max(index, 0), hx.Count - 1)
            Return New Point2D(hx(i), hy(i))
        End Function

        Public Function GetHistoryValue(ByVal index As Integer) As Double
            Return GetHistoryPoint(index).Y
        End Function

        ''' <summary>Takes over the other variable's current value and history.</summary>
        Public Sub Copy(ByVal src As RTProcessVar)
            CurrentX = src.CurrentX : CurrentY = src.CurrentY
            hx = New List(Of Double)(src.hx) : hy = New List(Of Double)(src.hy)
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return hx.Count
            End Get
        End Property
        Friend Function PointAt(ByVal i As Integer) As Point2D
            Return New Point2D(hx(i), hy(i))
        End Function
    End Class

    ''' <summary>
    ''' Scrolls the x scale of its coordinates: when the newest point of a process variable passes
    ''' ScaleStopX, the scale moves so that it ends ScrollRescaleMargin of its width beyond that point.
    ''' The axes on these coordinates move with it, so they keep their places in the plot.
    ''' </summary>
    Public Class RTScrollFrame
        Inherits GraphObj
        Private ReadOnly vars As New List(Of RTProcessVar)
        Private ReadOnly scrollMode As Integer
        Public Property ScrollRescaleMargin As Double
        Public Sub New(ByVal view As ChartView, ByVal pv As RTProcessVar, ByVal c As CartesianCoordinates, ByVal scrollMode As Integer)
            Coords = c : Me.scrollMode = scrollMode : ZOrder = -1
            AddProcessVar(pv)
        End Sub
        Public Sub AddProcessVar(ByVal pv As RTProcessVar)
            If pv IsNot Nothing Then vars.Add(pv)
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim newest = Double.MinValue
            For Each pv As RTProcessVar In vars
                If pv.Count > 0 Then newest = Math.Max(newest, pv.GetHistoryPoint(0).X)
            Next
            If newest <= Coords.ScaleStopX Then Exit Sub
            Dim width = Coords.ScaleStopX - Coords.ScaleStartX, shift = newest + width * ScrollRescaleMargin - Coords.ScaleStopX
            Coords.ScaleStopX += shift
            Coords.ScaleStartX += shift
            For Each ax In view.ChartObjects.OfType(Of LinearAxis)().Where(Function(a) a.Coords Is Coords)
                If ax.AxisType = ChartObj.X_AXIS Then
                    ax.AxisMin += shift : ax.AxisMax += shift
                Else
                    ax.AxisIntercept += shift
                End If
            Next
        End Sub
    End Class

    ''' <summary>An object that shows the value of one process variable.</summary>
    Public Class RTSingleValueIndicator
        Inherits GraphObj
        Public Property RTDataSource As RTProcessVar
    End Class

    ''' <summary>Draws the process variable's history as a line with the line plot's attributes.</summary>
    Public Class RTSimpleSingleValuePlot
        Inherits RTSingleValueIndicator
        Private ReadOnly plot As SimpleLinePlot
        Public Sub New(ByVal c As CartesianCoordinates, ByVal plot As SimpleLinePlot, ByVal pv As RTProcessVar)
            Coords = c : Me.plot = plot : RTDataSource = pv
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim pv = RTDataSource, sz = view.ClientSize, pts As New List(Of PointF)
            For i = 0 To pv.Count - 1
                Dim p = pv.PointAt(i)
                If p.X >= Coords.ScaleStartX - (Coords.ScaleStopX - Coords.ScaleStartX) Then pts.Add(Coords.ToPixel(p.X, p.Y, sz))
            Next
            DrawPolyline(g, plot.Attrib, pts, Coords.PlotRect(sz))
        End Sub
    End Class

    ''' <summary>
    ''' Meter coordinates: values from StartArcScale to EndArcScale lie on an arc that starts at
    ''' StartArcAngle (degrees counterclockwise from 3 o'clock) and spans ArcExtent, clockwise unless
    ''' ArcDirectionPositive. Radii are fractions of half the smaller side of the plot area; the
    ''' centre (ArcCenterX, ArcCenterY) is in the same unit from the middle of the plot area.
    ''' </summary>
    Public Class RTMeterCoordinates
        Inherits CartesianCoordinates
        Public Property StartArcAngle As Double
        Public Property ArcExtent As Double
        Public Property StartArcScale As Double
        Public Property EndArcScale As Double
        Public Property ArcDirectionPositive As Boolean
        Public Property ArcCenterX As Double
        Public Property ArcCenterY As Double
        Public Property ArcRadius As Double
        Public Sub New(ByVal startAngle As Double, ByVal extent As Double, ByVal startScale As Double, ByVal endScale As Double,
                       ByVal dirPositive As Boolean, ByVal cx As Double, ByVal cy As Double, ByVal radius As Double)
            StartArcAngle = startAngle : ArcExtent = extent : StartArcScale = startScale : EndArcScale = endScale
            ArcDirectionPositive = dirPositive : ArcCenterX = cx : ArcCenterY = cy : ArcRadius = radius
        End Sub
        Friend Function AngleOf(ByVal v As Double) As Double
            Dim f = If(EndArcScale = StartArcScale, 0, (v - StartArcScale) / (EndArcScale - StartArcScale))
            Return StartArcAngle + f * ArcExtent * If(ArcDirectionPositive, 1, -1)
        End Function
        Friend Function Unit(ByVal sz As Size) As Single
            Dim r = PlotRect(sz)
            Return Math.Min(r.Width, r.Height) / 2
        End Function
        Friend Function Center(ByVal sz As Size) As PointF
            Dim r = PlotRect(sz), u = Unit(sz)
            Return New PointF(CSng(r.Left + r.Width / 2 + ArcCenterX * u), CSng(r.Top + r.Height / 2 - ArcCenterY * u))
        End Function
        ''' <summary>Point at angle (degrees) and distance (pixels) from the centre.</summary>
        Friend Function Polar(ByVal angle As Double, ByVal dist As Double, ByVal sz As Size) As PointF
            Dim c = Center(sz), a = angle * Math.PI / 180
            Return New PointF(CSng(c.X + Math.Cos(a) * dist), CSng(c.Y - Math.Sin(a) * dist))
        End Function
    End Class

    ''' <summary>The scale arc with major and minor ticks (lengths in pixels; direction 0 = inward).</summary>
    Public Class RTMeterAxis
        Inherits GraphObj
        Friend ReadOnly Meter As RTMeterCoordinates
        Private ReadOnly needle As RTMeterNeedleIndicator
        Friend TickSpace As Double = 10, MinorPerMajor As Integer = 1, TickDir As Integer
        Friend MajorLength As Double = 10, MinorLength As Double = 5
        Public Property ShowAlarms As Boolean
        Public Sub New(ByVal m As RTMeterCoordinates, ByVal needle As RTMeterNeedleIndicator)
            Meter = m : Coords = m : Me.needle = needle
        End Sub
        Public Sub SetAxisTickSpace(ByVal v As Double)
            TickSpace = v
        End Sub
        Public Sub SetAxisMinorTicksPerMajor(ByVal n As Integer)
            MinorPerMajor = n
        End Sub
        Public Sub SetAxisTickDir(ByVal d As Integer)
            TickDir = d
        End Sub
        Public Function GetAxisTickDir() As Integer
            Return TickDir
        End Function
        Public Sub SetAxisMajorTickLength(ByVal v As Double)
            MajorLength = v
        End Sub
        Public Sub SetAxisMinorTickLength(ByVal v As Double)
            MinorLength = v
        End Sub
        Friend Function Ticks(ByVal stp As Double) As List(Of Double)
            Dim res As New List(Of Double)
            Dim lo = Math.Min(Meter.StartArcScale, Meter.EndArcScale), hi = Math.Max(Meter.StartArcScale, Meter.EndArcScale)
            If stp <= 0 OrElse (hi - lo) / stp > 500 Then stp = LinearAxis.NiceStep(hi - lo)
            For k = 0 To CInt(Math.Floor((hi - lo) / stp + 0.000000001))
                res.Add(lo + k * stp)
            Next
            Return res
        End Function
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize, r = Meter.ArcRadius * Meter.Unit(sz), c = Meter.Center(sz)
            Dim d = If(TickDir = 0, -1, 1)
            If r <= 0 Then Exit Sub
            Using p = Attrib.MakePen()
                g.DrawArc(p, CSng(c.X - r), CSng(c.Y - r), CSng(2 * r), CSng(2 * r), CSng(-Meter.StartArcAngle),
                          CSng(Meter.ArcExtent * If(Meter.ArcDirectionPositive, -1, 1)))
                For Each v In Ticks(TickSpace / Math.Max(MinorPerMajor, 1))
                    g.DrawLine(p, Meter.Polar(Meter.AngleOf(v), r, sz), Meter.Polar(Meter.AngleOf(v), r + d * MinorLength, sz))
                Next
                For Each v In Ticks(TickSpace)
                    g.DrawLine(p, Meter.Polar(Meter.AngleOf(v), r, sz), Meter.Polar(Meter.AngleOf(v), r + d * MajorLength, sz))
                Next
            End Using
        End Sub
    End Class

    ''' <summary>Numbers at the major ticks of a meter axis, beyond the tick ends.</summary>
    Public Class RTMeterAxisLabels
        Inherits GraphObj
        Private ReadOnly axis As RTMeterAxis
        Private font As Font = New Font("Microsoft Sans Serif", 8)
        Private labelsDir As Integer
        Public Property OverlapLabelMode As Integer
        Public Sub New(ByVal axis As RTMeterAxis)
            Me.axis = axis : Coords = axis.Meter : ZOrder = 6
        End Sub
        Public Sub SetTextFont(ByVal f As Font)
            font = f
        End Sub
        Public Sub SetAxisLabelsDir(ByVal d As Integer)
            labelsDir = d
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize, m = axis.Meter, r = m.ArcRadius * m.Unit(sz)
            Dim dist = If(labelsDir = 0, r - axis.MajorLength - font.Height * 0.8, r + axis.MajorLength + font.Height * 0.8)
            For Each v In axis.Ticks(axis.TickSpace)
                DrawText(g, v.ToString("0.##"), font, LineColor, m.Polar(m.AngleOf(v), dist, sz), 1, 1, 0)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A needle from the meter centre to the value of its process variable. NeedleLength and
    ''' NeedleOverhang are in the meter's radius unit, NeedleBaseWidth in pixels. Panel meters
    ''' added to it are drawn with it.
    ''' </summary>
    Public Class RTMeterNeedleIndicator
        Inherits RTSingleValueIndicator
        Private ReadOnly meter As RTMeterCoordinates
        Private ReadOnly panels As New List(Of RTSingleValueIndicator)
        Public Property NeedleLength As Double = 0.6
        Public Property NeedleBaseWidth As Double = 10
        Public Property NeedleOverhang As Double
        Public Property MeterAxis As RTMeterAxis
        Public Sub New(ByVal m As RTMeterCoordinates, ByVal pv As RTProcessVar)
            meter = m : Coords = m : RTDataSource = pv : ZOrder = 8
        End Sub
        Public Sub AddPanelMeter(ByVal pm As RTSingleValueIndicator)
            panels.Add(pm)
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize, u = meter.Unit(sz), a = meter.AngleOf(RTDataSource.CurrentY)
            Dim tip = meter.Polar(a, NeedleLength * u, sz), b = meter.Polar(a + 180, NeedleOverhang * u, sz)
            Dim w1 = meter.Polar(a + 90, NeedleBaseWidth / 2, sz), c = meter.Center(sz)
            Dim dx = w1.X - c.X, dy = w1.Y - c.Y
            Dim poly = {tip, New PointF(b.X + dx, b.Y + dy), New PointF(b.X - dx, b.Y - dy)}
            Using br As New SolidBrush(Attrib.FillColor), p = Attrib.MakePen()
                g.FillPolygon(br, poly)
                g.DrawPolygon(p, poly)
            End Using
            For Each pm In panels
                pm.Draw(g, view)
            Next
        End Sub
    End Class

    ''' <summary>Shows the process variable's name (its tag text) at the meter centre, nudged in pixels.</summary>
    Public Class RTStringPanelMeter
        Inherits RTSingleValueIndicator
        Private ReadOnly stringType As Integer
        Public Property PanelMeterPosition As Integer
        Public Property StringTemplate As New ChartText()
        Public Property PanelMeterNudge As New Point2D(0, 0)
        Public Property TextColor As Color = Color.Black
        Public Property Frame3DEnable As Boolean
        Public Sub New(ByVal c As CartesianCoordinates, ByVal pv As RTProcessVar, ByVal a As ChartAttribute, ByVal stringType As Integer)
            Coords = c : RTDataSource = pv : SetChartObjAttributes(a) : Me.stringType = stringType
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize, r = Coords.PlotRect(sz)
            Dim at = If(TypeOf Coords Is RTMeterCoordinates, CType(Coords, RTMeterCoordinates).Center(sz), New PointF(r.Left + r.Width / 2, r.Top + r.Height / 2))
            at = New PointF(CSng(at.X + PanelMeterNudge.X), CSng(at.Y + PanelMeterNudge.Y))
            DrawText(g, RTDataSource.Name, StringTemplate.TextFont, TextColor, at, StringTemplate.XJust, StringTemplate.YJust, 0)
        End Sub
    End Class

    ''' <summary>A raised frame filled with the attribute's fill colour over a rectangle in physical coordinates.</summary>
    Public Class RT3DFrame
        Inherits GraphObj
        Private ReadOnly rect As Rectangle2D
        Private ReadOnly frameType As Integer
        Public Sub New(ByVal c As CartesianCoordinates, ByVal rect As Rectangle2D, ByVal a As ChartAttribute, ByVal frameType As Integer)
            Coords = c : Me.rect = rect : SetChartObjAttributes(a) : Me.frameType = frameType : ZOrder = 1
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize
            Dim p1 = Coords.ToPixel(rect.X, rect.Y, sz), p2 = Coords.ToPixel(rect.X + rect.Width, rect.Y + rect.Height, sz)
            Dim r = Rectangle.Round(RectangleF.FromLTRB(Math.Min(p1.X, p2.X), Math.Min(p1.Y, p2.Y), Math.Max(p1.X, p2.X), Math.Max(p1.Y, p2.Y)))
            Using b As New SolidBrush(Attrib.FillColor)
                g.FillRectangle(b, r)
            End Using
            ControlPaint.DrawBorder3D(g, r, Border3DStyle.Raised)
        End Sub
    End Class

    ''' <summary>
    ''' Hosts a Windows Forms control in the view, over the rectangle from its location to location
    ''' + FormControlSize in physical coordinates. With InternalAction, a track bar's value is also
    ''' written to the RTDataSource.
    ''' </summary>
    Public Class RTFormControlPanelMeter
        Inherits RTSingleValueIndicator
        Private ReadOnly ctl As Control
        Private x, y As Double
        Private posType As Integer = 1
        Public Property InternalAction As Boolean
        Public Property FormControlSize As New Dimension(1, 1)
        Public Sub New(ByVal c As CartesianCoordinates, ByVal ctl As Control, ByVal a As ChartAttribute)
            Coords = c : Me.ctl = ctl : SetChartObjAttributes(a)
            Dim tb = TryCast(ctl, RTControlTrackBar)
            If tb IsNot Nothing Then
                AddHandler tb.ValueChanged, Sub()
                                                If InternalAction AndAlso RTDataSource IsNot Nothing Then RTDataSource.SetCurrentValue(tb.RTValue)
                                            End Sub
            End If
        End Sub
        Public Sub SetLocation(ByVal x As Double, ByVal y As Double, ByVal posType As Integer)
            Me.x = x : Me.y = y : Me.posType = posType
        End Sub
        Friend Overrides Sub Place(ByVal view As ChartView)
            If ctl Is Nothing Then Exit Sub
            Dim sz = view.ClientSize
            Dim p1 = Coords.ToPixel(x, y, sz), p2 = Coords.ToPixel(x + FormControlSize.Width, y + FormControlSize.Height, sz)
            If ctl.Parent IsNot view Then view.Controls.Add(ctl)
            ctl.Bounds = Rectangle.Round(RectangleF.FromLTRB(Math.Min(p1.X, p2.X), Math.Min(p1.Y, p2.Y), Math.Max(p1.X, p2.X), Math.Max(p1.Y, p2.Y)))
        End Sub
        Friend Overrides Sub Detach(ByVal view As ChartView)
            If ctl IsNot Nothing AndAlso ctl.Parent Is view Then view.Controls.Remove(ctl)
        End Sub
    End Class

    ''' <summary>
    ''' A track bar over a real range (minimum, maximum) in steps of smallChange; RTValue is its value.
    ''' A value set by the program is kept exactly until the user moves the bar.
    ''' </summary>
    Public Class RTControlTrackBar
        Inherits TrackBar
        Private ReadOnly rtMin, rtMax, rtStep As Double
        Private rtv As Double
        Private setting As Boolean
        Public Sub New(ByVal min As Double, ByVal max As Double, ByVal stepSize As Double, ByVal bigStep As Double, ByVal tickEvery As Double)
            rtMin = min : rtMax = max : rtStep = If(stepSize > 0, stepSize, 1)
            AutoSize = False
            Minimum = 0
            Maximum = CInt(Math.Round((max - min) / rtStep))
            SmallChange = 1
            LargeChange = Math.Max(1, CInt(Math.Round(bigStep / rtStep)))
            TickFrequency = Math.Max(1, CInt(Math.Round(tickEvery / rtStep)))
            rtv = min
        End Sub
        Public Property RTValue As Double
            Get
                Return rtv
            End Get
            Set(ByVal v As Double)
                rtv = Math.Max(rtMin, Math.Min(rtMax, v))
                setting = True
                Value = CInt(Math.Round((rtv - rtMin) / rtStep))
                setting = False
            End Set
        End Property
        ' Mono's Value setter (a drag, a key) raises ValueChanged without calling OnValueChanged, so
        ' the event itself is handled; this handler, joined first, runs before the callers' ones.
        Private Sub UserMoved(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ValueChanged
            If Not setting Then rtv = rtMin + Value * rtStep
        End Sub
    End Class

End Namespace
