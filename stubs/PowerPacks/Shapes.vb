' Stand-in for Microsoft.VisualBasic.PowerPacks (the line and shape controls; not to be had here).
' Only the members Regul5's forms call, written from those callers: a ShapeContainer control that
' holds and draws RectangleShape, OvalShape and LineShape objects and passes clicks on to them.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Only two fill styles exist in this stub, and only Solid draws a fill; the library's
    ''' FillStyle also has hatch patterns (Horizontal, Vertical, Cross and others).
    ''' </summary>
    Public Enum FillStyle
        Transparent = 0
        Solid = 1
    End Enum

    ''' <summary>A control laid over its parent that draws the shapes in Shapes; index 0 is on top.</summary>
    Public Class ShapeContainer
        Inherits Control

        Private ReadOnly m_Shapes As ShapeCollection

        Public Sub New()
            m_Shapes = New ShapeCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.Transparent
            Dock = DockStyle.Fill
        End Sub

        Public ReadOnly Property Shapes As ShapeCollection
            Get
                Return m_Shapes
            End Get
        End Property

        ' The container is laid over the whole form, so it belongs behind the form's other controls.
        ' Mono stacks the windows as their handles are made (a control whose handle came early ends
        ' up below), so once they are all made the others are stacked again in front, in their order.
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            BeginInvoke(New MethodInvoker(AddressOf StackBehind))
        End Sub

        Private Sub StackBehind()
            If Parent Is Nothing Then Exit Sub
            For Each c As Control In Parent.Controls.Cast(Of Control)().Reverse().ToArray()
                If c IsNot Me Then c.BringToFront()
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For i As Integer = m_Shapes.Count - 1 To 0 Step -1
                If m_Shapes(i).Visible Then m_Shapes(i).Draw(e.Graphics)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each s As Shape In m_Shapes
                If s.Visible AndAlso s.HitTest(e.Location) Then
                    s.RaiseClick()
                    Exit For
                End If
            Next
        End Sub
    End Class

    Public Class ShapeCollection
        Inherits System.Collections.ObjectModel.Collection(Of Shape)

        Private ReadOnly m_Owner As ShapeContainer

        Friend Sub New(ByVal owner As ShapeContainer)
            m_Owner = owner
        End Sub

        Public Sub AddRange(ByVal shapes As Shape())
            For Each s As Shape In shapes
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Shape)
            MyBase.InsertItem(index, item)
            item.Parent = m_Owner
            m_Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            m_Owner.Invalidate()
        End Sub
    End Class

    Public MustInherit Class Shape
        Inherits System.ComponentModel.Component

        Private m_Visible As Boolean = True
        Private m_BorderColor As Color = SystemColors.WindowText

        Public Event Click As EventHandler

        Public Property Name As String
        Public Property Parent As ShapeContainer

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
                Changed()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                m_BorderColor = value
                Changed()
            End Set
        End Property

        ''' <summary>Puts the shape on top of the others in its container.</summary>
        Public Sub BringToFront()
            If Parent Is Nothing Then Return
            Dim p As ShapeContainer = Parent
            If p.Shapes.IndexOf(Me) = 0 Then Return
            p.Shapes.Remove(Me)
            p.Shapes.Insert(0, Me)
        End Sub

        Protected Sub Changed()
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub

        Friend Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Every shape in this stub draws its border with a one-pixel solid pen; the library's
        ''' shapes also have BorderWidth and BorderStyle, which change that border.
        ''' </summary>
        Friend MustOverride Sub Draw(ByVal g As Graphics)
        Friend MustOverride Function HitTest(ByVal p As Point) As Boolean
    End Class

    ''' <summary>A shape with a bounding rectangle, a fill and a border.</summary>
    Public MustInherit Class SimpleShape
        Inherits Shape

        Private m_Bounds As New Rectangle(0, 0, 75, 23)
        Private m_FillColor As Color = Color.Black
        Private m_FillStyle As FillStyle = FillStyle.Transparent

        ''' <summary>
        ''' This stub only stores BackColor, and no Draw method uses it; in the library a shape
        ''' whose BackStyle is Opaque is filled with BackColor.
        ''' </summary>
        Public Property BackColor As Color = SystemColors.Control

        Public Property FillColor As Color
            Get
                Return m_FillColor
            End Get
            Set(ByVal value As Color)
                m_FillColor = value
                Changed()
            End Set
        End Property

        Public Property FillStyle As FillStyle
            Get
                Return m_FillStyle
            End Get
            Set(ByVal value As FillStyle)
                m_FillStyle = value
                Changed()
            End Set
        End Property

        Public Property Location As Point
            Get
                Return m_Bounds.Location
            End Get
            Set(ByVal value As Point)
                m_Bounds.Location = value
                Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return m_Bounds.Size
            End Get
            Set(ByVal value As Size)
                m_Bounds.Size = value
                Changed()
            End Set
        End Property

        Public Property Left As Integer
            Get
                Return m_Bounds.X
            End Get
            Set(ByVal value As Integer)
                m_Bounds.X = value
                Changed()
            End Set
        End Property

        Public Property Top As Integer
            Get
                Return m_Bounds.Y
            End Get
            Set(ByVal value As Integer)
                m_Bounds.Y = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return m_Bounds.Width
            End Get
            Set(ByVal value As Integer)
                m_Bounds.Width = value
                Changed()
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return m_Bounds.Height
            End Get
            Set(ByVal value As Integer)
                m_Bounds.Height = value
                Changed()
            End Set
        End Property

        Protected ReadOnly Property Bounds As Rectangle
            Get
                Return m_Bounds
            End Get
        End Property
    End Class

    Public Class RectangleShape
        Inherits SimpleShape

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If FillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(FillColor)
                    g.FillRectangle(b, Bounds)
                End Using
            End If
            Using p As New Pen(BorderColor)
                g.DrawRectangle(p, Bounds)
            End Using
        End Sub

        Friend Overrides Function HitTest(ByVal p As Point) As Boolean
            Return Rectangle.Inflate(Bounds, 1, 1).Contains(p)
        End Function
    End Class

    Public Class OvalShape
        Inherits SimpleShape

        Friend Overrides Sub Draw(ByVal g As Graphics)
            If FillStyle = FillStyle.Solid Then
                Using b As New SolidBrush(FillColor)
                    g.FillEllipse(b, Bounds)
                End Using
            End If
            Using p As New Pen(BorderColor)
                g.DrawEllipse(p, Bounds)
            End Using
        End Sub

        Friend Overrides Function HitTest(ByVal p As Point) As Boolean
            Dim r As Rectangle = Bounds
            If r.Width <= 0 OrElse r.Height <= 0 Then Return False
            Dim dx As Double = (p.X - (r.X + r.Width / 2.0)) / (r.Width / 2.0)
            Dim dy As Double = (p.Y - (r.Y + r.Height / 2.0)) / (r.Height / 2.0)
            Return dx * dx + dy * dy <= 1.0
        End Function
    End Class

    ''' <summary>A straight line from (X1, Y1) to (X2, Y2).</summary>
    Public Class LineShape
        Inherits Shape

        Private m_X1, m_Y1, m_X2, m_Y2 As Integer

        Public Property X1 As Integer
            Get
                Return m_X1
            End Get
            Set(ByVal value As Integer)
                m_X1 = value
                Changed()
            End Set
        End Property

        Public Property Y1 As Integer
            Get
                Return m_Y1
            End Get
            Set(ByVal value As Integer)
                m_Y1 = value
                Changed()
            End Set
        End Property

        Public Property X2 As Integer
            Get
                Return m_X2
            End Get
            Set(ByVal value As Integer)
                m_X2 = value
                Changed()
            End Set
        End Property

        Public Property Y2 As Integer
            Get
                Return m_Y2
            End Get
            Set(ByVal value As Integer)
                m_Y2 = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub Draw(ByVal g As Graphics)
            Using p As New Pen(BorderColor)
                g.DrawLine(p, m_X1, m_Y1, m_X2, m_Y2)
            End Using
        End Sub

        Friend Overrides Function HitTest(ByVal p As Point) As Boolean
            Dim dx As Double = m_X2 - m_X1, dy As Double = m_Y2 - m_Y1
            Dim len2 As Double = dx * dx + dy * dy
            Dim t As Double = 0
            If len2 > 0 Then t = Math.Max(0, Math.Min(1, ((p.X - m_X1) * dx + (p.Y - m_Y1) * dy) / len2))
            Dim ex As Double = m_X1 + t * dx - p.X, ey As Double = m_Y1 + t * dy - p.Y
            Return ex * ex + ey * ey <= 9
        End Function
    End Class
End Namespace
