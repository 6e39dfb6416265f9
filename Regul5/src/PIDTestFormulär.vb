Imports com.quinncurtis.chart2dnet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PIDTestFormulär
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' The components container is disposed only when called from Dispose(True). On the
            ' finalizer path (disposing False) other managed objects must not be touched. The
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This releases the form's window handle and child controls. It must run after the
            ' container is disposed, which is why it sits in Finally.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'spara trend

    ''' <summary>
    ''' This is a P/Invoke declaration of GDI BitBlt. The source and destination handles must be
    ''' device contexts, for example from Graphics.GetHdc, and each one has to be returned with
    ''' ReleaseHdc before that Graphics is used again. A False return means the copy failed.
    ''' </summary>
    Public Declare Auto Function BitBlt Lib "gdi32.dll" ( _
                           ByVal hdcDest As IntPtr, _
                           ByVal nXDest As Integer, _
                           ByVal nYDest As Integer, _
                           ByVal nWidth As Integer, _
                           ByVal nHeight As Integer, _
                           ByVal hdcSrc As IntPtr, _
                           ByVal nXSrc As Integer, _
                           ByVal nYSrc As Integer, _
                           ByVal dwRop As Integer) As Boolean
    ''' <summary>
    ''' This is a raster-operation code of the kind BitBlt takes in dwRop, named after the GDI
    ''' operation that copies source pixels unchanged.
    ''' </summary>
    Public Const SRCCOPY As Integer = 13369376
    ''' <summary>
    ''' The bitmap is Public and starts as Nothing. Code that draws it for printing must handle the
    ''' case where nothing has been captured yet.
    ''' </summary>
    Public m_PrintBitmap As Bitmap

End Class
