' Stand-in for the QuinnCurtis ChartView control (com.quinncurtis.chart2dnet), not to be had here:
' a UserControl that holds chart objects and draws them, lowest drawing order first.
Namespace com.quinncurtis.chart2dnet

    Public Class ChartView
        Inherits UserControl
        Friend ReadOnly ChartObjects As New List(Of GraphObj)
        Private resizeMode As Integer
        Private resizeMultiplier As Double = 1.0
        Private mouseListener As MoveObj

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Sub AddChartObject(ByVal obj As GraphObj)
            If obj Is Nothing Then Exit Sub
            ChartObjects.Add(obj)
            obj.Place(Me)
        End Sub

        Public Sub DeleteChartObject(ByVal obj As GraphObj)
            If obj Is Nothing Then Exit Sub
            ChartObjects.RemoveAll(Function(o) o Is obj)
            obj.Detach(Me)
        End Sub

        Public Sub UpdateDraw()
            Invalidate()
        End Sub

        Public Function IsDesignMode() As Boolean
            Return DesignMode
        End Function

        ''' <summary>
        ''' The mode is only stored here: nothing in this stub reads it or the resize multiplier, so
        ''' a resize just places each object again, whereas QuinnCurtis uses the resize mode to
        ''' decide how chart objects rescale with the view.
        ''' </summary>
        Public Sub SetResizeMode(ByVal mode As Integer)
            resizeMode = mode
        End Sub

        Public Sub SetResizeMultiplier(ByVal m As Double)
            resizeMultiplier = m
        End Sub

        Public Function GetResizeMultiplier() As Double
            Return resizeMultiplier
        End Function

        Public Sub SetCurrentMouseListener(ByVal listener As MoveObj)
            mouseListener = listener
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For Each o In ChartObjects.OrderBy(Function(c) c.ZOrder).ToList()
                If o.ChartObjEnable <> 0 Then o.Draw(e.Graphics, Me)
            Next
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            For Each o In ChartObjects
                o.Place(Me)
            Next
            MyBase.OnResize(e)
        End Sub

        ' The listener acts before the control's own mouse events are raised, so their handlers
        ' already see the moved object.
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If mouseListener IsNot Nothing Then mouseListener.MouseDown(e.Location)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If mouseListener IsNot Nothing Then mouseListener.MouseMove(e.Location)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If mouseListener IsNot Nothing Then mouseListener.MouseUp()
            MyBase.OnMouseUp(e)
        End Sub
    End Class

End Namespace
