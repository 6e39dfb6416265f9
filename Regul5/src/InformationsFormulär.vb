Public Class K8061PowerFormulär

    'K8061
    Private Sub K8061InfoLabelTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dispose()

    End Sub

    Sub New(ByVal MyText As String, ByVal Time As Long, ByVal Header As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InfoText = MyText

        ' The header becomes the window caption.
        Text = Header


    End Sub

    ''' <summary>
    ''' Holds the constructor's message until Load runs, because the label's text is only set there.
    ''' </summary>
    Private InfoText As String

    Private Sub K8061PowerFormulär_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CausesValidationChanged

    End Sub

    Private Sub K8061PowerFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitLabel.Text = InfoText
        ' Stretches the label over the whole client area, replacing the designer's 335 by 41 size,
        ' so the centred text fills the window.
        InitLabel.Left = 0
        InitLabel.Top = 0
        InitLabel.Width = ClientRectangle.Width
        InitLabel.Height = ClientRectangle.Height

    End Sub

End Class
