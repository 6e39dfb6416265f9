''' <summary>
''' Shows a status message that closes itself after a delay. The constructor stores the text, sets
''' the caption and uses Time as the timer interval in milliseconds. Load puts the text into a label
''' sized to the client area and starts the timer, and the first Tick stops the timer and disposes
''' the form, so the message stays up for one interval.
''' </summary>
Public Class IOKortInfoFormulär
    Dim InfoText As String

    Private Sub K8061InfoLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitLabel.Click

    End Sub

    Private Sub K8061InfoFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitLabel.Text = InfoText
        InfoLabelTimer.Enabled = True
        InitLabel.Left = 0 'Startpos Label FormInitFörsök
        InitLabel.Top = 0
        InitLabel.Width = Me.ClientRectangle.Width 'ClientRectangle.Width
        InitLabel.Height = Me.ClientRectangle.Height 'ClientRectangle.Height

    End Sub
    Private Sub K8061InfoLabelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoLabelTimer.Tick
        InfoLabelTimer.Enabled = False
        Close()
        Dispose()
    End Sub

    Public Sub New(ByVal MyText As String, ByVal Time As Long, ByVal Header As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InfoText = MyText
        InfoLabelTimer.Interval = Time
        Text = Header

    End Sub
End Class
