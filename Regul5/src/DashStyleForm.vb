Imports System.Windows.Forms
''' <summary>
''' Lets the user pick a line style by clicking one of five pictures, or cancel with the button.
''' </summary>
Public Class DashStyleForm
    ''' <summary>
    ''' Holds the choice once the form closes: 1 to 5 for Label1 to Label5, or 0 for cancel. It
    ''' stays 0 if the form closes any other way.
    ''' </summary>
    Public Index As Integer = 0
    Private Sub DashStyleForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub New()

        ' Detta anrop krävs av Windows Form Designer.
        InitializeComponent()

        ' Lägg till initialiserande kod efter anropet till InitializeComponent().

    End Sub

    ''' <summary>
    ''' Every handler stores Index before calling Dispose. Dispose closes the form, and the plain
    ''' field keeps its value afterwards, so the opener can still read it.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles FormCancelButton.Click
        Index = 0
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Index = 1
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Index = 2
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Index = 3
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Index = 4
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        Index = 5
        Me.Close()
        Me.Dispose()
    End Sub
End Class
