' Stand-in for Softgroup.NetResize (a resize component for forms; not to be had here).
' Only the members Regul5's forms call, written from those callers: a component put on a form with
' ParentControl = Me that, whenever the form is resized, scales the bounds and fonts of the form's
' controls in proportion to the form's size at start. License only keeps the values it is given.
Namespace Softgroup.NetResize

    Public NotInheritable Class License
        Private Sub New()
        End Sub
        Public Shared Property LicenseName As String
        Public Shared Property LicenseUser As String
        Public Shared Property LicenseKey As String
    End Class

    Public Class NetResize
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize

        Private m_Parent As Control
        Private m_Initializing As Boolean
        Private m_BaseSize As Size
        ' The bounds each control had when the parent had m_BaseSize.
        Private ReadOnly m_Base As New Dictionary(Of Control, Rectangle)
        ' The font size each control had then; fonts follow the smaller of the two scales, so text keeps within its control.
        Private ReadOnly m_BaseFont As New Dictionary(Of Control, Single)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ParentControl As Control
            Get
                Return m_Parent
            End Get
            Set(ByVal value As Control)
                If m_Parent IsNot Nothing Then
                    RemoveHandler m_Parent.Resize, AddressOf Parent_Resize
                    RemoveHandler m_Parent.HandleCreated, AddressOf Parent_HandleCreated
                End If
                m_Parent = value
                m_Base.Clear()
                m_BaseFont.Clear()
                If m_Parent IsNot Nothing Then
                    AddHandler m_Parent.Resize, AddressOf Parent_Resize
                    AddHandler m_Parent.HandleCreated, AddressOf Parent_HandleCreated
                    If Not m_Initializing Then TakeBase()
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            m_Initializing = True
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            m_Initializing = False
            ' The designer's layout: the controls' bounds and the parent's size, both as the designer set them.
            If m_Parent IsNot Nothing Then TakeBase()
        End Sub

        ''' <summary>Takes in controls added since the start and lays all out again for the current size.</summary>
        Public Sub Refresh()
            If m_Parent Is Nothing Then Return
            If m_Base.Count = 0 Then
                TakeBase()
                Return
            End If
            AddNew(m_Parent)
            Rescale()
        End Sub

        ' The layout as it stands now is the one that later sizes are scaled from.
        Private Sub TakeBase()
            m_Base.Clear()
            m_BaseFont.Clear()
            m_BaseSize = m_Parent.ClientSize
            AddNew(m_Parent)
        End Sub

        Private Sub AddNew(ByVal c As Control)
            Dim sx As Double = ScaleX(), sy As Double = ScaleY()
            For Each child As Control In c.Controls
                If Not m_Base.ContainsKey(child) Then
                    Dim b As Rectangle = child.Bounds
                    m_Base(child) = New Rectangle(CInt(b.X / sx), CInt(b.Y / sy), CInt(b.Width / sx), CInt(b.Height / sy))
                    m_BaseFont(child) = CSng(child.Font.Size / Math.Min(sx, sy))
                End If
                If HoldsLayout(child) Then AddNew(child)
            Next
        End Sub

        Private Function ScaleX() As Double
            If m_BaseSize.Width <= 0 OrElse m_Parent.ClientSize.Width <= 0 Then Return 1
            Return m_Parent.ClientSize.Width / m_BaseSize.Width
        End Function

        Private Function ScaleY() As Double
            If m_BaseSize.Height <= 0 OrElse m_Parent.ClientSize.Height <= 0 Then Return 1
            Return m_Parent.ClientSize.Height / m_BaseSize.Height
        End Function

        ' The parent's window is made before it loads: its size now (after its own font scaling, which
        ' under Mono need not keep the designer's proportions) is the first one the controls are laid out for.
        Private Sub Parent_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
            If m_Base.Count > 0 Then Rescale()
        End Sub

        Private Sub Parent_Resize(ByVal sender As Object, ByVal e As EventArgs)
            ' Before the parent has its window its own font scaling (Mono: at the end of InitializeComponent)
            ' moves the controls as well; they are laid out once, when the window is made.
            If m_Initializing OrElse m_Base.Count = 0 OrElse Not m_Parent.IsHandleCreated Then Return
            If TypeOf m_Parent Is Form AndAlso CType(m_Parent, Form).WindowState = FormWindowState.Minimized Then Return
            Rescale()
        End Sub

        Private Sub Rescale()
            Dim sx As Double = ScaleX(), sy As Double = ScaleY()
            m_Parent.SuspendLayout()
            ScaleChildren(m_Parent, sx, sy)
            m_Parent.ResumeLayout(True)
        End Sub

        ' Parents before children, so a container's own layout can't undo its children's bounds.
        Private Sub ScaleChildren(ByVal c As Control, ByVal sx As Double, ByVal sy As Double)
            For Each child As Control In c.Controls
                Dim b As Rectangle
                If m_Base.TryGetValue(child, b) AndAlso Placed(child) Then
                    child.SetBounds(CInt(b.X * sx), CInt(b.Y * sy), CInt(b.Width * sx), CInt(b.Height * sy))
                End If
                Dim f As Single
                If m_BaseFont.TryGetValue(child, f) AndAlso child.Font.Size <> CSng(f * Math.Min(sx, sy)) Then
                    child.Font = New Font(child.Font.FontFamily, CSng(f * Math.Min(sx, sy)), child.Font.Style, child.Font.Unit)
                End If
                If HoldsLayout(child) Then ScaleChildren(child, sx, sy)
            Next
        End Sub

        ' Plain containers whose children are placed by the form's designer.
        Private Shared Function HoldsLayout(ByVal c As Control) As Boolean
            Return (TypeOf c Is Panel AndAlso Not TypeOf c Is TableLayoutPanel AndAlso Not TypeOf c Is FlowLayoutPanel) OrElse
                TypeOf c Is GroupBox OrElse TypeOf c Is TabControl OrElse TypeOf c Is SplitContainer
        End Function

        ' Controls whose bounds nothing else decides (docked ones, tab pages and split panels are laid out by their parents).
        Private Shared Function Placed(ByVal c As Control) As Boolean
            Return c.Dock = DockStyle.None AndAlso Not TypeOf c Is TabPage AndAlso Not TypeOf c Is SplitterPanel
        End Function
    End Class
End Namespace
