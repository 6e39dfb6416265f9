''' <summary>
''' Shows a live read-out of one regulator channel from the shared Reg.Regulator table, picked by
''' the index given to the constructor. On load, the channel's derivative time and bias status
''' choose one of four diagrams. The Place routines then move the value labels onto that diagram and
''' make visible the ones the mode uses. After that, a timer rereads the channel every interval and
''' rewrites only the label texts. The output shown is the sum of whichever terms apply. Label
''' positions never change after load.
''' </summary>
Public Class PIDInfoFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by SelectDisplayMode to 1 (P), 2 (PD), 3 (PI) or 4 (PID); it stays 0 when none of its
    ''' conditions match.
    ''' </summary>
    Dim DisplayMode As Integer
    ''' <summary>
    ''' Index into Reg.Regulator, fixed by the constructor and read on every tick.
    ''' </summary>
    Dim RegNr As Integer

    'Definiera position på texter i Panel
    Private Bor_Text_X As Integer = 12
    Private Bor_Text_Y As Integer = 22
    Private Bor_X As Integer = 15
    Private Bor_Y As Integer = 38

    ''' <summary>
    ''' Pixel positions inside Panel1 that line the value labels up with the chosen background
    ''' diagram.
    ''' </summary>
    Private Arv_X As Integer = 81
    Private Arv_Y As Integer = 120
    Private Arv_Text_X As Integer = 75
    Private Arv_Text_Y As Integer = 135
    Private Ut_Text_X As Integer = 270
    Private Ut_Text_Y As Integer = 21
    Private Ut_X As Integer = 265
    Private Ut_Y As Integer = 37
    Private P_X As Integer = 143
    Private P_Y As Integer = 38
    Private I_X As Integer = 143
    Private I_Y As Integer = 67
    Private D_X As Integer = 143
    Private D_Y As Integer = 97
    Private B_X As Integer = 143
    Private B_Y As Integer = 67

    ''' <summary>
    ''' The two Sign positions are shared by the plus and minus labels, which swap places depending
    ''' on DR_status.
    ''' </summary>
    Private DR_X As Integer = 87
    Private DR_Y As Integer = 15
    Private SignBor_X As Integer = 82
    Private SignBor_Y As Integer = 55
    Private SignArv_X As Integer = 70
    Private SignArv_Y As Integer = 30

    Const MyWidth As Integer = 100
    Const MyHeight As Integer = 20

    Dim myfont As New Font("Sans Serif", 13, FontStyle.Regular)

    ''' <summary>
    ''' Running output total, restarted from the P term on every refresh.
    ''' </summary>
    Private Summa As Single

    Dim Bor_Width As Integer = Me.Width
    Dim Bor_Height As Integer = Me.Height
    Dim Arv_Width As Integer = Me.Width
    Dim Arv_Height As Integer = Me.Height
    Dim Ut_Width As Integer = Me.Width
    Dim Ut_Height As Integer = Me.Height
    Dim P_Width As Integer = Me.Width
    Dim P_Height As Integer = Me.Height
    Dim I_Width As Integer = Me.Width
    Dim I_Height As Integer = Me.Height
    Dim D_Width As Integer = Me.Width
    Dim D_Height As Integer = Me.Height
    Dim Bias_Width As Integer = Me.Width
    Dim Bias_Height As Integer = Me.Height

    ''' <summary>
    ''' Disposing the form also disposes the components container that owns RegInfoTimer, so ticks
    ''' stop with the dialog.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub PIDInfoForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Reg.Regulator(RegNr).KretsNamn 'Write the regulator channel name in the dialog title
        SelectDisplayMode() 'Assigns P, D and I labels to the run status of the regulator
        SetBackground(DisplayMode) 'Use DisplayMode to decide form background and init text labels
        ' UpdateTime is taken as seconds, so 2 gives 2000 ms. Timer rejects an interval that is
        ' not positive, so a setting of zero would throw here.
        Me.RegInfoTimer.Interval = Reg.RegInfoSettings.UpdateTime * 1000 'Use the setting form for update intervall
        Me.RegInfoTimer.Start()
    End Sub

    Private Sub SelectDisplayMode()
        'Displaymode: 1=P , 2=PD, 3=PI and 4=PID
        If Reg.Regulator(RegNr).Dtid = 0 And Reg.Regulator(RegNr).BiasStatus = True Then DisplayMode = 1
        If Reg.Regulator(RegNr).Dtid > 0 And Reg.Regulator(RegNr).BiasStatus = True Then DisplayMode = 2
        If Reg.Regulator(RegNr).Dtid = 0 And Reg.Regulator(RegNr).BiasStatus = False Then DisplayMode = 3
        If Reg.Regulator(RegNr).Dtid > 0 And Reg.Regulator(RegNr).BiasStatus = False Then DisplayMode = 4
    End Sub

    ''' <summary>
    ''' An unmatched mode keeps the designer background and places only the labels common to all
    ''' modes below.
    ''' </summary>
    Private Sub SetBackground(ByVal Mode As Integer)
        Select Case Mode
            Case 1
                Me.Panel1.BackgroundImage = My.Resources.P_bild
                PlaceBias_Label()
            Case 2
                Me.Panel1.BackgroundImage = My.Resources.PD_bild
                PlaceBias_Label()
                PlaceD_Label()
            Case 3
                Me.Panel1.BackgroundImage = My.Resources.PI_bild
                PlaceI_Label()
            Case 4
                Me.Panel1.BackgroundImage = My.Resources.PID_bild
                PlaceI_Label()
                PlaceD_Label()
        End Select
        ' These labels apply to every mode, so they are placed after the mode-specific ones.
        PlaceBorTextLabel()
        PlaceArvTextLabel()
        PlaceUtTextLabel()
        PlaceBorLabel()
        PlaceArvLabel()
        PlaceUt_Label()
        PlaceP_Label()
        PlaceSignLabels()
        PlaceDR_Label()
    End Sub
    
    Private Sub PlaceBorLabel()
        Me.BorLabel.Left = Bor_X
        Me.BorLabel.Top = Bor_Y
        Me.BorLabel.Visible = True
    End Sub

    Private Sub PlaceBorTextLabel()
        Me.BorTextLabel.Left = Bor_Text_X
        Me.BorTextLabel.Top = Bor_Text_Y
        Me.BorTextLabel.Visible = True
    End Sub


    Private Sub PlaceArvTextLabel()
        Me.ArvTextLabel.Left = Arv_Text_X
        Me.ArvTextLabel.Top = Arv_Text_Y
        Me.ArvTextLabel.Visible = True
    End Sub

    Private Sub PlaceArvLabel()
        Me.ArvLabel.Left = Arv_X
        Me.ArvLabel.Top = Arv_Y
        Me.ArvLabel.Visible = True
    End Sub

    Private Sub PlaceP_Label()
        Me.P_Label.Left = P_X
        Me.P_Label.Top = P_Y
        Me.P_Label.Visible = True
    End Sub

    Private Sub PlaceI_Label()
        Me.I_Label.Left = I_X
        Me.I_Label.Top = I_Y
        Me.I_Label.Visible = True
    End Sub

    Private Sub PlaceD_Label()
        Me.D_Label.Left = D_X
        Me.D_Label.Top = D_Y
        Me.D_Label.Visible = True
    End Sub

    Private Sub PlaceBias_Label()
        Me.BiasLabel.Left = B_X
        Me.BiasLabel.Top = B_Y
        Me.BiasLabel.Visible = True
    End Sub

    Private Sub PlaceUt_Label()
        Me.UtLabel.Left = Ut_X
        Me.UtLabel.Top = Ut_Y
        Me.UtLabel.Visible = True
    End Sub

    Private Sub PlaceUtTextLabel()
        Me.UtTextLabel.Left = Ut_Text_X
        Me.UtTextLabel.Top = Ut_Text_Y
        Me.UtTextLabel.Visible = True
    End Sub

    ''' <summary>
    ''' DR_status 1 puts plus at the setpoint position and minus at the measured-value position; any
    ''' other value mirrors them, flipping the summing junction's signs.
    ''' </summary>
    Private Sub PlaceSignLabels()
        If Reg.Regulator(RegNr).DR_status = 1 Then
            Me.PlusLabel.Left = SignBor_X
            Me.PlusLabel.Top = SignBor_Y
            Me.MinusLabel.Left = SignArv_X
            Me.MinusLabel.Top = SignArv_Y
        Else
            Me.PlusLabel.Left = SignArv_X
            Me.PlusLabel.Top = SignArv_Y
            Me.MinusLabel.Left = SignBor_X
            Me.MinusLabel.Top = SignBor_Y
        End If
        Me.PlusLabel.Visible = True
        Me.MinusLabel.Visible = True
    End Sub

    ''' <summary>
    ''' The direction text comes from Reg.RegParamText, using the same DR_status test as the sign
    ''' labels.
    ''' </summary>
    Private Sub PlaceDR_Label()
        Me.DRLabel.Left = DR_X
        Me.DRLabel.Top = DR_Y
        If Reg.Regulator(RegNr).DR_status = 1 Then
            Me.DRLabel.Text = Reg.RegParamText.Dir
        Else
            Me.DRLabel.Text = Reg.RegParamText.Rev
        End If
        Me.DRLabel.Visible = True
    End Sub

   

    ''' <summary>
    ''' RegNr must be set before Load runs, because every Place and Update routine indexes the
    ''' channel with it.
    ''' </summary>
    Public Sub New(ByVal MyRegNr As Integer)
        MyBase.New()
        ' Call to Initialize . . .
        InitializeComponent()
        RegNr = MyRegNr
    End Sub

    ''' <summary>
    ''' Builds the output the same way the modes are chosen. For example, pdu 2.0, idu 3.5 and Dtid
    ''' 0 with bias off give P 2.0, I 3.5 and output 5.5. With bias on, Bias replaces idu in both
    ''' the label and the sum.
    ''' </summary>
    Private Sub UpdateInfoLabels()
        Me.P_Label.Text = "P " & FormatNumber(Reg.Regulator(RegNr).pdu, 1)
        Summa = Reg.Regulator(RegNr).pdu
        If Reg.Regulator(RegNr).BiasStatus = False Then
            Me.I_Label.Text = "I " & FormatNumber(Reg.Regulator(RegNr).idu, 1)
            Summa = Summa + Reg.Regulator(RegNr).idu
        Else
            Me.BiasLabel.Text = "B " & FormatNumber(Reg.Regulator(RegNr).Bias, 1)
            Summa = Summa + Reg.Regulator(RegNr).Bias
        End If
        If Reg.Regulator(RegNr).Dtid > 0 Then
            Me.D_Label.Text = "D " & FormatNumber(Reg.Regulator(RegNr).dduFinal, 1)
            Summa = Summa + Reg.Regulator(RegNr).dduFinal
        End If

        Me.BorLabel.Text = FormatNumber(Reg.Regulator(RegNr).Abörvärde, 1)
        Me.ArvLabel.Text = FormatNumber(Reg.Regulator(RegNr).Ärvärde, 1)
        Me.UtLabel.Text = FormatNumber(Summa, 1)
    End Sub

    ''' <summary>
    ''' Labels keep their designer texts until the first tick, one full interval after load.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegInfoTimer.Tick
        UpdateInfoLabels()
    End Sub

End Class
