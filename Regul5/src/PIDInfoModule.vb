Module PIDInfoModule

    Private Bor_Text_X As Integer = 12
    Private Bor_Text_Y As Integer = 22
    Private Bor_X As Integer = 15
    Private Bor_Y As Integer = 38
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
    Private DR_X As Integer = 87
    Private DR_Y As Integer = 15
    ''' <summary>
    ''' There are two sign slots, one beside the setpoint and one beside the process value.
    ''' PlaceSignLabels puts the plus and minus labels into these slots according to the control
    ''' direction.
    ''' </summary>
    Private SignBor_X As Integer = 82
    Private SignBor_Y As Integer = 55
    Private SignArv_X As Integer = 70
    Private SignArv_Y As Integer = 30

    Dim myfont As New Font("Sans Serif", 13, FontStyle.Regular)

    ''' <summary>
    ''' These sizes are read from the panel once, when the module's shared fields are initialized.
    ''' Resizing the panel later does not change them.
    ''' </summary>
    Private Bor_Width As Integer = PidTestForm.RegInfoPanel.Width
    Private Bor_Height As Integer = PidTestForm.RegInfoPanel.Height
    Private Arv_Width As Integer = PidTestForm.RegInfoPanel.Width
    Private Arv_Height As Integer = PidTestForm.RegInfoPanel.Height
    Private Ut_Width As Integer = PidTestForm.RegInfoPanel.Width
    Private Ut_Height As Integer = PidTestForm.RegInfoPanel.Height
    Private P_Width As Integer = PidTestForm.RegInfoPanel.Width
    Private P_Height As Integer = PidTestForm.RegInfoPanel.Height
    Private I_Width As Integer = PidTestForm.RegInfoPanel.Width
    Private I_Height As Integer = PidTestForm.RegInfoPanel.Height
    Private D_Width As Integer = PidTestForm.RegInfoPanel.Width
    Private D_Height As Integer = PidTestForm.RegInfoPanel.Height
    Private Bias_Width As Integer = PidTestForm.RegInfoPanel.Width
    Private Bias_Height As Integer = PidTestForm.RegInfoPanel.Height
    ''' <summary>
    ''' Running total of the displayed terms. UpdateInfoLabels resets it at the start of each
    ''' branch, so no value carries over between calls.
    ''' </summary>
    Private Summa As Single

    Private Const MyWidth As Integer = 100
    Private Const MyHeight As Integer = 20

    ''' <summary>
    ''' Picks the diagram from TempRegulator's derivative time and bias flag. The checks run in
    ''' order and the last match wins. Dtid 0 gives mode 1 with bias or mode 3 without. Dtid above 0
    ''' gives mode 5 with bias or mode 4 without. A negative Dtid matches nothing, so the mode stays
    ''' 0 and only the shared labels are placed.
    ''' </summary>
    Public Sub SelectDisplayMode()
        Dim DisplayMode As Integer
        If ((TempRegulator.Dtid = 0.0F) And TempRegulator.BiasStatus) Then DisplayMode = 1
        If ((TempRegulator.Dtid > 0.0F) And TempRegulator.BiasStatus) Then DisplayMode = 2
        If ((TempRegulator.Dtid = 0.0F) And (Not TempRegulator.BiasStatus)) Then DisplayMode = 3
        If ((TempRegulator.Dtid > 0.0F) And (Not TempRegulator.BiasStatus)) Then DisplayMode = 4
        If ((TempRegulator.Dtid > 0.0F) And TempRegulator.BiasStatus) Then DisplayMode = 5
        SetRegInfoPanelBackground(DisplayMode)
        ' Runs after the background is chosen, so the D label's visibility depends only on Dtid.
        ' This holds even though modes 4 and 5 have already shown it.
        If TempRegulator.Dtid > 0.0F Then
            PidTestForm.D_Label.Visible = True
        Else
            PidTestForm.D_Label.Visible = False
        End If
    End Sub
    Private Sub SetRegInfoPanelBackground(ByVal Mode As Integer)
        Select Case Mode
            Case 1
                PidTestForm.RegInfoPanel.BackgroundImage = My.Resources.P_bild
                PlaceI_Label()
            Case 2
                PidTestForm.RegInfoPanel.BackgroundImage = My.Resources.PD_bild
                PlaceI_Label()
            Case 3
                PidTestForm.RegInfoPanel.BackgroundImage = My.Resources.PI_bild
                PlaceI_Label()
            Case 4
                PidTestForm.RegInfoPanel.BackgroundImage = My.Resources.PID_bild
                PlaceI_Label()
                PlaceD_Label()
            Case 5
                PidTestForm.RegInfoPanel.BackgroundImage = My.Resources.PBD_bild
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
    End Sub
    Private Sub PlaceBorLabel()
        PidTestForm.BorLabel.Left = Bor_X
        PidTestForm.BorLabel.Top = Bor_Y
        PidTestForm.BorLabel.Visible = True
    End Sub
    Private Sub PlaceBorTextLabel()
        PidTestForm.BorTextLabel.Left = Bor_Text_X
        PidTestForm.BorTextLabel.Top = Bor_Text_Y
        PidTestForm.BorTextLabel.Visible = True
    End Sub
    Private Sub PlaceArvTextLabel()
        PidTestForm.ArvTextLabel.Left = Arv_Text_X
        PidTestForm.ArvTextLabel.Top = Arv_Text_Y
        PidTestForm.ArvTextLabel.Visible = True
    End Sub
    Private Sub PlaceArvLabel()
        PidTestForm.ArvLabel.Left = Arv_X
        PidTestForm.ArvLabel.Top = Arv_Y
        PidTestForm.ArvLabel.Visible = True
    End Sub
    Private Sub PlaceP_Label()
        PidTestForm.P_Label.Left = P_X
        PidTestForm.P_Label.Top = P_Y
        PidTestForm.P_Label.Visible = True
    End Sub
    Private Sub PlaceI_Label()
        PidTestForm.I_Label.Left = I_X
        PidTestForm.I_Label.Top = I_Y
        PidTestForm.I_Label.Visible = True
    End Sub
    Private Sub PlaceD_Label()
        PidTestForm.D_Label.Left = D_X
        PidTestForm.D_Label.Top = D_Y
        PidTestForm.D_Label.Visible = True
    End Sub
    Private Sub PlaceUt_Label()
        PidTestForm.UtLabel.Left = Ut_X
        PidTestForm.UtLabel.Top = Ut_Y
        PidTestForm.UtLabel.Visible = True
    End Sub
    Private Sub PlaceUtTextLabel()
        PidTestForm.UtTextLabel.Left = Ut_Text_X
        PidTestForm.UtTextLabel.Top = Ut_Text_Y
        PidTestForm.UtTextLabel.Visible = True
    End Sub

    ''' <summary>
    ''' Reg.Regulator(0) sets the direction here, not TempRegulator. A DR_status of exactly 1.0 puts
    ''' plus at the setpoint slot and minus at the process value slot. Any other value swaps them.
    ''' </summary>
    Private Sub PlaceSignLabels()
        If Reg.Regulator(0).DR_status = 1.0F Then
            PidTestForm.PlusLabel.Left = SignBor_X
            PidTestForm.PlusLabel.Top = SignBor_Y
            PidTestForm.MinusLabel.Left = SignArv_X
            PidTestForm.MinusLabel.Top = SignArv_Y
        Else
            PidTestForm.PlusLabel.Left = SignArv_X
            PidTestForm.PlusLabel.Top = SignArv_Y
            PidTestForm.MinusLabel.Left = SignBor_X
            PidTestForm.MinusLabel.Top = SignBor_Y
        End If
        PidTestForm.PlusLabel.Visible = True
        PidTestForm.MinusLabel.Visible = True
    End Sub

    ''' <summary>
    ''' Uses the same DR_status test as PlaceSignLabels. The text then names the direction that
    ''' matches the sign layout.
    ''' </summary>
    Private Sub PlaceDR_Label()
        PidTestForm.DRLabel.Left = DR_X
        PidTestForm.DRLabel.Top = DR_Y
        If Reg.Regulator(0).DR_status = 1.0F Then
            PidTestForm.DRLabel.Text = Reg.RegParamText.Dir
        Else
            PidTestForm.DRLabel.Text = Reg.RegParamText.Rev
        End If
        PidTestForm.DRLabel.Visible = True
    End Sub
    ''' <summary>
    ''' Fills in the labels.
    ''' </summary>
    ''' <param name="Temp">If the regulator used is the real one (False) or the temporary one (True).</param>
    Public Sub UpdateInfoLabels(ByVal Temp As Boolean)
        ' Both branches do the same work on a different source. Output is P plus either I (no
        ' bias) or Bias, plus the filtered D term when Dtid is above 0. For example, with pdu 2.0,
        ' idu 1.5 and dduFinal 0.24, the sum is 3.74 and shows as 3.7.
        If Not Temp Then

            PidTestForm.P_Label.Text = "P " & FormatNumber(Reg.Regulator(0).pdu, 1)
            Summa = Reg.Regulator(0).pdu
            If Not Reg.Regulator(0).BiasStatus Then
                PidTestForm.I_Label.Text = "I " & FormatNumber(Reg.Regulator(0).idu, 1)
                Summa += Reg.Regulator(0).idu
            Else
                PidTestForm.I_Label.Text = "B " & FormatNumber(Reg.Regulator(0).Bias, 1)
                Summa += Reg.Regulator(0).Bias
            End If
            ' When Dtid is not above 0, the D label text is left as it was. SelectDisplayMode
            ' hides the label in that case.
            If Reg.Regulator(0).Dtid > 0.0F Then
                PidTestForm.D_Label.Text = "D " & FormatNumber(Reg.Regulator(0).dduFinal, 1)
                Summa += Reg.Regulator(0).dduFinal
            End If

            PidTestForm.BorLabel.Text = FormatNumber(Reg.Regulator(0).Abörvärde, 1)
            PidTestForm.ArvLabel.Text = FormatNumber(Reg.Regulator(0).Ärvärde, 1)
            ' The sum is formatted to one decimal, as the other labels are.
            PidTestForm.UtLabel.Text = FormatNumber(Summa, 1)

        Else

            PidTestForm.P_Label.Text = "P " & FormatNumber(TempRegulator.pdu, 1)
            Summa = TempRegulator.pdu
            If Not TempRegulator.BiasStatus Then
                PidTestForm.I_Label.Text = "I " & FormatNumber(TempRegulator.idu, 1)
                Summa += TempRegulator.idu
            Else
                PidTestForm.I_Label.Text = "B " & FormatNumber(TempRegulator.Bias, 1)
                Summa += TempRegulator.Bias
            End If
            If TempRegulator.Dtid > 0.0F Then
                PidTestForm.D_Label.Text = "D " & FormatNumber(TempRegulator.dduFinal, 1)
                Summa += TempRegulator.dduFinal
            End If

            PidTestForm.BorLabel.Text = FormatNumber(TempRegulator.Abörvärde, 1)
            PidTestForm.ArvLabel.Text = FormatNumber(TempRegulator.Ärvärde, 1)
            PidTestForm.UtLabel.Text = FormatNumber(Summa, 1)

        End If
    End Sub

    ''' <summary>
    ''' Stores the form's client rectangle as the work area and sets the flag that marks it as
    ''' computed. It then turns the percentage sizes into pixels. For example, a width percentage of
    ''' 25 on an 800-pixel-wide client gives 200 pixels.
    ''' </summary>
    Public Sub CalcWorkArea(ByRef MyForm As System.Windows.Forms.Form)
        BasicInfo.WorkArea = MyForm.ClientRectangle
        BasicInfo.WorkAreaCalculated = True
        ' CInt rounds the product to the nearest whole pixel. A zero-sized client area gives zero
        ' pixels.
        Storlekar.Ruta_Stbredd_pix = CInt((Storlekar.Ruta_StBreddProc * BasicInfo.WorkArea.Width) / 100.0F)
        Storlekar.Ruta_Sthöjd_pix = CInt((Storlekar.Ruta_StHöjdProc * BasicInfo.WorkArea.Height) / 100.0F)
    End Sub

End Module
