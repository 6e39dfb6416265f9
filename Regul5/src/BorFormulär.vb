''' <summary>
''' Lets the user pick a controller setpoint held internally in the range 0 to 100, shown to the
''' user as the scaled value setpoint * Slope + Offset. The vertical scrollbar is inverted (Value =
''' 100 - setpoint), and typed text is converted back with (text - Offset) / Slope and
''' range-checked, with T_Börvärde holding the pending value and BorOK saying whether it may be
''' applied. Verkställ, Enter and, in immediate mode, every scroll go through ApplyNewSetPoint; OK
''' applies, stores the dialog position as a percentage of the work area and disposes.
''' BasicInfo.BorOpen is true from Load until Disposed, and every apply counts against the demo
''' limit.
''' </summary>
Public Class BorFormulär

    ''' <summary>
    ''' Index of the controller in Reg.Regulator and RegForm that every handler reads and writes;
    ''' set by the constructor.
    ''' </summary>
    Dim Regnr As Integer
    Dim FormulärBredd As Integer
    Dim FormulärHöjd As Integer
    ''' <summary>
    ''' Layout fractions of the client area, read by the Placera methods; for example 0.4 * a 250 px
    ''' wide client gives Left = 100.
    ''' </summary>
    Dim VerkställKnapp_x As Single = 0.4
    Dim VerkställKnapp_y As Single = 0.1
    Dim VerkställKnapp_Bredd As Single = 0.1
    Dim VerkställKnapp_höjd As Single = 0.04
    Dim OKKnapp_x As Single = 0.4
    Dim OKKnapp_y As Single = 0.53
    Dim OKKnapp_Bredd As Single = 0.2
    Dim OKKnapp_höjd As Single = 0.04
    Dim CloseKnapp_x As Single = 0.4
    Dim CloseKnapp_y As Single = 0.3
    Dim CloseKnapp_Bredd As Single = 0.2
    Dim CloseKnapp_höjd As Single = 0.04
    Dim BorText_x As Single = 0.45
    Dim BorText_y As Single = 0.8
    Dim BorText_bredd As Single = 0.33
    Dim BorText_höjd As Single = 0.04
    Dim BorScroll_x As Single = 0.1
    Dim BorScroll_y As Single = 0.1
    Dim BorScroll_bredd As Single = 0.15
    Dim BorScroll_höjd As Single = 0.8

    Dim T_Börvärde As Single = Reg.Regulator(Regnr).Börvärde
    ''' <summary>
    ''' True only after a scroll, or after typed text that parsed and mapped into 0..100;
    ''' ApplyNewSetPoint refuses to apply while it is False.
    ''' </summary>
    Dim BorOK As Boolean = False

    ''' <summary>
    ''' Both Avbryt and OK end with Dispose, so this clears the open flag on either path.
    ''' </summary>
    Private Sub BorFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        BasicInfo.BorOpen = False
    End Sub

    Private Sub BorFormulär_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub BorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Reg.RegRutEgenskaper.Bg_farg
        BasicInfo.BorOpen = True
        PlaceraBorForm()
        If Reg.Regulator(Regnr).RegTyp = 3 Then
            Me.Text = Reg.Regulator(Regnr).KretsNamn & " - Kvot"
        Else
            Me.Text = Reg.Regulator(Regnr).KretsNamn & " - Börvärde"
        End If

        ' Re-reads the live setpoint for this Regnr so the text box and scrollbar start from the
        ' controller's current value.
        T_Börvärde = Reg.Regulator(Regnr).Börvärde

        PlaceraObjekt()

        BorText.Text = RegForm(Regnr).FixaBortext(T_Börvärde * Reg.Regulator(Regnr).Slope + Reg.Regulator(Regnr).Offset, Regnr)
        ' Example: setpoint 30 gives scroll Value 70. The designer leaves Minimum and Maximum at
        ' their 0..100 defaults, and with LargeChange = 1 the full range up to 100 can be reached.
        BorScroll.Value = CInt(100 - Reg.Regulator(Regnr).Börvärde)

        'Check Tooltips and current control values.
        ToolTip1.SetToolTip(ApplyImmediateCheckBox, "Verkställ omedelbart när scrollbar ändras.")
        ' Must run after the controls exist, because it enables or disables Verkställ from the
        ' stored immediate-apply flag.
        PopulateForm() 'Set control defaults from values in the form

    End Sub

    Private Sub PlaceraObjekt()

    End Sub
    ''' <summary>
    ''' Setting Checked raises CheckedChanged, which writes the same flag back to the controller and
    ''' sets Verkställ the same way, so the result is consistent either way. Verkställ is enabled
    ''' only when immediate mode is off, because then scrolling alone does not apply.
    ''' </summary>
    Private Sub PopulateForm()
        'Populate form with values defined earlier in program
        ApplyImmediateCheckBox.Enabled = False
        If Not Reg.Regulator(Regnr).ApplySetPImmediate Then
            ApplyImmediateCheckBox.Checked = False
            VerkställKnapp.Enabled = True
        Else
            ApplyImmediateCheckBox.Checked = True
            VerkställKnapp.Enabled = False
        End If
        ApplyImmediateCheckBox.Enabled = True

    End Sub


    Private Sub PlaceraBorForm()
        ' Stored sizes below 1 or above 100 percent are replaced by the defaults; Left and Top are
        ' used as stored without any check.
        If Reg.Regulator(Regnr).BorAreaPosandSize.WidthProc(BasicInfo.VBild) < 1 Then
            Reg.Regulator(Regnr).BorAreaPosandSize.WidthProc(BasicInfo.VBild) = Storlekar.BorStdBredd
        End If
        If Reg.Regulator(Regnr).BorAreaPosandSize.HeightProc(BasicInfo.VBild) < 1 Then
            Reg.Regulator(Regnr).BorAreaPosandSize.HeightProc(BasicInfo.VBild) = Storlekar.BorStdHöjd
        End If
        If Reg.Regulator(Regnr).BorAreaPosandSize.WidthProc(BasicInfo.VBild) > 100 Then
            Reg.Regulator(Regnr).BorAreaPosandSize.WidthProc(BasicInfo.VBild) = Storlekar.BorStdBredd
        End If
        If Reg.Regulator(Regnr).BorAreaPosandSize.HeightProc(BasicInfo.VBild) > 100 Then
            Reg.Regulator(Regnr).BorAreaPosandSize.HeightProc(BasicInfo.VBild) = Storlekar.BorStdHöjd
        End If

        ' Stored values are percentages of the work area for the current VBild; for example
        ' LeftProc 25 on a 1920 px wide work area gives Left = 480.
        Me.Left = CInt(Reg.Regulator(Regnr).BorAreaPosandSize.LeftProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100)
        Me.Top = CInt(Reg.Regulator(Regnr).BorAreaPosandSize.TopProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100)
        Me.Width = CInt(Reg.Regulator(Regnr).BorAreaPosandSize.WidthProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100)
        Me.Height = CInt(Reg.Regulator(Regnr).BorAreaPosandSize.HeightProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100)

        ' Client size after placement, used as the base for the layout fractions.
        FormulärBredd = Me.ClientRectangle.Width
        FormulärHöjd = Me.ClientRectangle.Height


    End Sub
    Private Sub PlaceraVerkställKnapp()
        VerkställKnapp.Top = CInt(VerkställKnapp_y * FormulärHöjd)
        VerkställKnapp.Left = CInt(VerkställKnapp_x * FormulärBredd)
        VerkställKnapp.Width = CInt(VerkställKnapp_Bredd * FormulärBredd)
        VerkställKnapp.Height = CInt(VerkställKnapp_höjd * FormulärHöjd)


        Dim Vhöjd As Single = VerkställKnapp.Font.Height
        Dim VVerkställKnappFont As Font = New Font("Arial", VerkställKnapp_höjd * FormulärHöjd, FontStyle.Bold)

        VerkställKnapp.Font = VVerkställKnappFont

    End Sub
    Private Sub PlaceraCloseKnapp()
        CloseKnapp.Top = CInt(CloseKnapp_y * FormulärHöjd)
        CloseKnapp.Left = CInt(CloseKnapp_x * FormulärBredd)
        CloseKnapp.Width = CInt(CloseKnapp_Bredd * FormulärBredd)
        CloseKnapp.Height = CInt(CloseKnapp_höjd * FormulärHöjd)
        CloseKnapp.Text = "  Avbryt  "

        Dim Vhöjd As Single = CloseKnapp.Font.Height
        Dim VCloseFont As Font = New Font("Arial", CloseKnapp_höjd * FormulärHöjd, FontStyle.Bold)
        CloseKnapp.Font = VCloseFont
    End Sub
    Private Sub PlaceraOKKnapp()
        OKKnapp.Top = CInt(OKKnapp_y * FormulärHöjd)
        OKKnapp.Left = CInt(OKKnapp_x * FormulärBredd)
        OKKnapp.Width = CInt(OKKnapp_Bredd * FormulärBredd)
        OKKnapp.Height = CInt(OKKnapp_höjd * FormulärHöjd)
        OKKnapp.Text = "     OK     "


        Dim Vhöjd As Single = OKKnapp.Font.Height
        Dim VOKFont As Font = New Font("Arial", OKKnapp_höjd * FormulärHöjd, FontStyle.Bold)

        OKKnapp.Font = VOKFont
    End Sub
    Private Sub PlaceraBorTextBox()
        BorText.Top = CInt(BorText_y * FormulärHöjd)
        BorText.Left = CInt(BorText_x * FormulärBredd)
        BorText.Width = CInt(BorText_bredd * FormulärBredd)
        BorText.Height = CInt(BorText_höjd * FormulärHöjd)
        BorText.Text = RegForm(Regnr).FixaBortext(T_Börvärde * Reg.Regulator(Regnr).Slope + Reg.Regulator(Regnr).Offset, Regnr)


        Dim Vhöjd As Single = BorText.Font.Height
        Dim VBorTextFont As Font = New Font("Arial", BorText_höjd * FormulärHöjd, FontStyle.Bold)

        BorText.Font = VBorTextFont

    End Sub
    Private Sub PlaceraBorScroll()
        BorScroll.Top = CInt(BorScroll_y * FormulärHöjd)
        BorScroll.Left = CInt(BorScroll_x * FormulärBredd)
        BorScroll.Width = CInt(BorScroll_bredd * FormulärBredd)
        BorScroll.Height = CInt(BorScroll_höjd * FormulärHöjd)

        ' Same inversion as in Load: internal setpoint 0 puts the scrollbar at 100.
        BorScroll.Value = CInt(100 - T_Börvärde)


    End Sub

    Public Sub New(ByVal I As Integer) 'Konstruktor
        Regnr = I 'I=RegNr
        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Refreshes the client size the layout fractions are multiplied by once the user finishes
    ''' resizing.
    ''' </summary>
    Private Sub BorFormulär_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd

        FormulärBredd = Me.ClientRectangle.Width
        FormulärHöjd = Me.ClientRectangle.Height

        PlaceraObjekt()
    End Sub

    Private Sub CloseKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseKnapp.Click

        ' Inverse of PlaceraBorForm: Left 480 on a 1920 px work area is stored as 25. Size is
        ' stored only when Storlekar.BorRutaStällbar allows it.
        Reg.Regulator(Regnr).BorAreaPosandSize.LeftProc(BasicInfo.VBild) = CSng((Me.Left) / BasicInfo.WorkArea.Width * 100)
        Reg.Regulator(Regnr).BorAreaPosandSize.TopProc(BasicInfo.VBild) = CSng((Me.Top) / BasicInfo.WorkArea.Height * 100)
        If Storlekar.BorRutaStällbar Then
            Reg.Regulator(Regnr).BorAreaPosandSize.WidthProc(BasicInfo.VBild) = CSng((Me.Width) / BasicInfo.WorkArea.Width * 100)
            Reg.Regulator(Regnr).BorAreaPosandSize.HeightProc(BasicInfo.VBild) = CSng((Me.Height) / BasicInfo.WorkArea.Height * 100)
        End If
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub BorScroll_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles BorScroll.Scroll
        ' Example: Value 70 gives T_Börvärde 30; with Slope 2 and Offset 10 the text shows the
        ' scaled value 70.
        T_Börvärde = 100 - BorScroll.Value
        ' Setting Text raises TextChanged, which parses the formatted text again, resets the red
        ' background, and may replace T_Börvärde and BorOK with the parsed result.
        BorText.Text = RegForm(Regnr).FixaBortext(T_Börvärde * Reg.Regulator(Regnr).Slope + Reg.Regulator(Regnr).Offset, Regnr)

        BorOK = True

        ' In immediate mode every scroll event calls ApplyNewSetPoint, so each one counts against
        ' the demo limit.
        If Reg.Regulator(Regnr).ApplySetPImmediate Then
            ApplyNewSetPoint()
        End If
    End Sub

    Private Sub BorText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BorText.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Keeps the text box from handling the Enter key itself.
            e.SuppressKeyPress = True
            ApplyNewSetPoint()


        End If
    End Sub

    ''' <summary>
    ''' Example: text 50 with Offset 10 and Slope 2 gives 20, which is accepted. A zero Slope makes
    ''' the Single division give infinity or NaN, both of which fail the range check and leave BorOK
    ''' False. On failure T_Börvärde keeps its last accepted value.
    ''' </summary>
    Private Sub BorText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorText.TextChanged
        Dim Slope, Offset As Single
        Slope = Reg.Regulator(Regnr).Slope
        Offset = Reg.Regulator(Regnr).Offset

        BorText.BackColor = Color.White

        If IsNumeric(BorText.Text) Then
            Dim A As Single = CSng(BorText.Text)
            Dim T_BörT As Single = (A - Offset) / Slope

            If (T_BörT >= 0) And (T_BörT <= 100) Then
                T_Börvärde = T_BörT
                BorOK = True
            Else
                BorOK = False
            End If
        Else
            BorOK = False
        End If

    End Sub
    Private Sub VerkställKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerkställKnapp.Click

        ApplyNewSetPoint()


    End Sub
    Private Sub ApplyNewSetPoint()

        ' The counter is shared and is raised before the BorOK check, so rejected attempts also
        ' count; from the sixth call on, nothing is applied.
        BasicInfo.DDummyCounter += 1

        If BasicInfo.DDummyCounter > 5 Then
            MessageBox.Show("Detta är en demoversion av programmet. Du kan ändra börvärde eller PID-inställning max " _
                            & Str(5) & " gånger.", _
                             Application.ProductName & " - Error", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Stop)
            Exit Sub
        End If

        If BorOK Then
            Reg.Regulator(Regnr).Börvärde = T_Börvärde
            ' Keeps the scrollbar in step with a value typed into the text box; CInt rounds, so
            ' setpoint 30.4 gives Value 70.
            BorScroll.Value = CInt(100 - T_Börvärde)
            ' When LE_Status is False the value is also copied to Abörvärde and shown through
            ' UppDateraBor. Otherwise only UppDateraExt is called.
            If Not Reg.Regulator(Regnr).LE_Status Then
                Reg.Regulator(Regnr).Abörvärde = Reg.Regulator(Regnr).Börvärde
                RegForm(Regnr).UppDateraBor()

                ' The value goes to the card only when all three conditions hold: a JALVELIN_PC
                ' setup, card type 5, and Arduino.SendPIDToCard.
                If BasicInfo.JALVELIN_PC Then
                    If Adda_Globals_Module.IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                        If Arduino.SendPIDToCard Then
                            Arduino.ArduinoBGForm.SendPIDValues(Regnr, False, True, False)
                        End If
                    End If
                End If
            Else
                RegForm(Regnr).UppDateraExt()
            End If

        Else
            ' Rejected input is marked red until the next text change resets it to white.
            BorText.BackColor = Color.Red
            Beep()
        End If


    End Sub
    ''' <summary>
    ''' Shares the demo counter with ApplyNewSetPoint. Once the limit is passed, OK returns before
    ''' Dispose, so the dialog stays open and only Avbryt closes it.
    ''' </summary>
    Private Sub OKKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKKnapp.Click
        BasicInfo.DDummyCounter += 1

        If BasicInfo.DDummyCounter > 5 Then
            MessageBox.Show("Detta är en demoversion av programmet. Du kan ändra börvärde eller PID-inställning max " _
                            & Str(5) & " gånger.", _
                             Application.ProductName & " - Error", _
                             MessageBoxButtons.OK, _
                             MessageBoxIcon.Stop)
            Exit Sub
        End If


        ' Applies T_Börvärde without checking BorOK. Invalid text never updates that field, so
        ' this is the last scrolled or accepted value, or the value read at load.
        Reg.Regulator(Regnr).Börvärde = T_Börvärde
        If Not Reg.Regulator(Regnr).LE_Status Then
            Reg.Regulator(Regnr).Abörvärde = Reg.Regulator(Regnr).Börvärde
            RegForm(Regnr).UppDateraBor()

            If BasicInfo.JALVELIN_PC Then
                If Adda_Globals_Module.IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                    If Arduino.SendPIDToCard Then
                        Arduino.ArduinoBGForm.SendPIDValues(Regnr, False, True, False)
                    End If
                End If
            End If
        Else
            RegForm(Regnr).UppDateraExt()
        End If
        ' Sets Grafik.ForceUpdate after the setpoint is written.
        Grafik.ForceUpdate = True

        ' Saves the position the same way as Avbryt, so the next open of this controller's dialog
        ' reuses it.
        Reg.Regulator(Regnr).BorAreaPosandSize.LeftProc(BasicInfo.VBild) = CSng((Me.Left) / BasicInfo.WorkArea.Width * 100)
        Reg.Regulator(Regnr).BorAreaPosandSize.TopProc(BasicInfo.VBild) = CSng((Me.Top) / BasicInfo.WorkArea.Height * 100)
        If Storlekar.BorRutaStällbar Then
            Reg.Regulator(Regnr).BorAreaPosandSize.WidthProc(BasicInfo.VBild) = CSng((Me.Width) / BasicInfo.WorkArea.Width * 100)
            Reg.Regulator(Regnr).BorAreaPosandSize.HeightProc(BasicInfo.VBild) = CSng((Me.Height) / BasicInfo.WorkArea.Height * 100)
        End If
        Me.Close() : Me.Dispose()

    End Sub

    Private Sub ApplyImmediateCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyImmediateCheckBox.CheckedChanged
        ' Stored on the controller, so the choice remains when the dialog is opened again for the
        ' same Regnr.
        Reg.Regulator(Regnr).ApplySetPImmediate = ApplyImmediateCheckBox.Checked

        If Not Reg.Regulator(Regnr).ApplySetPImmediate Then
            VerkställKnapp.Enabled = True

        Else
            VerkställKnapp.Enabled = False
        End If
    End Sub

    Private Sub ToolTip1_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup

    End Sub
End Class
