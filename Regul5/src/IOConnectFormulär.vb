''' <summary>
''' Shows a status message in a popup whose control box is off. The constructor stores the text and
''' sets the caption, and the Load handler copies the text into the label and stretches the label
''' over the whole client area, so the centred bold text fills the window.
''' </summary>
Public Class IOConnectFormulär
    Dim InfoText As String

    Private Sub K8061InfoLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitLabel.Click

    End Sub

    Private Sub K8061ConnectFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitLabel.Text = InfoText
        InitLabel.Left = 0 'Startpos Label FormInitFörsök
        InitLabel.Top = 0
        InitLabel.Width = Me.ClientRectangle.Width 'ClientRectangle.Width
        InitLabel.Height = Me.ClientRectangle.Height 'ClientRectangle.Height

    End Sub
    Private Sub K8061InfoLabelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dispose()
    End Sub

    Public Sub New(ByVal MyText As String, ByVal Time As Long, ByVal Header As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InfoText = MyText
        Text = Header

    End Sub
End Class
