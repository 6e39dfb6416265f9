''' <summary>
''' Hjälp → Prestanda: the program's performance figures, hosted in a panel of the main window
''' (MenuModule.ShowPrestandaForm sizes the panel by GroupBox3). Every half second it shows the
''' values BasicMethod copies into the value table: A(473) to A(475) for the block list, A(470) to
''' A(472) for the I/O card, and per regulator n the set rate A(475 + n), the actual rate A(483 + n)
''' and the timer interval A(491 + n).
''' </summary>
Public Class PrestandaFormulär
    Inherits System.Windows.Forms.Form

    Friend GroupBox1 As GroupBox
    Friend GroupBox2 As GroupBox
    Friend GroupBox3 As GroupBox
    Friend WithEvents UpdateTimer As Timer
    Private ReadOnly components As New System.ComponentModel.Container
    ''' <summary>Value labels with the index in A that each shows.</summary>
    Private ReadOnly ValueLabels As New List(Of KeyValuePair(Of Label, Integer))

    Public Sub New()
        Text = "Prestanda"
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ControlBox = False
        ClientSize = New Size(560, 370)

        GroupBox1 = NewGroupBox("Blocklista", 10, 10, 265, 110)
        AddRow(GroupBox1, "Börvärde uppdateringar/s", 20, 473)
        AddRow(GroupBox1, "Verklig uppdateringar/s", 45, 474)
        AddRow(GroupBox1, "Timerintervall ms", 70, 475)

        GroupBox2 = NewGroupBox("I/O-kort", 285, 10, 265, 110)
        AddRow(GroupBox2, "Börvärde AD-läsningar/s", 20, 470)
        AddRow(GroupBox2, "Verklig AD-läsningar/s", 45, 471)
        AddRow(GroupBox2, "Vilotid ms", 70, 472)
        GroupBox2.Enabled = BasicInfo.JALVELIN_PC

        GroupBox3 = NewGroupBox("Regulatorer", 10, 130, 540, 230)
        AddHeader(GroupBox3, "Börvärde/s", 150)
        AddHeader(GroupBox3, "Verklig/s", 280)
        AddHeader(GroupBox3, "Timerintervall ms", 410)
        For n As Integer = 1 To 8
            Dim Top As Integer = 20 + 23 * n
            GroupBox3.Controls.Add(New Label With {.Text = "Regulator " & n, .Location = New Point(10, Top), .AutoSize = True})
            AddValue(GroupBox3, 150, Top, 475 + n)
            AddValue(GroupBox3, 280, Top, 483 + n)
            AddValue(GroupBox3, 410, Top, 491 + n)
        Next

        UpdateTimer = New Timer(components) With {.Interval = 500}
    End Sub

    Private Function NewGroupBox(ByVal Caption As String, ByVal X As Integer, ByVal Y As Integer, ByVal W As Integer, ByVal H As Integer) As GroupBox
        Dim G As New GroupBox With {.Text = Caption, .Bounds = New Rectangle(X, Y, W, H)}
        Controls.Add(G)
        Return G
    End Function

    Private Sub AddRow(ByVal G As GroupBox, ByVal Caption As String, ByVal Top As Integer, ByVal AIndex As Integer)
        G.Controls.Add(New Label With {.Text = Caption, .Location = New Point(10, Top), .AutoSize = True})
        AddValue(G, 180, Top, AIndex)
    End Sub

    Private Sub AddHeader(ByVal G As GroupBox, ByVal Caption As String, ByVal Left As Integer)
        G.Controls.Add(New Label With {.Text = Caption, .Location = New Point(Left, 20), .AutoSize = True})
    End Sub

    Private Sub AddValue(ByVal G As GroupBox, ByVal Left As Integer, ByVal Top As Integer, ByVal AIndex As Integer)
        Dim L As New Label With {.Location = New Point(Left, Top), .Size = New Size(70, 18), .BorderStyle = BorderStyle.FixedSingle, .TextAlign = ContentAlignment.MiddleRight}
        G.Controls.Add(L)
        ValueLabels.Add(New KeyValuePair(Of Label, Integer)(L, AIndex))
    End Sub

    Public Sub UpdateValues()
        For Each V As KeyValuePair(Of Label, Integer) In ValueLabels
            V.Key.Text = FormatNumber(A(V.Value), 1)
        Next
    End Sub

    Private Sub PrestandaFormulär_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        UpdateValues()
        UpdateTimer.Enabled = True
    End Sub

    Private Sub UpdateTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateTimer.Tick
        UpdateValues()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
