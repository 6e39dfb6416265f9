Option Strict Off
Option Explicit On
Public Class DFilterFormulär

    ''' <summary>
    ''' Pending values edited by the dialog; they reach the regulator only in OKKnapp_Click, so
    ''' Avbryt leaves it unchanged.
    ''' </summary>
    Dim MyRegulator As ClassRegulator     ' Regulatorn i vilken derivatfaktorn skall ändras
    Dim NewDFilter As Single
    Dim NewDBufferSize As Integer

    ''' <summary>
    ''' Only reads from the regulator and keeps its reference for OK, so both fields start with the
    ''' regulator's current values.
    ''' </summary>
    Public Sub New(ByRef TempRegulator As ClassRegulator)

        MyBase.New()

        InitializeComponent()

        MyRegulator = TempRegulator
        NewDFilter = TempRegulator.DFilter
        NewDBufferSize = TempRegulator.DBufferSize

        Me.Tag = TempRegulator.MyIndex

    End Sub


    ''' <summary>
    ''' Non-numeric text is ignored without red marking and keeps the previous value. IsNumeric
    ''' accepts decimals, so "2.5" becomes 2 through CInt's rounding.
    ''' </summary>
    Private Sub DBufferSizeTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBufferSizeTextBox.LostFocus

        ' Om värdeförändring på NewDBufferSize skall rutinen utföras
        Dim STRTemp As String
        Dim DBufferSizeInteger As Integer

        STRTemp = Me.DBufferSizeTextBox.Text
        If IsNumeric((STRTemp)) Then ' Då måste det vara ett giltigt nummer
            DBufferSizeInteger = CInt(Math.Max(Math.Min(CDbl(Me.DBufferSizeTextBox.Text), 101), 1))

            ' Accepts 2 through 100; for example "150" turns red and NewDBufferSize keeps its last
            ' accepted value.
            If DBufferSizeInteger >= 2 And DBufferSizeInteger < 101 Then
                NewDBufferSize = DBufferSizeInteger
            Else
                Me.DBufferSizeTextBox.BackColor = System.Drawing.Color.Red
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any edit clears the red marking until the next LostFocus check.
    ''' </summary>
    Private Sub DBufferSizeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBufferSizeTextBox.TextChanged
        ' Avmarkerar förändring
        DBufferSizeTextBox.BackColor = Color.White

    End Sub
    Private Sub DFilterTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DFilterTextBox.LostFocus

        ' om värdeförändring pa DFilter skall rutinen utförs
        Dim STRTemp As String
        Dim DFilterNumeric As Single

        ' The decimal separator is normalised first so IsNumeric and CSng parse the text.
        STRTemp = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(DFilterTextBox.Text)  'Sök efter decimalkomman
        If IsNumeric((STRTemp)) Then ' Då måste det vara ett giltigt nummer
            DFilterNumeric = CSng(STRTemp)
            ' Zero is accepted; a negative value turns red and keeps the earlier value.
            If DFilterNumeric >= 0 Then ' Vi kan acceptera ett nummer
                NewDFilter = DFilterNumeric
            Else
                DFilterTextBox.BackColor = Color.Red
            End If
        End If
    End Sub

    Private Sub DFilterTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DFilterTextBox.TextChanged
        DFilterTextBox.BackColor = Color.White
    End Sub

    Private Sub DFilterFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FormatNumber shows four decimals, e.g. 0.5 as "0.5000". Str puts a leading space before
        ' positive numbers, which IsNumeric and CInt accept.
        Me.DFilterTextBox.Text = FormatNumber((NewDFilter), 4)
        Me.DBufferSizeTextBox.Text = Str((NewDBufferSize))
    End Sub

    Private Sub OKKnapp_Click(sender As Object, e As EventArgs) Handles OKKnapp.Click
        MyRegulator.DFilter = NewDFilter
        ' The same size is written to both NewDBufferSize and DBufferSize.
        MyRegulator.NewDBufferSize = NewDBufferSize
        MyRegulator.DBufferSize = NewDBufferSize
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub CloseKnapp_Click(sender As Object, e As EventArgs) Handles CloseKnapp.Click
        Me.Close() : Me.Dispose()
    End Sub

End Class
