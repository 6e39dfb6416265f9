' Stand-in for the QuinnCurtis chart library com.quinncurtis.chart2dnet (not to be had here):
' coordinates, attributes, axes, labels, grids, backgrounds, texts and line plots, with only the
' members Regul5 calls, written from its callers. ChartView (the host control) is in ChartView.vb.
Namespace com.quinncurtis.chart2dnet

    ''' <summary>Root of the chart objects; holds the axis-type constants.</summary>
    Public Class ChartObj
        Public Const X_AXIS As Integer = 0
        Public Const Y_AXIS As Integer = 1
    End Class

    Public Class ChartSupport
        Private Shared ReadOnly rnd As New Random()
        Public Shared Function GetRandomDouble() As Double
            Return rnd.NextDouble()
        End Function
    End Class

    Public Class Point2D
        Public Property X As Double
        Public Property Y As Double
        Public Sub New(ByVal x As Double, ByVal y As Double)
            Me.X = x : Me.Y = y
        End Sub
    End Class

    Public Class Rectangle2D
        Public Property X As Double
        Public Property Y As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Sub New(ByVal x As Double, ByVal y As Double, ByVal w As Double, ByVal h As Double)
            Me.X = x : Me.Y = y : Width = w : Height = h
        End Sub
    End Class

    Public Class Dimension
        Public Property Width As Double
        Public Property Height As Double
        Public Sub New(ByVal w As Double, ByVal h As Double)
            Width = w : Height = h
        End Sub
    End Class

    ''' <summary>Line colour, width and dash style, and a fill colour.</summary>
    Public Class ChartAttribute
        Friend LineColor As Color, LineWidth As Double, LineStyle As DashStyle, FillColor As Color
        Public Sub New(ByVal c As Color, ByVal w As Double, ByVal s As DashStyle)
            Me.New(c, w, s, c)
        End Sub
        Public Sub New(ByVal c As Color, ByVal w As Double, ByVal s As DashStyle, ByVal fill As Color)
            SetLineAttributes(c, w, s) : FillColor = fill
        End Sub
        Public Sub SetLineAttributes(ByVal c As Color, ByVal w As Double, ByVal s As DashStyle)
            LineColor = c : LineWidth = w : LineStyle = s
        End Sub
        Friend Function Clone() As ChartAttribute
            Return New ChartAttribute(LineColor, LineWidth, LineStyle, FillColor)
        End Function
        Friend Function MakePen() As Pen
            Dim p As New Pen(LineColor, CSng(Math.Max(LineWidth, 0)))
            If LineStyle <> DashStyle.Custom Then p.DashStyle = LineStyle
            Return p
        End Function
    End Class

    ''' <summary>
    ''' Maps physical (scale) coordinates onto the plot area, a rectangle given by its diagonal in
    ''' fractions of the view (0,0 top left, 1,1 bottom right). Y grows upward.
    ''' </summary>
    Public Class CartesianCoordinates
        Public Property ScaleStartX As Double
        Public Property ScaleStartY As Double
        Public Property ScaleStopX As Double = 1
        Public Property ScaleStopY As Double = 1
        Private bx1 As Double = 0.1, by1 As Double = 0.1, bx2 As Double = 0.9, by2 As Double = 0.9
        Public Sub New()
        End Sub
        Public Sub New(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
            ScaleStartX = x1 : ScaleStartY = y1 : ScaleStopX = x2 : ScaleStopY = y2
        End Sub
        Public Sub SetGraphBorderDiagonal(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
            bx1 = x1 : by1 = y1 : bx2 = x2 : by2 = y2
        End Sub
        Public Function GetPlotRect() As Rectangle2D
            Return New Rectangle2D(bx1, by1, bx2 - bx1, by2 - by1)
        End Function
        Friend Function PlotRect(ByVal sz As Size) As RectangleF
            Return RectangleF.FromLTRB(CSng(bx1 * sz.Width), CSng(by1 * sz.Height), CSng(bx2 * sz.Width), CSng(by2 * sz.Height))
        End Function
        Friend Function ToPixel(ByVal x As Double, ByVal y As Double, ByVal sz As Size) As PointF
            Dim r = PlotRect(sz)
            Return New PointF(Lim(r.Left + (x - ScaleStartX) / Span(ScaleStartX, ScaleStopX) * r.Width),
                              Lim(r.Bottom - (y - ScaleStartY) / Span(ScaleStartY, ScaleStopY) * r.Height))
        End Function
        Friend Function ToPhysical(ByVal p As Point, ByVal sz As Size) As Point2D
            Dim r = PlotRect(sz)
            Return New Point2D(ScaleStartX + (p.X - r.Left) / Math.Max(r.Width, 1) * Span(ScaleStartX, ScaleStopX),
                               ScaleStartY + (r.Bottom - p.Y) / Math.Max(r.Height, 1) * Span(ScaleStartY, ScaleStopY))
        End Function
        Private Shared Function Span(ByVal a As Double, ByVal b As Double) As Double
            Return If(b = a, 1.0, b - a)
        End Function
        Private Shared Function Lim(ByVal v As Double) As Single
            If Double.IsNaN(v) Then Return 0
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, v)))
        End Function
    End Class

    ''' <summary>Base of everything a ChartView draws: coordinates, attribute, enable flag, drawing order.</summary>
    Public Class GraphObj
        Inherits ChartObj
        Friend Coords As CartesianCoordinates
        Friend Attrib As New ChartAttribute(Color.Black, 1, DashStyle.Solid)
        Friend ZOrder As Integer = 5
        Public Property ChartObjEnable As Integer = 1
        Public Sub SetChartObjEnable(ByVal onOff As Integer)
            ChartObjEnable = onOff
        End Sub
        Public Sub SetChartObjAttributes(ByVal a As ChartAttribute)
            Attrib = a.Clone()
        End Sub
        Public Sub SetColor(ByVal c As Color)
            Attrib.LineColor = c
        End Sub
        Public Property LineColor As Color
            Get
                Return Attrib.LineColor
            End Get
            Set(ByVal value As Color)
                Attrib.LineColor = value
            End Set
        End Property
        Public Property LineWidth As Double
            Get
                Return Attrib.LineWidth
            End Get
            Set(ByVal value As Double)
                Attrib.LineWidth = value
            End Set
        End Property
        Public Sub SetLineWidth(ByVal w As Double)
            Attrib.LineWidth = w
        End Sub
        Public Sub SetLineStyle(ByVal s As DashStyle)
            Attrib.LineStyle = s
        End Sub
        Friend Overridable Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
        End Sub
        ''' <summary>Called when the object joins a view and when the view is resized.</summary>
        Friend Overridable Sub Place(ByVal view As ChartView)
        End Sub
        Friend Overridable Sub Detach(ByVal view As ChartView)
        End Sub
        Friend Shared Sub DrawPolyline(ByVal g As Graphics, ByVal a As ChartAttribute, ByVal pts As List(Of PointF), ByVal clip As RectangleF)
            If pts.Count < 2 Then Exit Sub
            Dim st = g.Save()
            g.SetClip(clip)
            Using p = a.MakePen()
                g.DrawLines(p, pts.ToArray())
            End Using
            g.Restore(st)
        End Sub
        Friend Shared Sub DrawText(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal c As Color, ByVal at As PointF,
                                   ByVal xJust As Integer, ByVal yJust As Integer, ByVal angle As Double)
            ' xJust 0/1/2 = left/centre/right of the anchor; yJust 0/1/2 = text above/centred/below it.
            If String.IsNullOrEmpty(s) Then Exit Sub
            Dim sz = g.MeasureString(s, f)
            Dim st = g.Save()
            g.TranslateTransform(at.X, at.Y)
            g.RotateTransform(CSng(-angle))
            Using b As New SolidBrush(c)
                g.DrawString(s, f, b, -sz.Width * Math.Min(Math.Max(xJust, 0), 2) / 2.0F, -sz.Height * (2 - Math.Min(Math.Max(yJust, 0), 2)) / 2.0F)
            End Using
            g.Restore(st)
        End Sub
    End Class

    ''' <summary>Type 0 fills the whole view, type 1 the plot area of its coordinates.</summary>
    Public Class Background
        Inherits GraphObj
        Private ReadOnly bgType As Integer
        Public Sub New()
            ZOrder = 0
        End Sub
        Public Sub New(ByVal c As CartesianCoordinates, ByVal bgType As Integer, ByVal col As Color)
            Coords = c : Me.bgType = bgType : Attrib.FillColor = col : ZOrder = bgType
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            If Coords Is Nothing OrElse Attrib.FillColor.A = 0 Then Exit Sub
            Using b As New SolidBrush(Attrib.FillColor)
                If bgType = 0 Then g.FillRectangle(b, view.ClientRectangle) Else g.FillRectangle(b, Coords.PlotRect(view.ClientSize))
            End Using
        End Sub
    End Class

    ''' <summary>A straight axis from AxisMin to AxisMax, crossing the other direction at AxisIntercept.</summary>
    Public Class LinearAxis
        Inherits GraphObj
        Friend ReadOnly AxisType As Integer
        Public Property AxisMin As Double
        Public Property AxisMax As Double
        Public Property AxisIntercept As Double
        Public Property AxisTickDir As Integer = 1       ' 1 = ticks toward the plot centre, 2 = away from it
        Public Property AxisTickSpace As Double
        Public Property AxisMinorTicksPerMajor As Integer = 1
        Public Sub New(ByVal c As CartesianCoordinates, ByVal axisType As Integer)
            Coords = c : Me.AxisType = axisType
            CalcAutoAxis()
            AxisIntercept = If(axisType = X_AXIS, c.ScaleStartY, c.ScaleStartX)
        End Sub
        Public Sub SetAxisTickSpace(ByVal v As Double)
            AxisTickSpace = v
        End Sub
        Public Sub SetAxisMinorTicksPerMajor(ByVal n As Integer)
            AxisMinorTicksPerMajor = n
        End Sub
        Public Function GetAxisIntercept() As Double
            Return AxisIntercept
        End Function
        ''' <summary>Takes the axis ends from the coordinates' scale and picks a round tick spacing.</summary>
        Public Sub CalcAutoAxis()
            If AxisType = X_AXIS Then
                AxisMin = Coords.ScaleStartX : AxisMax = Coords.ScaleStopX
            Else
                AxisMin = Coords.ScaleStartY : AxisMax = Coords.ScaleStopY
            End If
            AxisTickSpace = NiceStep(Math.Abs(AxisMax - AxisMin))
        End Sub
        Friend Shared Function NiceStep(ByVal range As Double) As Double
            If range <= 0 OrElse Double.IsNaN(range) OrElse Double.IsInfinity(range) Then Return 1
            Dim e = Math.Pow(10, Math.Floor(Math.Log10(range / 10))), f = range / 10 / e
            Return e * If(f < 1.5, 1, If(f < 3, 2, If(f < 7, 5, 10)))
        End Function
        Friend Function MajorSpace() As Double
            Dim r = Math.Abs(AxisMax - AxisMin)
            Return If(AxisTickSpace <= 0 OrElse r / AxisTickSpace > 200, NiceStep(r), AxisTickSpace)
        End Function
        Friend Function TickValues(ByVal minor As Boolean) As List(Of Double)
            Dim stp = MajorSpace(), res As New List(Of Double)
            If minor Then
                If AxisMinorTicksPerMajor <= 1 Then Return res
                stp /= AxisMinorTicksPerMajor
            End If
            Dim lo = Math.Min(AxisMin, AxisMax), hi = Math.Max(AxisMin, AxisMax)
            For k = Math.Ceiling(lo / stp - 0.000000001) To Math.Floor(hi / stp + 0.000000001)
                res.Add(k * stp)
                If res.Count > 2000 Then Exit For
            Next
            Return res
        End Function
        ''' <summary>Pixel position of value v on this axis.</summary>
        Friend Function PixelAt(ByVal v As Double, ByVal sz As Size) As PointF
            Return If(AxisType = X_AXIS, Coords.ToPixel(v, AxisIntercept, sz), Coords.ToPixel(AxisIntercept, v, sz))
        End Function
        ''' <summary>+1 when the plot centre lies on the positive pixel side of the axis line.</summary>
        Friend Function InwardSign(ByVal sz As Size) As Integer
            Dim r = Coords.PlotRect(sz), p = PixelAt(AxisMin, sz)
            If AxisType = X_AXIS Then Return If(p.Y < r.Top + r.Height / 2, 1, -1)
            Return If(p.X < r.Left + r.Width / 2, 1, -1)
        End Function
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize
            Dim d = InwardSign(sz) * If(AxisTickDir = 2, -1, 1)
            Using p = Attrib.MakePen()
                g.DrawLine(p, PixelAt(AxisMin, sz), PixelAt(AxisMax, sz))
                For Each minor In {False, True}
                    Dim len = If(minor, 3, 6) * d
                    For Each v In TickValues(minor)
                        Dim q = PixelAt(v, sz)
                        If AxisType = X_AXIS Then g.DrawLine(p, q.X, q.Y, q.X, q.Y + len) Else g.DrawLine(p, q.X, q.Y, q.X + len, q.Y)
                    Next
                Next
            End Using
        End Sub
    End Class

    ''' <summary>Numbers at the major ticks of an axis.</summary>
    Public Class NumericAxisLabels
        Inherits GraphObj
        Private ReadOnly axis As LinearAxis
        Private decimals As Integer = -1
        Private labelFormat, labelEnds As Integer
        Public Property TextFont As Font = New Font("Microsoft Sans Serif", 8)
        Public Property ResizeMultiplier As Double = 1.0
        Public Sub New(ByVal axis As LinearAxis)
            Me.axis = axis : Coords = axis.Coords : ZOrder = 6
        End Sub
        Public Sub SetAxisLabels(ByVal f As Font, ByVal v1 As Double, ByVal v2 As Integer, ByVal v3 As Integer, ByVal v4 As Integer, ByVal c As Color)
            TextFont = f : SetColor(c)
        End Sub
        Public Sub SetAxisLabelsFormat(ByVal fmt As Integer)
            labelFormat = fmt
        End Sub
        Public Sub SetAxisLabelsDecimalPos(ByVal n As Integer)
            decimals = n
        End Sub
        Public Sub SetAxisLabelsEnds(ByVal n As Integer)
            labelEnds = n
        End Sub
        Public Sub SetResizeMultiplier(ByVal m As Double)
            ResizeMultiplier = m
        End Sub
        ''' <summary>Chooses the decimals from the axis' tick spacing.</summary>
        Public Sub CalcAutoAxisLabels()
            decimals = CInt(Math.Max(0, -Math.Floor(Math.Log10(axis.MajorSpace()) + 0.000000001)))
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize, inward = axis.InwardSign(sz)
            Dim dec = If(decimals >= 0, decimals, CInt(Math.Max(0, -Math.Floor(Math.Log10(axis.MajorSpace()) + 0.000000001))))
            Dim last = RectangleF.Empty
            For Each v In axis.TickValues(False)
                Dim q = axis.PixelAt(v, sz), s = v.ToString("F" & Math.Min(dec, 15)), at As PointF, xj, yj As Integer
                If axis.AxisType = ChartObj.X_AXIS Then
                    at = New PointF(q.X, q.Y - 4 * inward) : xj = 1 : yj = If(inward > 0, 0, 2)
                Else
                    at = New PointF(q.X - 4 * inward, q.Y) : xj = If(inward > 0, 2, 0) : yj = 1
                End If
                ' A label that would overlap the previous one is left out.
                Dim m = g.MeasureString(s, TextFont)
                Dim r As New RectangleF(at.X - m.Width * xj / 2, at.Y - m.Height * (2 - yj) / 2, m.Width, m.Height)
                If Not last.IsEmpty AndAlso r.IntersectsWith(last) Then Continue For
                last = r
                DrawText(g, s, TextFont, LineColor, at, xj, yj, 0)
            Next
        End Sub
    End Class

    ''' <summary>Grid lines at the ticks of one axis (gridAxis X_AXIS or Y_AXIS) across the other axis' range.</summary>
    Public Class Grid
        Inherits GraphObj
        Private ReadOnly xAxis, yAxis As LinearAxis
        Private ReadOnly gridAxis As Integer
        Private gridType As Integer
        Public Sub New(ByVal xAxis As LinearAxis, ByVal yAxis As LinearAxis, ByVal gridAxis As Integer, ByVal gridType As Integer)
            Me.xAxis = xAxis : Me.yAxis = yAxis : Me.gridAxis = gridAxis : Me.gridType = gridType : ZOrder = 2
        End Sub
        ''' <summary>Type 1 adds lines at the minor ticks; other types draw the major ticks only.</summary>
        Public Sub SetGridType(ByVal t As Integer)
            gridType = t
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize
            Dim ax = If(gridAxis = X_AXIS, xAxis, yAxis), other = If(gridAxis = X_AXIS, yAxis, xAxis)
            Using p = Attrib.MakePen()
                For Each minor In {False, True}
                    If minor AndAlso gridType <> 1 Then Exit For
                    For Each v In ax.TickValues(minor)
                        If gridAxis = X_AXIS Then
                            g.DrawLine(p, ax.Coords.ToPixel(v, other.AxisMin, sz), ax.Coords.ToPixel(v, other.AxisMax, sz))
                        Else
                            g.DrawLine(p, ax.Coords.ToPixel(other.AxisMin, v, sz), ax.Coords.ToPixel(other.AxisMax, v, sz))
                        End If
                    Next
                Next
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A text at a location: position type 1 = physical coordinates, 2 = fractions of the plot
    ''' area, 3 = fractions of the whole view. Nudge is in pixels, rotation in degrees.
    ''' </summary>
    Public Class ChartText
        Inherits GraphObj
        Private text As String
        Private x, y, angle As Double
        Private posType As Integer
        Public Property XJust As Integer
        Public Property YJust As Integer
        Public Property TextFont As Font = New Font("Microsoft Sans Serif", 10)
        Public Property TextNudge As New Point2D(0, 0)
        Public Sub New()
            ZOrder = 7
        End Sub
        Public Sub New(ByVal c As CartesianCoordinates, ByVal f As Font, ByVal s As String, ByVal x As Double, ByVal y As Double, ByVal posType As Integer)
            Me.New(c, f, s, x, y, posType, 0, 0, 0)
        End Sub
        Public Sub New(ByVal c As CartesianCoordinates, ByVal f As Font, ByVal s As String, ByVal x As Double, ByVal y As Double,
                       ByVal posType As Integer, ByVal xJust As Integer, ByVal yJust As Integer, ByVal rotation As Double)
            Coords = c : TextFont = f : text = s : Me.x = x : Me.y = y : Me.posType = posType
            Me.XJust = xJust : Me.YJust = yJust : angle = rotation : ZOrder = 7
        End Sub
        Public Sub SetTextString(ByVal s As String)
            text = s
        End Sub
        Public Sub SetLocation(ByVal x As Double, ByVal y As Double)
            Me.x = x : Me.y = y
        End Sub
        Public Sub SetPositionType(ByVal t As Integer)
            posType = t
        End Sub
        Public Sub SetTextNudge(ByVal dx As Double, ByVal dy As Double)
            TextNudge = New Point2D(dx, dy)
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            Dim sz = view.ClientSize, at As PointF
            Select Case posType
                Case 1 : at = Coords.ToPixel(x, y, sz)
                Case 2
                    Dim r = Coords.PlotRect(sz)
                    at = New PointF(CSng(r.Left + x * r.Width), CSng(r.Top + y * r.Height))
                Case Else : at = New PointF(CSng(x * sz.Width), CSng(y * sz.Height))
            End Select
            at = New PointF(CSng(at.X + TextNudge.X), CSng(at.Y + TextNudge.Y))
            DrawText(g, text, TextFont, LineColor, at, XJust, YJust, angle)
        End Sub
    End Class

    Public Class ChartShape
        Inherits GraphObj
    End Class

    Public Class SimpleDataset
        Friend Name As String
        Friend XData(), YData() As Double
        Public Sub New(ByVal name As String, ByVal x() As Double, ByVal y() As Double)
            Me.Name = name : SetXData(x) : SetYData(y)
        End Sub
        Public Sub SetXData(ByVal x() As Double)
            XData = CType(x.Clone(), Double())
        End Sub
        Public Sub SetYData(ByVal y() As Double)
            YData = CType(y.Clone(), Double())
        End Sub
    End Class

    Public Class SimplePlot
        Inherits GraphObj
        Friend Dataset As SimpleDataset
        Private fastClipMode As Integer
        Public Sub SetFastClipMode(ByVal m As Integer)
            fastClipMode = m
        End Sub
    End Class

    ''' <summary>The dataset's points joined by lines, clipped to the plot area.</summary>
    Public Class SimpleLinePlot
        Inherits SimplePlot
        Public Sub New(ByVal c As CartesianCoordinates, ByVal ds As SimpleDataset, ByVal a As ChartAttribute)
            Coords = c : Dataset = ds : SetChartObjAttributes(a)
        End Sub
        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal view As ChartView)
            If Dataset Is Nothing Then Exit Sub
            Dim pts As New List(Of PointF)
            For i = 0 To Math.Min(Dataset.XData.Length, Dataset.YData.Length) - 1
                pts.Add(Coords.ToPixel(Dataset.XData(i), Dataset.YData(i), view.ClientSize))
            Next
            DrawPolyline(g, Attrib, pts, Coords.PlotRect(view.ClientSize))
        End Sub
    End Class

    ''' <summary>Mouse listener that drags the axes of a view (rulers, scooter) along their crossing direction.</summary>
    Public Class MoveObj
        Private ReadOnly view As ChartView
        Private enabled As Boolean
        Private filter As String
        Private grabbed As LinearAxis
        Public Sub New(ByVal view As ChartView)
            Me.view = view
        End Sub
        Public Sub SetEnable(ByVal onOff As Boolean)
            enabled = onOff
        End Sub
        Public Sub SetMoveObjectFilter(ByVal typeName As String)
            filter = typeName
        End Sub
        Friend Sub MouseDown(ByVal p As Point)
            grabbed = Nothing
            If Not enabled Then Exit Sub
            Dim sz = view.ClientSize
            For Each ax In view.ChartObjects.OfType(Of LinearAxis)().Reverse()
                If ax.ChartObjEnable = 0 Then Continue For
                Dim a = ax.PixelAt(ax.AxisMin, sz), b = ax.PixelAt(ax.AxisMax, sz)
                Dim near = If(ax.AxisType = ChartObj.X_AXIS,
                              Math.Abs(p.Y - a.Y) <= 4 AndAlso p.X >= Math.Min(a.X, b.X) AndAlso p.X <= Math.Max(a.X, b.X),
                              Math.Abs(p.X - a.X) <= 4 AndAlso p.Y >= Math.Min(a.Y, b.Y) AndAlso p.Y <= Math.Max(a.Y, b.Y))
                If near Then grabbed = ax : Exit For
            Next
        End Sub
        Friend Sub MouseMove(ByVal p As Point)
            If grabbed Is Nothing Then Exit Sub
            Dim q = grabbed.Coords.ToPhysical(p, view.ClientSize)
            grabbed.AxisIntercept = If(grabbed.AxisType = ChartObj.X_AXIS, q.Y, q.X)
            view.UpdateDraw()
        End Sub
        Friend Sub MouseUp()
            grabbed = Nothing
        End Sub
    End Class

End Namespace
