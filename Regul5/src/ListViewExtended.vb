Public Class ListViewExtended
    Inherits ListView
    Public Sub New()
        MyBase.New()
        ' Off-screen buffering plus skipping the separate background erase keeps redraws from
        ' flickering.
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)

    End Sub
End Class
