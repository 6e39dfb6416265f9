Option Explicit On
Imports StorlekModule

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FactorySettingsFormulär
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Deklararer
    Private MyFSettings As New ClassStorlek
    ''' <summary>
    ''' Integer fields start at 0 until assigned. Code that reads ObjektSelected or BildSelected
    ''' before they are set sees 0, not an empty value.
    ''' </summary>
    Private ObjektSelected, BildSelected As Integer
    ''' <summary>
    ''' OStart, BStart, OSlut and BSlut also start at 0. A loop from a start to an end value of 0 to
    ''' 0 runs once, not zero times.
    ''' </summary>
    Private OStart, BStart, OSlut, BSlut As Integer

    ''' <summary>
    ''' Before the constructor body runs, the field initializer has already created MyFSettings.
    ''' Every control field stays Nothing until InitializeComponent returns, so no code may touch
    ''' the controls before that call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False, the call comes from the finalizer and managed objects must
            ' not be touched. components stays Nothing unless something assigned a container to
            ' it, so both tests are needed.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes every component added to it, and that container
                ' holds only components.
                components.Dispose()
            End If
        Finally
            ' Form.Dispose releases the window handle and disposes the child controls in the
            ' Controls collection. It must be called exactly once on every path, which the Finally
            ' block guarantees.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
