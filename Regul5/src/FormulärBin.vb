Imports System.Windows.Forms

''' <summary>
''' Displays one binary panel, with BinärRutaNr selecting its entry in RegModul.BinärRutaInfo. Load
''' and Resize both call PlaceButtonAndIndikator, which sizes the button and the label as
''' percentages of the client area. A click toggles the entry's KnappStatus, copies it into the B
''' array and refreshes the panel. Focus, or any mouse press while PMode is 2, stores the index in
''' RegModul.ABP.
''' </summary>
Public Class BinärRutaFormulär
    Dim BinärRutaNr As Integer

    Private Sub BinRutaFormulär_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        RegModul.ABP = BinärRutaNr
    End Sub

    Private Sub BinRutaFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call PlaceButtonAndIndikator()
    End Sub
    Public Sub PlaceButtonAndIndikator()

            Dim OBH As Integer = Me.ClientRectangle.Height
            Dim OBB As Integer = Me.ClientRectangle.Width


        Dim Var_top As Integer = Me.ClientRectangle.Top

        ' Settings are percentages of the client size, and VB's Integer conversion rounds to even.
        ' Example: width 292 and KnappBredd 40 give 116.8, so 117; Mellanrum 10 gives 29.2, so 29.
        Dim l_KnappBredd As Integer = RegModul.BinärRutaInfo(BinärRutaNr).KnappBredd / 100.0F * OBB
        Dim l_KnappHöjd As Integer = RegModul.BinärRutaInfo(BinärRutaNr).KnappHöjd / 100.0F * OBH
        Dim l_Knappmellanrum As Integer = RegModul.BinärRutaInfo(BinärRutaNr).Mellanrum / 100.0F * OBB
            Dim Stående_marginal_border As Integer = (OBH - l_KnappHöjd) / 2I
            ' Centres button, gap and label as one row: (292 - (234 + 29)) / 2 = 14.5, which
            ' rounds to 14.
            Dim Liggande_marginal_border As Integer = (OBB - ((l_KnappBredd * 2I) + l_Knappmellanrum)) / 2I

            OnOffButton.Height = l_KnappHöjd
            OnOffButton.Width = l_KnappBredd
            OnOffButton.Top = Stående_marginal_border
            OnOffButton.Left = Liggande_marginal_border


            IndikatorLabel.Height = l_KnappHöjd
            IndikatorLabel.Width = l_KnappBredd
            IndikatorLabel.Top = Stående_marginal_border
            ' Reads the button's Right, so the button's Left must be set before this line.
            IndikatorLabel.Left = OnOffButton.Right + l_Knappmellanrum


    End Sub

    Public Sub New(ByVal thisBinRuta As Integer)
        InitializeComponent()
        BinärRutaNr = thisBinRuta
        Me.Visible = False

    End Sub

    Private Sub BinRutaFormulär_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Using BinRutaSetFom As New BinärRutaSetFormulär(BinärRutaNr, BasicInfo.VBild)
                    BinRutaSetFom.ShowDialog()
                End Using

            End If
            ' ShowDialog blocks, so on a right-click the panel is selected only after the dialog
            ' closes.
            RegModul.ABP = BinärRutaNr
        End If
    End Sub

    Private Sub BinRutaFormulär_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call PlaceButtonAndIndikator()
    End Sub

    Private Sub OnOffButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnOffButton.Click
        ' The toggled state is written to the signal before the refresh call.
        BinärRutaInfo(BinärRutaNr).KnappStatus = Not (BinärRutaInfo(BinärRutaNr).KnappStatus)
        B(BinärRutaInfo(BinärRutaNr).Knapp_B_signal) = BinärRutaInfo(BinärRutaNr).KnappStatus
        BinärRutaInfo(BinärRutaNr).SetBinRutaProperties(BasicInfo.VBild)
    End Sub
End Class
