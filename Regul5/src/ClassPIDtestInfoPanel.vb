Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class ClassPIDtestInfoPanel

    Public DisplayMode As Integer  '1=P 2=PD 3=PI 4=PID

    ''' <summary>
    ''' Every Reg.Regulator lookup in this class goes through RegNr, which the constructor sets to
    ''' 0.
    ''' </summary>
    Dim RegNr As Integer

    '*******  Default Label Positions   P mode *** Only P Present
    Dim Bor_Text_X As Integer = 12
    ''' <summary>
    ''' Fixed pixel coordinates written straight into each label's Left and Top. They do not follow
    ''' the panel size.
    ''' </summary>
    Dim Bor_Text_Y As Integer = 22
    Dim Bor_X As Integer = 15
    Dim Bor_Y As Integer = 38

    Dim Arv_X As Integer = 81
    Dim Arv_Y As Integer = 120

    Dim Arv_Text_X As Integer = 75
    Dim Arv_Text_Y As Integer = 135

    Dim Ut_Text_X As Integer = 270
    Dim Ut_Text_Y As Integer = 21

    Dim Ut_X As Integer = 275
    Dim Ut_Y As Integer = 37

    Dim P_X As Integer = 143
    Dim P_Y As Integer = 38

    Dim I_X As Integer = 143
    Dim I_Y As Integer = 67

    Dim D_X As Integer = 143
    Dim D_Y As Integer = 97

    Dim B_X As Integer = 143
    Dim B_Y As Integer = 67

    Dim DR_X As Integer = 87
    Dim DR_Y As Integer = 15

    ''' <summary>
    ''' These two points are swapped between PlusLabel and MinusLabel depending on the action
    ''' direction.
    ''' </summary>
    Dim SignBor_X As Integer = 82
    Dim SignBor_Y As Integer = 55

    Dim SignArv_X As Integer = 70
    Dim SignArv_Y As Integer = 30
    Dim myfont As System.Drawing.Font = New System.Drawing.Font("Sans Serif", 13, FontStyle.Regular)
    Dim Summa As Single

    Dim Bor_Width As Integer
    Dim Bor_Height As Integer
    Dim Arv_Width As Integer
    Dim Arv_Height As Integer
    Dim Ut_Width As Integer
    Dim Ut_Height As Integer
    Dim P_Width As Integer
    Dim P_Height As Integer
    Dim I_Width As Integer
    Dim I_Height As Integer
    Dim D_Width As Integer
    Dim D_Height As Integer
    Dim Bias_Width As Integer
    Dim Bias_Height As Integer
    Const MyWidth As Integer = 100
    Const MyHeight As Integer = 20


    ''' <summary>
    ''' Mode 3 (PI) is the starting mode until SelectDisplayMode runs. SetSize reads
    ''' PidTestForm.RegInfoPanel, so the open test form must be set before this object is built.
    ''' </summary>
    Public Sub New()
        DisplayMode = 3
        RegNr = 0
        SetSize()
    End Sub

    ' ********* Kontroller Tidkontanten D och Bias, bestämmer visning av Texter ************
    Public Sub SelectDisplayMode()
        ' Four independent tests on Dtid and BiasStatus. With bias on the mode is P or PD,
        ' otherwise PI or PID, and a positive Dtid adds D. For example, Dtid 0.5 with BiasStatus
        ' False gives 4. A negative Dtid matches no case and leaves DisplayMode unchanged.
        If Reg.Regulator(RegNr).Dtid = 0.0! And Reg.Regulator(RegNr).BiasStatus = True Then
            'P-reg
            DisplayMode = 1
        End If
        If Reg.Regulator(RegNr).Dtid > 0.0! And Reg.Regulator(RegNr).BiasStatus = True Then
            'PD-reg
            DisplayMode = 2
        End If
        If Reg.Regulator(RegNr).Dtid = 0.0! And Reg.Regulator(RegNr).BiasStatus = False Then
            'PI-reg
            DisplayMode = 3
        End If
        If Reg.Regulator(RegNr).Dtid > 0.0! And Reg.Regulator(RegNr).BiasStatus = False Then
            'PID-reg
            DisplayMode = 4
        End If

    End Sub

    Public Sub SetSize()
        'Sätter storleken på label
        Dim W As Integer
        Dim H As Integer
        ' All width and height fields get the panel's full size at the time of the call. Resizing
        ' the panel later does not update them.
        W = PidTestForm.RegInfoPanel.Width
        H = PidTestForm.RegInfoPanel.Height
        Bor_Width = W
        Bor_Height = H
        Arv_Width = W
        Arv_Height = H
        Ut_Width = W
        Ut_Height = H
        P_Width = W
        P_Height = H
        I_Width = W
        I_Height = H
        D_Width = W
        D_Height = H
        Bias_Width = W
        Bias_Height = H
    End Sub

    ''' <summary>
    ''' Sets the background image for the mode and then places the shared labels. I_Label is shown
    ''' in every known mode. D_Label is placed and shown in modes 2 and 4, and other modes leave its
    ''' visibility as it was.
    ''' </summary>
    Public Sub SetBackground(ByVal Mode As Integer)
        '1=P  2=PD 3=PI 4= PID
        With PidTestForm.RegInfoPanel

            Select Case Mode
                Case 1
                    'P-reg
                    .BackgroundImage = My.Resources.P_bild
                    PlaceI_Label()
                Case 2
                    'PD-reg
                    .BackgroundImage = My.Resources.PD_bild
                    PlaceI_Label()
                    PlaceD_Label()
                Case 3
                    'PI-reg
                    .BackgroundImage = My.Resources.PI_bild
                    PlaceI_Label()
                Case 4
                    'PID-reg
                    .BackgroundImage = My.Resources.PID_bild
                    PlaceI_Label()
                    PlaceD_Label()
            End Select
            PlaceBorTextLabel()
            PlaceArvTextLabel()
            PlaceUtTextLabel()
            PlaceBorLabel()
            PlaceArvLabel()
            PlaceUt_Label()
            PlaceP_Label()
            PlaceSignLabels()
            PlaceDR_Label()
        End With
    End Sub

    Private Sub PlaceBorLabel()

        With PidTestForm
            .BorLabel.Left = Bor_X
            .BorLabel.Top = Bor_Y
            .BorLabel.Visible = True
        End With
    End Sub

    Private Sub PlaceBorTextLabel()

        With PidTestForm
            .BorTextLabel.Left = Bor_Text_X
            .BorTextLabel.Top = Bor_Text_Y
            .BorTextLabel.Visible = True
        End With
    End Sub

    Private Sub PlaceArvTextLabel()

        With PidTestForm
            .ArvTextLabel.Left = Arv_Text_X
            .ArvTextLabel.Top = Arv_Text_Y
            .ArvTextLabel.Visible = True
        End With
    End Sub

    Private Sub PlaceArvLabel()

        With PidTestForm
            .ArvLabel.Left = Arv_X
            .ArvLabel.Top = Arv_Y
            .ArvLabel.Visible = True
        End With

    End Sub

    Private Sub PlaceP_Label()

        With PidTestForm
            .P_Label.Left = P_X
            .P_Label.Top = P_Y
            .P_Label.Visible = True
        End With

    End Sub

    Private Sub PlaceI_Label()

        With PidTestForm
            .I_Label.Left = I_X
            .I_Label.Top = I_Y
            .I_Label.Visible = True
        End With

    End Sub

    Private Sub PlaceD_Label()

        With PidTestForm
            .D_Label.Left = D_X
            .D_Label.Top = D_Y
            .D_Label.Visible = True
        End With

    End Sub

    Private Sub PlaceUt_Label()

        With PidTestForm
            .UtLabel.Left = Ut_X
            .UtLabel.Top = Ut_Y
            .UtLabel.Visible = True
        End With

    End Sub

    Private Sub PlaceUtTextLabel()

        With PidTestForm
            .UtTextLabel.Left = Ut_Text_X
            .UtTextLabel.Top = Ut_Text_Y
            .UtTextLabel.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' A DR_status of exactly 1 puts plus at the SignBor point and minus at the SignArv point. Any
    ''' other value swaps them.
    ''' </summary>
    Private Sub PlaceSignLabels()
        With PidTestForm
            If Reg.Regulator(RegNr).DR_status = 1.0! Then
                .PlusLabel.Left = SignBor_X
                .PlusLabel.Top = SignBor_Y
                .MinusLabel.Left = SignArv_X
                .MinusLabel.Top = SignArv_Y
            Else
                .PlusLabel.Left = SignArv_X
                .PlusLabel.Top = SignArv_Y
                .MinusLabel.Left = SignBor_X
                .MinusLabel.Top = SignBor_Y
            End If
            .PlusLabel.Visible = True
            .MinusLabel.Visible = True
        End With

    End Sub

    Private Sub PlaceDR_Label()

        With PidTestForm
            .DRLabel.Left = DR_X
            .DRLabel.Top = DR_Y
            ' Uses the same DR_status = 1 test as PlaceSignLabels, so the direction text and the
            ' sign layout always agree.
            If Reg.Regulator(RegNr).DR_status = 1.0! Then
                .DRLabel.Text = Reg.RegParamText.Dir
            Else
                .DRLabel.Text = Reg.RegParamText.Rev
            End If
            .DRLabel.Visible = True
        End With
    End Sub

End Class
