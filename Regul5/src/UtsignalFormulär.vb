Option Strict Off
Option Explicit On
''' <summary>
''' Lets the user set one regulator's output signal by hand, as a percentage from 0 to 100, and
''' keeps three views of it in step: the regulator record in Reg.Regulator, the vertical scrollbar
''' and the text box. Typed or scrolled values are held in T_UtVärde and only reach the regulator
''' through ApplyNewOutputValue or OK, unless immediate apply is on, in which case every scroll
''' writes straight through. On a PC with an Arduino board and SendPIDToCard set, applied values are
''' also sent to the card. Load sizes and places the window from per-view percentages of the work
''' area, FormClosing stores them back in the same form, and Activated re-reads the regulator each
''' time the window gains focus.
''' </summary>
Public Class UtFormulär

    ''' <summary>
    ''' Index of the regulator this window edits, used for both Reg.Regulator and RegForm; set in
    ''' the constructor before InitializeComponent.
    ''' </summary>
    Dim Regnr As Integer

    ''' <summary>
    ''' Client-area size captured by PlaceraUtForm; the Placera* methods multiply their fractional
    ''' positions and sizes by these.
    ''' </summary>
    Dim FormulärBredd As Integer
    Dim FormulärHöjd As Integer

    'konstanter vad gäller placering av objekt
    'verkställknapp
    Dim VerkställKnapp_x As Single = 0.4
    ''' <summary>
    ''' Layout values are fractions of the client width (x, Bredd) or height (y, höjd), e.g. 0.1 of
    ''' a 395-pixel-high client puts the top at 39.5 pixels.
    ''' </summary>
    Dim VerkställKnapp_y As Single = 0.1
    Dim VerkställKnapp_Bredd As Single = 0.05
    Dim VerkställKnapp_höjd As Single = 0.04
    'OKknapp
    Dim OKKnapp_x As Single = 0.4
    Dim OKKnapp_y As Single = 0.4
    Dim OKKnapp_Bredd As Single = 0.1
    Dim OKKnapp_höjd As Single = 0.04
    'Closeknapp
    Dim CloseKnapp_x As Single = 0.4
    Dim CloseKnapp_y As Single = 0.25
    Dim CloseKnapp_Bredd As Single = 0.1
    Dim CloseKnapp_höjd As Single = 0.04
    'utsignaltext

    Dim UtText_x As Single = 0.45
    Dim UtText_y As Single = 0.55
    Dim UtText_bredd As Single = 0.33
    Dim UtText_höjd As Single = 0.04
    'utsignal scroll
    Dim UtScroll_x As Single = 0.1
    Dim UtScroll_y As Single = 0.1
    Dim UtScroll_bredd As Single = 0.15
    Dim UtScroll_höjd As Single = 0.8
    'Utsignal
    Dim T_UtVärde As Single = Reg.Regulator(Regnr).Utsignal, T_MinVärde As Single = Reg.Regulator(Regnr).UtMin, T_MaxVärde As Single = Reg.Regulator(Regnr).UtMax
    ''' <summary>
    ''' UtOK is true only while the text box holds a number from 0 to 100, and gates
    ''' ApplyNewOutputValue.
    ''' </summary>
    Dim UtOK As Boolean = True, MinOK As Boolean = True, MaxOK As Boolean = True
    Dim MinText_x As Single = 0.4, MaxText_x As Single = 0.65, MinMaxText_y As Single = 0.9, MinMaxText_Bredd As Single = 0.2, MinMaxText_höjd As Single = 0.025
    Dim Gränslabel_x As Single = 0.35, Gränslabel1_y As Single = 0.8, Gränslabel2_y As Single = 0.85, Gränslabel_Bredd As Single = 0.3, Gränslabel_Höjd As Single = 0.025
    Private Sub PlaceraObjekt()


    End Sub
    ''' <summary>
    ''' Activated calls this every time the window gains focus, so text typed but not yet applied is
    ''' replaced by the regulator's current output.
    ''' </summary>
    Public Sub PopulateForm()
        '  **********************************************************
        '  Fyller formuläret med aktuella värden
        '  **********************************************************
        UtTextBox.Text = Str(FormatNumber(Reg.Regulator(Regnr).Utsignal, Reg.Regulator(Regnr).Utdec))
        UtMinLabel.Text = FormatNumber(Reg.Regulator(Regnr).UtMin, Reg.Regulator(Regnr).Utdec) & "%"
        UtMaxLabel.Text = FormatNumber(Reg.Regulator(Regnr).UtMax, Reg.Regulator(Regnr).Utdec) & "%"
        ' The limit labels are shown only when the limits are narrower than the full 0 to 100
        ' range, e.g. UtMin 10 and UtMax 100 shows them, while 0 and 100 hides them.
        If Reg.Regulator(Regnr).UtMin > 0.0# Or Reg.Regulator(Regnr).UtMax < 100.0# Then
            UtMinLabel.Visible = True
            UtMaxLabel.Visible = True
            GränsLabel1.Visible = True
            GränsLabel2.Visible = True

        Else
            UtMinLabel.Visible = False
            UtMaxLabel.Visible = False
            GränsLabel1.Visible = False
            GränsLabel2.Visible = False
        End If
        ' With immediate apply on, every scroll already writes the output, so the apply button is
        ' disabled.
        If Reg.Regulator(Regnr).ApplyOutImmediate = False Then
            ApplyImmediateCheckBox.Checked = False
            VerkställKnapp.Enabled = True
        Else
            ApplyImmediateCheckBox.Checked = True
            VerkställKnapp.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Position and size are stored as percentages of the work area, one set per view indexed by
    ''' BasicInfo.VBild; e.g. LeftProc 25 on a 1920-pixel-wide work area gives Left = 480.
    ''' </summary>
    Private Sub PlaceraUtForm()
        '************************************************************
        '
        ' Placerar formuläret på skärmen
        '
        '  I X,Y-koordinater, världskoordinater för början av
        '  formuläret.
        '
        '  I Bredd,Höjd, fönstrets bredd och höjd i procent
        '  av skärmens bredd och höjd.
        '
        ' Om utrutan inte är ställbar används rutans
        ' standardstorlekar
        '
        '*************************************************************

        Me.Left = Reg.Regulator(Regnr).UtAreaPosandSize.LeftProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100
        Me.Top = Reg.Regulator(Regnr).UtAreaPosandSize.TopProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100
        ' When the window is not resizable, the stored size is ignored and the standard
        ' percentages from Storlekar are used instead, while the position still comes from the
        ' regulator.
        If Storlekar.UtRutaStällbar Then

            Me.Width = Reg.Regulator(Regnr).UtAreaPosandSize.WidthProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100
            Me.Height = Reg.Regulator(Regnr).UtAreaPosandSize.HeightProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100

        Else
            Me.Width = Storlekar.UtStdBredd * BasicInfo.WorkArea.Width / 100
            Me.Height = Storlekar.UtStdHöjd * BasicInfo.WorkArea.Height / 100

        End If

        'Spara konfiguration
        FormulärBredd = MyBase.ClientRectangle.Width
        ' Must run after Width and Height are set, because the client rectangle depends on them.
        FormulärHöjd = MyBase.ClientRectangle.Height

    End Sub
    Private Sub PlaceraVerkställKnapp()
        'denna funkar
        VerkställKnapp.Top = VerkställKnapp_y * FormulärHöjd
        VerkställKnapp.Left = VerkställKnapp_x * FormulärBredd
        VerkställKnapp.Width = VerkställKnapp_Bredd * FormulärBredd
        VerkställKnapp.Height = VerkställKnapp_höjd * FormulärHöjd
        Dim ChH As Single = VerkställKnapp.Font.Height
        ' The font's em size in points equals the control's pixel height, e.g. 0.04 × 395 = 15.8
        ' for both; any sizing style of this kind makes the text scale with the window.
        VerkställKnapp.Font = New Font("Arial", VerkställKnapp_höjd * FormulärHöjd, FontStyle.Bold)
    End Sub
    Private Sub PlaceraCloseKnapp()
        CloseKnapp.Top = CloseKnapp_y * FormulärHöjd
        CloseKnapp.Left = CloseKnapp_x * FormulärBredd
        CloseKnapp.Width = CloseKnapp_Bredd * FormulärBredd
        CloseKnapp.Height = CloseKnapp_höjd * FormulärHöjd
        CloseKnapp.Text = "  Avbryt  "
        Dim ChH As Single = CloseKnapp.Font.Height
        CloseKnapp.Font = New Font("Arial", CloseKnapp_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraOKKnapp()
        OKKnapp.Top = OKKnapp_y * FormulärHöjd
        OKKnapp.Left = OKKnapp_x * FormulärBredd
        OKKnapp.Width = OKKnapp_Bredd * FormulärBredd
        OKKnapp.Height = OKKnapp_höjd * FormulärHöjd
        OKKnapp.Text = "     OK     "
        Dim ChH As Single = OKKnapp.Font.Height
        OKKnapp.Font = New Font("Arial", OKKnapp_höjd * FormulärHöjd, FontStyle.Bold)
    End Sub
    Private Sub PlaceraUttExtBox()

        UtTextBox.Top = UtText_y * FormulärHöjd
        UtTextBox.Left = UtText_x * FormulärBredd
        UtTextBox.Width = UtText_bredd * FormulärBredd
        UtTextBox.Height = UtText_höjd * FormulärHöjd
        ' The text comes from the regulator form's formatter, so it matches what the scroll
        ' handler writes.
        UtTextBox.Text = RegForm(Regnr).FixaUtText(T_UtVärde, Regnr)
        Dim ChH As Single = UtTextBox.Font.Height
        UtTextBox.Font = New Font("Arial", UtText_höjd * FormulärHöjd, FontStyle.Bold)
    End Sub
    Private Sub PlaceraGränsLabel1()

        GränsLabel1.Top = Gränslabel1_y * FormulärHöjd
        GränsLabel1.Left = Gränslabel_x * FormulärBredd
        GränsLabel1.Width = Gränslabel_Bredd * FormulärBredd
        GränsLabel1.Height = Gränslabel_Höjd * FormulärHöjd

        Dim ChH As Single = GränsLabel1.Font.Height
        GränsLabel1.Font = New Font("Arial", Gränslabel_Höjd * FormulärHöjd, FontStyle.Regular)

    End Sub
    Private Sub PlaceraGränsLabel2()

        GränsLabel2.Top = Gränslabel2_y * FormulärHöjd
        GränsLabel2.Left = Gränslabel_x * FormulärBredd
        GränsLabel2.Width = Gränslabel_Bredd * FormulärBredd
        GränsLabel2.Height = Gränslabel_Höjd * FormulärHöjd

        Dim ChH As Single = GränsLabel1.Font.Height
        GränsLabel2.Font = New Font("Arial", Gränslabel_Höjd * FormulärHöjd, FontStyle.Regular)

    End Sub
    Private Sub PlaceraUtScroll()

        UtScroll.Top = UtScroll_y * FormulärHöjd
        UtScroll.Left = UtScroll_x * FormulärBredd
        UtScroll.Width = UtScroll_bredd * FormulärBredd
        UtScroll.Height = UtScroll_höjd * FormulärHöjd
        ' The scrollbar is inverted so that the top means 100 %: an output of 30 gives Value 70.
        UtScroll.Value = 100 - T_UtVärde
    End Sub
    Public Sub New(ByVal I As Integer)
        MyBase.New()
        Regnr = I
        InitializeComponent()

    End Sub


    Private Sub CloseKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseKnapp.Click

        ' Close ends the dialog (FormClosing stores its position; under Mono a dialog that is only
        ' disposed leaves its owner disabled); the Disposed handler then clears OutOpen.
        Me.Close() : Me.Dispose()

    End Sub
    Private Sub UtTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles UtTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key keeps Enter from reaching the single-line text box, so Enter
            ' only applies the value.
            e.SuppressKeyPress = True
            ApplyNewOutputValue()
        End If

    End Sub
    Private Sub UtText_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UtTextBox.TextChanged

        Dim UtMottagetVärde As Single
        ' Any edit clears the red error colour that a failed apply set.
        UtTextBox.BackColor = Color.White
        If IsNumeric(UtTextBox.Text) Then
            UtMottagetVärde = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(UtTextBox.Text))

            ' An out-of-range number leaves T_UtVärde at the last accepted value and only clears
            ' UtOK.
            If UtMottagetVärde >= 0.0# And UtMottagetVärde <= 100.0# Then

                T_UtVärde = UtMottagetVärde
                UtOK = True
            Else
                UtOK = False
            End If
        Else
            UtOK = False
        End If
    End Sub


    Private Sub VerkställKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerkställKnapp.Click

        ApplyNewOutputValue()

        ' The value goes to the card only when all three conditions hold: a JALVELIN PC, an
        ' Arduino board and SendPIDToCard set.
        If BasicInfo.JALVELIN_PC Then
            If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
                If Arduino.SendPIDToCard Then
                    ' The apply and scroll paths pass (False, False, True) here, while OK passes
                    ' (True, False, False).
                    Arduino.ArduinoBGForm.SendPIDValues(Regnr, False, False, True)
                End If
            End If
        End If


    End Sub
    Private Sub ApplyNewOutputValue()
        If UtOK Then
            Reg.Regulator(Regnr).Utsignal = T_UtVärde
            ' Assigning the Single to the Integer Value rounds it: 100 − 42.6 = 57.4 becomes 57,
            ' so a later scroll reads back 43.
            UtScroll.Value = 100 - T_UtVärde
            RegForm(Regnr).UppDateraUt()

        Else
            UtTextBox.BackColor = Color.Red
            ' Invalid text is not written; the box turns red and stays red until the next edit.
            Beep()

        End If

    End Sub

    Private Sub OKKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKKnapp.Click


        ' T_UtVärde only ever holds values that passed the 0–100 check or came from the scrollbar,
        ' so OK stores the last accepted value even if the box currently shows invalid text.
        Reg.Regulator(Regnr).Utsignal = T_UtVärde
        RegForm(Regnr).UppDateraUt()
        If BasicInfo.JALVELIN_PC Then
            If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
                If Arduino.SendPIDToCard Then
                    Arduino.ArduinoBGForm.SendPIDValues(Regnr, True, False, False)
                End If
            End If
        End If
        Me.Close() : Me.Dispose()

    End Sub

    Private Sub UtFormulär_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        PopulateForm()
    End Sub

    Private Sub UtFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the open flag and forces a redraw so the rest of the program sees the window
        ' gone.
        BasicInfo.OutOpen = False
        Grafik.ForceUpdate = True

    End Sub

    Private Sub UtFormulär_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick

        Dim OutLimitsForm As New OutLimitsFormulär(Regnr)
        ' Modal, so this window waits; when focus returns, Activated re-runs PopulateForm and the
        ' limit labels pick up any changed limits.
        OutLimitsForm.ShowDialog()


    End Sub

 
    ''' <summary>
    ''' The reverse of PlaceraUtForm: e.g. Left 480 on a 1920-pixel work area is stored as 25 %.
    ''' Size is stored only when the window is resizable.
    ''' </summary>
    Private Sub UtFormulär_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Kontrollera var formuläret hamnar
        '*************************************************************
        ' Sparar startkonfigurationen för formuläret i procent
        ' av skärmens storlek.
        '************************************************************


        Reg.Regulator(Regnr).UtAreaPosandSize.LeftProc(BasicInfo.VBild) = (Me.Left / BasicInfo.WorkArea.Width) * 100
        Reg.Regulator(Regnr).UtAreaPosandSize.TopProc(BasicInfo.VBild) = (Me.Top / BasicInfo.WorkArea.Height) * 100
        If Storlekar.UtRutaStällbar Then
            Reg.Regulator(Regnr).UtAreaPosandSize.WidthProc(BasicInfo.VBild) = (Me.Width / BasicInfo.WorkArea.Width) * 100
            Reg.Regulator(Regnr).UtAreaPosandSize.HeightProc(BasicInfo.VBild) = (Me.Height / BasicInfo.WorkArea.Height) * 100
        End If

    End Sub

    Private Sub UtFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        BackColor = Reg.RegRutEgenskaper.Bg_farg
        PlaceraUtForm()

        Text = Reg.Regulator(Regnr).KretsNamn & " - Utsignal"
        ' Replaces the value taken from the regulator when the fields were initialised, now that
        ' Regnr holds this window's index.
        T_UtVärde = Reg.Regulator(Regnr).Utsignal
        PlaceraObjekt()

        BasicInfo.OutOpen = True
        ' Same inversion as PlaceraUtForm: top of the bar means 100 %.
        UtScroll.Value = 100 - Reg.Regulator(Regnr).Utsignal
        ToolTip1.SetToolTip(UtMinLabel, "Dubbelklicka för att öppna fönster för utsignalsbegränsningar")
        ToolTip1.SetToolTip(UtMaxLabel, "Dubbelklicka för att öppna fönster för utsignalsbegränsningar")
        ToolTip1.SetToolTip(GränsLabel1, "Dubbelklicka för att öppna fönster för utsignalsbegränsningar")
        ToolTip1.SetToolTip(GränsLabel2, "Dubbelklicka för att öppna fönster för utsignalsbegränsningar")
        ToolTip1.SetToolTip(ApplyImmediateCheckBox, "Verkställ omedelbart när scrollbar ändras.")

    End Sub

    Private Sub UtScroll_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles UtScroll.Scroll

        ' Undoes the inversion: Value 70 gives an output of 30.
        T_UtVärde = 100 - UtScroll.Value
        ' Setting the text raises TextChanged, which re-validates it and sets UtOK before the
        ' apply below reads it.
        UtTextBox.Text = RegForm(Regnr).FixaUtText(T_UtVärde, Regnr)
        If Reg.Regulator(Regnr).ApplyOutImmediate Then
            ApplyNewOutputValue()
            If BasicInfo.JALVELIN_PC Then
                If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
                    If Arduino.SendPIDToCard Then
                        Arduino.ArduinoBGForm.SendPIDValues(Regnr, False, False, True)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub SetLabelTextWrap()

        'Radbryta gränstexten om det behövs

        Dim Avbrottsposition As Integer = 20
        Dim StringLängd As Integer = GränsLabel1.Text.Length

        ' Insert needs the text to be at least 20 characters long; the designer text is 22.
        Dim Stringen As String = GränsLabel1.Text.Insert(Avbrottsposition, vbCrLf)
        GränsLabel1.Text = Stringen


    End Sub




    Private Sub UtMinLabel_Click(sender As Object, e As EventArgs) Handles UtMinLabel.Click
        Dim OutLimitsForm As New OutLimitsFormulär(Regnr)
        OutLimitsForm.ShowDialog()
    End Sub
    Private Sub UtMaxLabel_Click(sender As Object, e As EventArgs) Handles UtMaxLabel.Click
        Dim OutLimitsForm As New OutLimitsFormulär(Regnr)
        OutLimitsForm.ShowDialog()
    End Sub
    Private Sub GränsLabel1_Click(sender As Object, e As EventArgs) Handles GränsLabel1.Click
        Dim OutLimitsForm As New OutLimitsFormulär(Regnr)
        OutLimitsForm.ShowDialog()
    End Sub

    Private Sub GränsLabel2_Click(sender As Object, e As EventArgs) Handles GränsLabel2.Click
        Dim OutLimitsForm As New OutLimitsFormulär(Regnr)
        OutLimitsForm.ShowDialog()
    End Sub

    Private Sub ApplyImmediateCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles ApplyImmediateCheckBox.CheckedChanged
        ' PopulateForm sets Checked back to the same value, which raises no further
        ' CheckedChanged, so this does not loop; it also updates the apply button.
        Reg.Regulator(Regnr).ApplyOutImmediate = ApplyImmediateCheckBox.Checked
        PopulateForm()

    End Sub


End Class
