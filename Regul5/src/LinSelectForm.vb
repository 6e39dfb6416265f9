Public Class LinSelectForm

    ''' <summary>
    ''' Eleven slots (0 to 10) are allocated, but only 1 to 10 are filled, so a button's index is
    ''' the same as the number of the table it stands for.
    ''' </summary>
    Dim LinSelectRadiobutton(10) As RadioButton
    ''' <summary>
    ''' Set once the dialog is on screen; the click that focusing the first button raises while the
    ''' dialog is being shown is no choice.
    ''' </summary>
    Dim IsShown As Boolean

    Private Sub LinSelectForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' setup items
        Dim Txt As String
        ' No table is chosen until a button is clicked, so closing the dialog chooses none.
        RegModul.BlockLista.SelectedLinTable = 0
        ' One radio button is made per table, labelled with that table's name and stacked 25
        ' pixels apart, so button 1 sits at Top 25 and button 10 at Top 250, which fits the
        ' 276-pixel client area.
        For i = 1 To 10
            LinSelectRadiobutton(i) = New Windows.Forms.RadioButton
            Txt = RegModul.BlockLista.LinTabell(i).Namn
            LinSelectRadiobutton(i).Text = Txt
            LinSelectRadiobutton(i).Top = 25 * i
            LinSelectRadiobutton(i).Width = 135
            LinSelectRadiobutton(i).Left = 20
            LinSelectRadiobutton(i).AutoSize = True
            AddHandler LinSelectRadiobutton(i).Click, AddressOf LinSelectRadiobutton_checkedChanged
            Me.Controls.Add(LinSelectRadiobutton(i))
        Next

    End Sub

    Private Sub LinSelectForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        IsShown = True
    End Sub

    ''' <summary>
    ''' Every button shares this handler. The selection is first set to 0 and then to the first
    ''' checked index, so 0 stays if none is checked. Dispose closes the dialog after the first
    ''' click, so each showing takes one choice.
    ''' </summary>
    Private Sub LinSelectRadiobutton_checkedChanged(sender As Object, e As System.EventArgs)
        If Not IsShown Then Exit Sub
        RegModul.BlockLista.SelectedLinTable = 0
        For i = 1 To 10
            If LinSelectRadiobutton(i).Checked Then
                RegModul.BlockLista.SelectedLinTable = i
                Exit For
            End If
        Next
        Me.Close()
        Me.Dispose()
    End Sub

End Class
