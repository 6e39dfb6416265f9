' Stand-in for System.Windows.Forms.DataVisualization (the .NET Framework chart control). Mono ships
' that assembly, but its Chart throws NotImplementedException (BeginInit, ChartAreas.Add, ...). This
' holds the members Regul5's LinForm uses and draws the line series of the first chart area with its
' axes: indexed X values (string labels) sit at 1, 2, 3 ... and Y runs from Minimum to Maximum.
Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Line = 3
        Column = 10
    End Enum

    Public Enum AxisEnabled
        Auto = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Class Axis
        Public Interval As Double = Double.NaN
        Public Minimum As Double = Double.NaN
        Public Maximum As Double = Double.NaN
        Public Enabled As AxisEnabled = AxisEnabled.Auto
        Friend Area As ChartArea
        Friend IsX As Boolean

        Friend Sub New(ByVal Area As ChartArea, ByVal IsX As Boolean)
            Me.Area = Area
            Me.IsX = IsX
        End Sub

        Friend Function Min() As Double
            If Not Double.IsNaN(Minimum) Then Return Minimum
            If IsX Then Return 0
            Return Math.Min(0, Area.DataMinMax(False))
        End Function

        Friend Function Max() As Double
            If Not Double.IsNaN(Maximum) Then Return Maximum
            If IsX Then Return Area.PointCount() + 1
            Return Math.Max(Min() + 1, Area.DataMinMax(True))
        End Function

        ''' <summary>Pixel position of an axis value inside the chart's plot rectangle.</summary>
        Public Function ValueToPixelPosition(ByVal Value As Double) As Double
            Dim R As Rectangle = Area.PlotRectangle()
            Dim Span As Double = Max() - Min()
            If Span <= 0 Then Span = 1
            If IsX Then Return R.Left + (Value - Min()) / Span * R.Width
            Return R.Bottom - (Value - Min()) / Span * R.Height
        End Function
    End Class

    Public Class ChartArea
        Public Name As String = ""
        Public ReadOnly AxisX As Axis
        Public ReadOnly AxisY As Axis
        Public ReadOnly AxisY2 As Axis
        Friend Owner As Chart

        Public Sub New()
            AxisX = New Axis(Me, True)
            AxisY = New Axis(Me, False)
            AxisY2 = New Axis(Me, False)
        End Sub

        Friend Function MySeries() As IEnumerable(Of Series)
            If Owner Is Nothing Then Return New Series() {}
            Return Owner.Series.Where(Function(s) s.ChartArea = Name OrElse s.ChartArea = "")
        End Function

        Friend Function PointCount() As Integer
            Return MySeries().Select(Function(s) s.Points.Count).DefaultIfEmpty(0).Max()
        End Function

        Friend Function DataMinMax(ByVal Largest As Boolean) As Double
            Dim Values = MySeries().SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0))
            If Not Values.Any() Then Return 0
            Return If(Largest, Values.Max(), Values.Min())
        End Function

        Friend Function PlotRectangle() As Rectangle
            If Owner Is Nothing Then Return Rectangle.Empty
            Dim RightMargin As Integer = If(AxisY2.Enabled = AxisEnabled.True, 45, 15)
            ' The plot rectangle keeps fixed margins (45 pixels left, 10 top, 35 below, 15 or 45
            ' right), whereas the real Chart sizes the plot area from its labels and titles.
            Return New Rectangle(45, 10, Math.Max(1, Owner.Width - 45 - RightMargin), Math.Max(1, Owner.Height - 35))
        End Function
    End Class

    Public Class Legend
        Public Name As String = ""
    End Class

    Public Class DataPoint
        Public XValue As Double
        Public YValues As Double() = {0}
        Public AxisLabel As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>
        ''' One point per Y value. Numeric X values are kept; other X values (strings) become axis
        ''' labels, with the points indexed 1, 2, 3 ...
        ''' </summary>
        Public Sub DataBindXY(ByVal XValue As IEnumerable, ByVal YValue As IEnumerable)
            Dim Xs As List(Of Object) = XValue.Cast(Of Object)().ToList()
            Dim Ys As List(Of Object) = YValue.Cast(Of Object)().ToList()
            Clear()
            For i As Integer = 0 To Ys.Count - 1
                Dim P As New DataPoint
                P.YValues = {Convert.ToDouble(Ys(i))}
                P.XValue = i + 1
                If i < Xs.Count Then
                    If TypeOf Xs(i) Is String Then P.AxisLabel = CStr(Xs(i)) Else P.XValue = Convert.ToDouble(Xs(i))
                End If
                Add(P)
            Next
        End Sub
    End Class

    Public Class Series
        Public Name As String = ""
        Public ChartArea As String = ""
        Public Legend As String = ""
        Public IsVisibleInLegend As Boolean = True
        Public ChartType As SeriesChartType = SeriesChartType.Column
        ''' <summary>
        ''' Each series starts as SteelBlue, whereas the real Series starts with an empty colour and
        ''' takes one from the chart's palette.
        ''' </summary>
        Public Color As Color = Color.SteelBlue
        Public ReadOnly Points As New DataPointCollection
    End Class

    Public Class NamedCollection(Of T)
        Inherits Collection(Of T)
        Private ReadOnly KeyOf As Func(Of T, String)
        Friend Added As Action(Of T)

        Friend Sub New(ByVal KeyOf As Func(Of T, String))
            Me.KeyOf = KeyOf
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal Name As String) As T
            Get
                For Each Element As T In Me
                    If KeyOf(Element) = Name Then Return Element
                Next
                Throw New ArgumentException("Det finns inget element med namnet " & Name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal Index As Integer, ByVal Element As T)
            MyBase.InsertItem(Index, Element)
            If Added IsNot Nothing Then Added(Element)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly ChartAreas As New NamedCollection(Of ChartArea)(Function(a) a.Name)
        Public ReadOnly Legends As New NamedCollection(Of Legend)(Function(l) l.Name)
        Public ReadOnly Series As New NamedCollection(Of Series)(Function(s) s.Name)

        Public Sub New()
            ChartAreas.Added = Sub(a) a.Owner = Me
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
            ResumeLayout()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Only the first chart area is painted, and no legend, whereas the real Chart draws
            ' every chart area and its legends.
            If ChartAreas.Count > 0 Then DrawArea(e.Graphics, ChartAreas(0))
            MyBase.OnPaint(e)
        End Sub

        Private Sub DrawArea(ByVal G As Graphics, ByVal Area As ChartArea)
            Dim R As Rectangle = Area.PlotRectangle()
            Dim Y As Axis = Area.AxisY
            Dim Step_ As Double = If(Double.IsNaN(Y.Interval) OrElse Y.Interval <= 0, (Y.Max() - Y.Min()) / 5, Y.Interval)
            Using GridPen As New Pen(Color.LightGray), TextBrush As New SolidBrush(ForeColor)
                If Step_ > 0 Then
                    Dim V As Double = Y.Min()
                    Do While V <= Y.Max() + Step_ / 1000
                        Dim Py As Single = CSng(Y.ValueToPixelPosition(V))
                        G.DrawLine(GridPen, R.Left, Py, R.Right, Py)
                        G.DrawString(V.ToString("0.##"), Font, TextBrush, 2, Py - Font.Height / 2)
                        If Area.AxisY2.Enabled = AxisEnabled.True Then G.DrawString(V.ToString("0.##"), Font, TextBrush, R.Right + 3, Py - Font.Height / 2)
                        V += Step_
                    Loop
                End If
                G.DrawRectangle(Pens.Black, R)
                For Each S As Series In Area.MySeries()
                    Dim Pts As PointF() = S.Points.Select(Function(p) New PointF(CSng(Area.AxisX.ValueToPixelPosition(p.XValue)), CSng(Y.ValueToPixelPosition(p.YValues(0))))).ToArray()
                    For i As Integer = 0 To S.Points.Count - 1
                        G.DrawString(S.Points(i).AxisLabel, Font, TextBrush, Pts(i).X - 8, R.Bottom + 3)
                    Next
                    Using SeriesPen As New Pen(S.Color, 2)
                        ' Only Line series get a connecting line here; a Column series is shown as
                        ' dots alone, where the real Chart draws bars. Every series gets black
                        ' 4-pixel dots, which a real Line series shows only when a marker style is
                        ' set.
                        If S.ChartType = SeriesChartType.Line AndAlso Pts.Length > 1 Then G.DrawLines(SeriesPen, Pts)
                        For Each P As PointF In Pts
                            G.FillEllipse(Brushes.Black, P.X - 2, P.Y - 2, 4, 4)
                        Next
                    End Using
                Next
            End Using
        End Sub
    End Class

End Namespace
