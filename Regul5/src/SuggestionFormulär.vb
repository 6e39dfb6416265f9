''' <summary>
''' Fills the text box with the name passed to the constructor and selects it on each activation. OK
''' closes with DialogResult.OK only for non-empty text, while Avbryt disposes the form.
''' </summary>
Public Class SuggestionFormulär

  Private SuggestedName As String


  Private Sub SuggestionFormulär_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    TextBox1.SelectAll()
    TextBox1.Focus()
  End Sub

  Private Sub SuggestionFormulärForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    TextBox1.Text = SuggestedName
    TextBox1.Focus()
    ' Keeps the selected suggestion highlighted even when focus leaves the box.
    TextBox1.HideSelection = False
  End Sub

  Public Sub New(ByVal MyName As String)

    Me.InitializeComponent()
    Me.SuggestedName = MyName
  End Sub

  Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
    ' An empty entry leaves DialogResult unset, so the dialog stays open.
    If TextBox1.Text = "" Then
      MsgBox("Namn på subrutinen saknas.", MsgBoxStyle.OkOnly, "Felaktigt Namn")
    Else
      Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End If
  End Sub
  Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
    Me.Close()
  End Sub


End Class
