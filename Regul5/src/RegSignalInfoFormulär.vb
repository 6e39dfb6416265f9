''' <summary>
''' Shows one controller's output parts as vertical bars around a zero line that moves with the
''' limits, with each part's value printed underneath. CalcStapelLimits turns the positions of the
''' scale labels and the shared Min/Max limits into pixel geometry and places the bars. UpdateStapel
''' scales one value into one bar using that geometry, and UpdateInfoLabels calls it for each part
''' it shows while rebuilding the sum. All settings live in RegModul.Reg.RegInfoSettings, so the
''' text boxes write there and the drawing reads from there. The geometry must be computed before
''' any bar is sized, so Load runs CalcStapelLimits first and the timer re-runs it every eleventh
''' tick.
''' </summary>
Public Class RegSignalInfoFormulär

    ''' <summary>
    ''' Index into RegModul.Reg.Regulator, set only by the constructor and read by every method that
    ''' looks at controller values.
    ''' </summary>
    Dim RegNr As Integer

    ''' <summary>
    ''' Pixel distance from the centre of the max label to the centre of the min label, which is the
    ''' full height the bars can span.
    ''' </summary>
    Dim StapelSize As Single
    Dim StapelSizePlus As Single    '   Stapeln över nolla
    ''' <summary>
    ''' Held as Integer, so the Single result is rounded when stored; for example 93.5 becomes 94.
    ''' </summary>
    Dim StapelSizeMinus As Integer  '   Stapeln under nolla
    ''' <summary>
    ''' Y pixel of the zero line, rounded to Integer; for example 108.5 is stored as 108 because VB
    ''' rounds halves to the even number.
    ''' </summary>
    Dim StapelZero As Integer       '   Position på nolla
    Dim StapelTop As Single
    Dim StapelBottom As Single

    ''' <summary>
    ''' Left positions of the header labels, copied in CalcStapelLimits so each bar lines up under
    ''' its header.
    ''' </summary>
    Dim PLeft As Integer
    Dim ILeft As Integer
    Dim DLeft As Integer
    Dim BiasLeft As Integer
    Dim FFLeft As Integer
    Dim SummaLeft As Integer

    Const Stapelbredd As Integer = 15 'Höjden på labels bestämmer visningsområdet

    ''' <summary>
    ''' Counts timer ticks between full geometry recalculations and is reset to zero after each one.
    ''' </summary>
    Dim CounterCalcZeroStapel As Integer

    ''' <summary>
    ''' Order matters here: the text boxes are filled first, which fires their TextChanged handlers
    ''' and writes the same values back to the settings; then the geometry is computed; and only
    ''' then are the bars drawn.
    ''' </summary>
    Private Sub RegSignalInfoFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Regulatorvärden - " & RegModul.Reg.Regulator(RegNr).KretsNamn

        'Visa start inställningsvärden
        DecTextBox.Text = RegModul.Reg.RegInfoSettings.Decimaler

        ' Min/Max are shown in the text boxes, and the scale end labels below also get their text
        ' here at load.
        MaxTextBox.Text = RegModul.Reg.RegInfoSettings.MaxLimit
        MinTextBox.Text = RegModul.Reg.RegInfoSettings.MinLimit

        ShowUpdateStatus()

        ' Str puts a leading space in front of a positive number; UpdTextBox_TextChanged still
        ' reads it as numeric.
        UpdTextBox.Text = Str(RegModul.Reg.RegInfoSettings.UpdateTime)
        SetRegInfoTimerInterval()

        StapelMinLabel.Text = RegModul.Reg.RegInfoSettings.MinLimit
        StapelMaxLabel.Text = RegModul.Reg.RegInfoSettings.MaxLimit

        I_label.Text = ""
        Bias_label.Text = ""

        D_label.Text = ""
        FF_label.Text = ""

        ' Every bar gets the same fixed width before CalcStapelLimits sets its Left.
        PStapelLabel.Width = Stapelbredd
        IStapelLabel.Width = Stapelbredd
        DStapelLabel.Width = Stapelbredd
        BiasStapelLabel.Width = Stapelbredd
        FFStapelLabel.Width = Stapelbredd
        SummaStapelLabel.Width = Stapelbredd

        CalcStapelLimits()

        UpdateInfoLabels()

        ' Decides once at load whether the D detail window can be opened; it is not checked again
        ' while the form is open.
        D_Check(RegNr)

        ToolTip1.SetToolTip(D_InfoButton, "Öppnar fönster med information om D-värdet.")
        ToolTip1.SetToolTip(InfoButton, "Öppnar fönster med detaljerad information om regulatorn.")

    End Sub


    ''' <summary>
    ''' The controller index can only be supplied here, and Load depends on it, so the form must be
    ''' built with this constructor before it is shown.
    ''' </summary>
    Public Sub New(ByVal MyRegNr As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        RegNr = MyRegNr


    End Sub

    ''' <summary>
    ''' The button is enabled only when RegTyp is 2 or 4 and Dtid is positive; in every other case
    ''' it is disabled.
    ''' </summary>
    Private Sub D_Check(ByVal RegNr As Integer)

        If (RegModul.Reg.Regulator(RegNr).RegTyp = 2 Or RegModul.Reg.Regulator(RegNr).RegTyp = 4) _
            And RegModul.Reg.Regulator(RegNr).Dtid > 0 _
            Then
            D_InfoButton.Enabled = True
        Else
            D_InfoButton.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The on/off state is stored in the shared settings, not on the form, so reopening the form
    ''' brings back the last choice and starts or stops the timer to match.
    ''' </summary>
    Private Sub ShowUpdateStatus()
        'Visar nuvarande uppdateringsläge
        If RegModul.Reg.RegInfoSettings.UpdateStatus Then

            RegInfoTimer.Enabled = True
            UpdateButton.Text = "Uppdatering är På"
        Else
            RegInfoTimer.Enabled = False
            UpdateButton.Text = "Uppdatering är AV"
        End If
    End Sub

    ''' <summary>
    ''' Recomputes all bar geometry from the current label positions and limits, and sets which bars
    ''' are visible with the same conditions that UpdateInfoLabels uses to fill values.
    ''' </summary>
    Private Sub CalcStapelLimits()
        Dim PlusFraction As Single

        ' Uses label centres as the ends of the scale; at design size the top is 9 + 13/2 = 15.5
        ' and the bottom is 208 - 13/2 = 201.5, which gives a StapelSize of 186.
        StapelTop = StapelMaxLabel.Top + StapelMaxLabel.Height / 2
        StapelBottom = StapelMinLabel.Bottom - StapelMinLabel.Height / 2

        StapelSize = StapelBottom - StapelTop

        ' This is the fraction of the height that lies above zero: MaxLimit /
        ' (MaxLimit + |MinLimit|). With Max 100 and Min -100 it is 0.5; with Min 0 it is 1, so
        ' zero sits at the bottom. The sign of MinLimit does not matter because of the Abs.
        PlusFraction = RegModul.Reg.RegInfoSettings.MaxLimit / Math.Abs(RegModul.Reg.RegInfoSettings.MaxLimit + Math.Abs(RegModul.Reg.RegInfoSettings.MinLimit))
        ' Example: 186 * 0.5 + 15.5 = 108.5, which is stored as 108.
        StapelZero = StapelSize * PlusFraction + StapelTop
        'Flytta nolla-shapes
        ZeroLineShape.Y1 = StapelZero
        ZeroLineShape.Y2 = StapelZero
        ZeroLabel.Top = StapelZero - ZeroLabel.Height / 2

        ' Continuing the example, the part above zero is 108 - 15.5 = 92.5 and the part below zero
        ' is 201.5 - 108 = 93.5, stored as 94.
        StapelSizePlus = StapelZero - StapelTop     '   Stapeln över nolla
        StapelSizeMinus = StapelBottom - StapelZero 'Stapeln under nolla

        'Spara nuvarande värden som kan ändras vid OPTON
        PLeft = PLabel.Left
        ILeft = ILabel.Left
        DLeft = DLabel.Left
        BiasLeft = BiasLabel.Left
        FFLeft = FFLabel.Left
        SummaLeft = SummaLabel.Left

        'sätter stapelns LEFT position och visa flagga
        PStapelLabel.Left = PLeft
        IStapelLabel.Left = ILeft

        ' A bar's Left is set only when it is shown; a hidden bar keeps its old position.
        If RegModul.Reg.Regulator(RegNr).Dtid > 0 Then
            DStapelLabel.Left = DLeft
            DStapelLabel.Visible = True
        Else
            DStapelLabel.Visible = False
        End If

        If RegModul.Reg.Regulator(RegNr).BiasStatus Then
            BiasStapelLabel.Left = BiasLeft
            BiasStapelLabel.Visible = True
            IStapelLabel.Visible = False
        Else
            BiasStapelLabel.Visible = False
            IStapelLabel.Visible = True
        End If

        ' Both FF flags must be true; VB's And evaluates both of them either way.
        If RegModul.Reg.Regulator(RegNr).FF_used And RegModul.Reg.Regulator(RegNr).FF_on Then
            FFStapelLabel.Left = FFLeft
            FFStapelLabel.Visible = True
        Else
            FFStapelLabel.Visible = False
        End If

        SummaStapelLabel.Left = SummaLeft

    End Sub

    ''' <summary>
    ''' Selector values: 1 = P, 2 = I, 4 = D, 5 = Bias, 6 = FF, 7 = sum; 3 is not handled. A
    ''' positive value grows upward from zero, scaled against MaxLimit; a zero or negative value
    ''' hangs down from zero, scaled by its absolute ratio to MinLimit.
    ''' </summary>
    Private Sub UpdateStapel(ByVal I As Integer)
        Dim NewHeightBottom As Integer  'Stapelns höjd
        Dim NewHeightPlus As Integer
        Dim NewHeightMinus As Integer
        Dim NewTop As Integer
        Dim Avvikelse As Single

        Select Case I

            Case 1
                'P-värde
                If RegModul.Reg.Regulator(RegNr).pdu > 0 Then
                    ' Example: pdu 50 with MaxLimit 100 gives 0.5, and 0.5 * 92.5 = 46.25, which
                    ' becomes a height of 46.
                    Avvikelse = Andel(RegModul.Reg.Regulator(RegNr).pdu, RegModul.Reg.RegInfoSettings.MaxLimit)
                    NewHeightPlus = Avvikelse * StapelSizePlus 'Stapelns höjd
                    NewTop = StapelZero - NewHeightPlus
                    NewHeightBottom = NewTop + NewHeightPlus
                    ' Because NewHeightBottom is NewTop + NewHeightPlus, this always comes out as
                    ' StapelZero - StapelZero = 0. So the bar's top is NewTop + 1, which is 108 -
                    ' 46 + 1 = 63 in the example.
                    NewHeightMinus = NewHeightBottom - StapelZero

                    PStapelLabel.Top = NewTop + NewHeightMinus + 1
                    PStapelLabel.Height = NewHeightPlus

                Else
                    ' Example: pdu -25 with MinLimit -100 gives 0.25, and 0.25 * 94 = 23.5, which
                    ' is stored as a height of 24. A value of exactly zero also comes here and
                    ' gets height 0.
                    Avvikelse = Math.Abs(Andel(RegModul.Reg.Regulator(RegNr).pdu, RegModul.Reg.RegInfoSettings.MinLimit))

                    NewHeightPlus = Avvikelse * StapelSizeMinus 'Stapelns höjd
                    PStapelLabel.Height = Avvikelse * StapelSizeMinus
                    PStapelLabel.Top = StapelZero

                End If

            Case 2

                'I-värde
                'Kolla om stapeln är + eller -
                If RegModul.Reg.Regulator(RegNr).idu > 0 Then
                    Avvikelse = Andel(RegModul.Reg.Regulator(RegNr).idu, RegModul.Reg.RegInfoSettings.MaxLimit)
                    NewHeightPlus = Avvikelse * StapelSizePlus 'Stapelns höjd
                    NewTop = StapelZero - NewHeightPlus
                    NewHeightBottom = NewTop + NewHeightPlus
                    NewHeightMinus = NewHeightBottom - StapelZero

                    IStapelLabel.Height = NewHeightPlus
                    IStapelLabel.Top = NewTop + NewHeightMinus + 1

                Else
                    Avvikelse = Math.Abs(Andel(RegModul.Reg.Regulator(RegNr).idu, RegModul.Reg.RegInfoSettings.MinLimit))

                    IStapelLabel.Height = Avvikelse * StapelSizeMinus

                    IStapelLabel.Top = StapelZero
                End If
            ' D, Bias and FF below follow exactly the same above-zero and below-zero scaling as P
            ' and I.
            Case 4
                'D-värde
                If RegModul.Reg.Regulator(RegNr).dduFinal > 0 Then
                    Avvikelse = Andel(RegModul.Reg.Regulator(RegNr).dduFinal, RegModul.Reg.RegInfoSettings.MaxLimit)
                    NewHeightPlus = Avvikelse * StapelSizePlus 'Stapelns höjd
                    NewTop = StapelZero - NewHeightPlus
                    NewHeightBottom = NewTop + NewHeightPlus
                    NewHeightMinus = NewHeightBottom - StapelZero

                    DStapelLabel.Height = NewHeightPlus
                    DStapelLabel.Top = NewTop + NewHeightMinus + 1

                Else
                    Avvikelse = Math.Abs(Andel(RegModul.Reg.Regulator(RegNr).dduFinal, RegModul.Reg.RegInfoSettings.MinLimit))

                    DStapelLabel.Height = Avvikelse * StapelSizeMinus

                    DStapelLabel.Top = StapelZero


                End If
            Case 5
                'Bias
                If RegModul.Reg.Regulator(RegNr).Bias > 0 Then
                    Avvikelse = Andel(RegModul.Reg.Regulator(RegNr).Bias, RegModul.Reg.RegInfoSettings.MaxLimit)
                    NewHeightPlus = Avvikelse * StapelSizePlus 'Stapelns höjd
                    NewTop = StapelZero - NewHeightPlus
                    NewHeightBottom = NewTop + NewHeightPlus
                    NewHeightMinus = NewHeightBottom - StapelZero


                    BiasStapelLabel.Height = NewHeightPlus
                    BiasStapelLabel.Top = NewTop + NewHeightMinus + 1

                Else
                    Avvikelse = Math.Abs(Andel(RegModul.Reg.Regulator(RegNr).Bias, RegModul.Reg.RegInfoSettings.MinLimit))

                    BiasStapelLabel.Height = Avvikelse * StapelSizeMinus

                    BiasStapelLabel.Top = StapelZero


                End If

            Case 6
                'FF

                If RegModul.Reg.Regulator(RegNr).FF_du > 0 Then
                    Avvikelse = Andel(RegModul.Reg.Regulator(RegNr).FF_du, RegModul.Reg.RegInfoSettings.MaxLimit)
                    NewHeightPlus = Avvikelse * StapelSizePlus 'Stapelns höjd
                    NewTop = StapelZero - NewHeightPlus
                    NewHeightBottom = NewTop + NewHeightPlus
                    NewHeightMinus = NewHeightBottom - StapelZero


                    FFStapelLabel.Height = NewHeightPlus
                    FFStapelLabel.Top = NewTop + NewHeightMinus + 1

                Else
                    Avvikelse = Math.Abs(Andel(RegModul.Reg.Regulator(RegNr).FF_du, RegModul.Reg.RegInfoSettings.MinLimit))

                    FFStapelLabel.Height = Avvikelse * StapelSizeMinus

                    FFStapelLabel.Top = StapelZero


                End If
            ' The sum follows the same above-zero and below-zero scaling as the parts.
            Case 7

                'Summa
                If RegModul.Reg.RegInfoSettings.Summa > 0 Then
                    Avvikelse = Andel(RegModul.Reg.RegInfoSettings.Summa, RegModul.Reg.RegInfoSettings.MaxLimit)
                    NewHeightPlus = Avvikelse * StapelSizePlus 'Stapelns höjd
                    NewTop = StapelZero - NewHeightPlus
                    NewHeightBottom = NewTop + NewHeightPlus
                    NewHeightMinus = NewHeightBottom - StapelZero

                    SummaStapelLabel.Height = NewHeightPlus
                    SummaStapelLabel.Top = NewTop + NewHeightMinus + 1
                Else
                    Avvikelse = Math.Abs(Andel(RegModul.Reg.RegInfoSettings.Summa, RegModul.Reg.RegInfoSettings.MinLimit))

                    SummaStapelLabel.Height = Avvikelse * StapelSizeMinus

                    SummaStapelLabel.Top = StapelZero
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Ratio of a value to a limit; a zero limit gives 0.
    ''' </summary>
    Private Function Andel(ByVal Värde As Double, ByVal Gräns As Double) As Single
        If Gräns = 0 Then Return 0
        Return Värde / Gräns
    End Function

    ''' <summary>
    ''' Called once at load and on every timer tick. It resets the shared Summa and adds only the
    ''' parts that are shown, so the sum always matches the visible bars. A part that gets switched
    ''' off keeps its last printed text.
    ''' </summary>
    Private Sub UpdateInfoLabels()
        'P värdet
        RegModul.Reg.RegInfoSettings.Summa = 0
        P_label.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).pdu, RegModul.Reg.RegInfoSettings.Decimaler)
        RegModul.Reg.RegInfoSettings.Summa += RegModul.Reg.Regulator(RegNr).pdu
        UpdateStapel(1)

        'I-värdet
        If RegModul.Reg.Regulator(RegNr).BiasStatus = False Then
            ' Decimaler is read again on every call, so a change in DecTextBox shows up on the
            ' next update.
            I_label.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).idu, RegModul.Reg.RegInfoSettings.Decimaler)
            RegModul.Reg.RegInfoSettings.Summa += RegModul.Reg.Regulator(RegNr).idu
            UpdateStapel(2)
        Else
            Bias_label.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).Bias, RegModul.Reg.RegInfoSettings.Decimaler)
            RegModul.Reg.RegInfoSettings.Summa += RegModul.Reg.Regulator(RegNr).Bias
            UpdateStapel(5)

        End If
        'D-värde
        If RegModul.Reg.Regulator(RegNr).Dtid > 0 Then
            D_label.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).dduFinal, RegModul.Reg.RegInfoSettings.Decimaler)
            RegModul.Reg.RegInfoSettings.Summa += RegModul.Reg.Regulator(RegNr).dduFinal
            UpdateStapel(4)

        End If
        'FF-värde
        If RegModul.Reg.Regulator(RegNr).FF_used And RegModul.Reg.Regulator(RegNr).FF_on Then
            FF_label.Text = FormatNumber(RegModul.Reg.Regulator(RegNr).FF_du, RegModul.Reg.RegInfoSettings.Decimaler)
            RegModul.Reg.RegInfoSettings.Summa += RegModul.Reg.Regulator(RegNr).FF_du
            UpdateStapel(6)

        End If
        ' Example: P 50, I 20 and D 5 give a Summa of 75, and its bar height is 0.75 * 92.5 =
        ' 69.375, stored as 69.
        Summa_label.Text = FormatNumber(RegModul.Reg.RegInfoSettings.Summa, RegModul.Reg.RegInfoSettings.Decimaler)
        UpdateStapel(7)

    End Sub

    ''' <summary>
    ''' Closes the form through the shared MyRegSignalInfoForm reference, disposes the host panel on
    ''' HuvudFormulär, and then clears both references.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        MyRegSignalInfoForm.Close()

        HuvudFormulär.RegSignalInfoPanel.Dispose()

        MyRegSignalInfoForm = Nothing
        HuvudFormulär.RegSignalInfoPanel = Nothing
    End Sub

    ''' <summary>
    ''' Non-numeric text is ignored, values above 10 are capped at 10, and negative values are not
    ''' stored; a value that is accepted is used from the next update onward.
    ''' </summary>
    Private Sub DecTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecTextBox.TextChanged
        Dim Decimaler As Single

        If IsNumeric(DecTextBox.Text) Then
            Decimaler = DecTextBox.Text
            If Decimaler > 10 Then Decimaler = 10
            If Decimaler >= 0 Then
                RegModul.Reg.RegInfoSettings.Decimaler = Decimaler
            End If
        End If

    End Sub


    Private Sub MinTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MinTextBox.KeyDown
        'Returtangent
        If e.KeyCode = Keys.Enter Then
            CalcStapelLimits()
        End If
    End Sub

    ''' <summary>
    ''' Stores MinLimit and shows it on the scale's end label as soon as the text becomes numeric,
    ''' but the zero line only moves when CalcStapelLimits runs next, which happens on Enter, a
    ''' resize, a mouse-up or the periodic tick recount.
    ''' </summary>
    Private Sub MinTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinTextBox.TextChanged
        Dim MinLimit As Single
        Dim MyValue As String

        'Konvertera rätt decimalseparator
        MyValue = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MinTextBox.Text)

        If IsNumeric(MyValue) Then
            'Test om numerisk
            MinLimit = MyValue
            RegModul.Reg.RegInfoSettings.MinLimit = MinLimit
            StapelMinLabel.Text = RegModul.Reg.RegInfoSettings.MinLimit
        End If

    End Sub

    Private Sub MaxTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaxTextBox.KeyDown
        'Returtangent
        If e.KeyCode = Keys.Enter Then
            CalcStapelLimits()
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as MinTextBox: the value is stored right away, and the geometry follows
    ''' later.
    ''' </summary>
    Private Sub MaxTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxTextBox.TextChanged
        Dim MaxLimit As Single
        Dim MyValue As String

        'Konvertera rätt decimalseparator
        MyValue = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MaxTextBox.Text)

        If IsNumeric(MyValue) Then
            'Test om numerisk
            MaxLimit = MyValue
            RegModul.Reg.RegInfoSettings.MaxLimit = MaxLimit
            StapelMaxLabel.Text = RegModul.Reg.RegInfoSettings.MaxLimit
        End If
    End Sub

    ''' <summary>
    ''' Flips the shared flag and then applies it to the timer and the button caption.
    ''' </summary>
    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        RegModul.Reg.RegInfoSettings.UpdateStatus = Not RegModul.Reg.RegInfoSettings.UpdateStatus
        ShowUpdateStatus()
    End Sub

    Private Sub UpdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UpdTextBox.KeyDown
        'Returtangent
        If e.KeyCode = Keys.Enter Then
            SetRegInfoTimerInterval()
        End If
    End Sub

    ''' <summary>
    ''' Applied at load, on Enter or when the box loses focus; until then the timer keeps its
    ''' current interval.
    ''' </summary>
    Private Sub SetRegInfoTimerInterval()
        ' Seconds are turned into milliseconds, so an UpdateTime of 0.5 gives a 500 ms interval.
        RegInfoTimer.Interval = RegModul.Reg.RegInfoSettings.UpdateTime * 1000
    End Sub

    ''' <summary>
    ''' Draws a vertical axis at the zero line's X1 position, from the top of the scale to its
    ''' bottom, with 11 ticks pointing left. It draws through CreateGraphics and is called from
    ''' Paint.
    ''' </summary>
    Private Sub RitaSkala()
        Const NumTicks As Integer = 10

        Dim MyTick(NumTicks) As Single

        Dim Xaxis As Single
        Dim Ticky As Single
        Dim TickStep As Single
        Dim TickTop As Single

        Dim MyPen As New System.Drawing.Pen(Color.Black)

        Dim g As System.Drawing.Graphics
        Dim I As Integer

        'Skapa grafikinstans
        g = Me.CreateGraphics

        'Skala
        Xaxis = ZeroLineShape.X1
        TickTop = StapelMaxLabel.Top + StapelMaxLabel.Height / 2
        Ticky = StapelMinLabel.Bottom - StapelMinLabel.Height / 2
        ' Ten equal steps between the two ends of the scale; at design size this is 186 / 10 =
        ' 18.6 pixels per step.
        TickStep = (Ticky - TickTop) / NumTicks

        'Fyll vektor med tick-värden
        Dim P As Single 'En närvarande punkt

        P = TickTop
        ' MyTick(NumTicks) has 11 elements, indexes 0 to 10, so both ends of the scale get a tick.
        For I = 0 To NumTicks
            MyTick(I) = P
            P += TickStep
        Next

        'Rita skal-linjen
        g.DrawLine(MyPen, Xaxis, TickTop, Xaxis, Ticky)

        'Rita ut skaltickar
        Dim MySize As Single

        For I = 0 To NumTicks
            ' The end ticks and the middle tick are 10 px long and the rest are 5 px; the middle
            ' tick lines up with zero only when MaxLimit equals |MinLimit|.
            If I = 0 Or I = 5 Or I = 10 Then
                MySize = Xaxis - 10
            Else
                MySize = Xaxis - 5
            End If
            P = MyTick(I)

            g.DrawLine(MyPen, Xaxis, P, MySize, P)
        Next

        'Släpp
        MyPen.Dispose()
        g.Dispose()

    End Sub

    Private Sub UpdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdTextBox.LostFocus
        SetRegInfoTimerInterval()
    End Sub


    ''' <summary>
    ''' Only a numeric value greater than zero is stored; zero, negative or non-numeric text leaves
    ''' the previous update time in place.
    ''' </summary>
    Private Sub UpdTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdTextBox.TextChanged
        Dim UpdateTime As Single
        Dim MyValue As String

        'Konvertera rätt decimalseparator
        MyValue = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(UpdTextBox.Text)


        If IsNumeric(MyValue) Then
            'Test om numerisk
            UpdateTime = MyValue
            If UpdateTime > 0 Then
                RegModul.Reg.RegInfoSettings.UpdateTime = UpdateTime
            End If
        End If
    End Sub

    ''' <summary>
    ''' The values are refreshed on every tick, and the geometry is recomputed on every eleventh
    ''' tick (the counter goes above 10) so that limit changes show up even without Enter.
    ''' </summary>
    Private Sub RegInfoTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegInfoTimer.Tick
        UpdateInfoLabels()

        CounterCalcZeroStapel += 1
        If CounterCalcZeroStapel > 10 Then
            CalcStapelLimits()
            CounterCalcZeroStapel = 0
        End If

    End Sub

    Private Sub RegSignalInfoFormulär_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        CalcStapelLimits()
    End Sub

    ''' <summary>
    ''' The scale is redrawn on every repaint because drawing done through CreateGraphics is not
    ''' kept by the form.
    ''' </summary>
    Private Sub RegSignalInfoFormulär_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        RitaSkala()
    End Sub

    Private Sub RegSignalInfoFormulär_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        CalcStapelLimits()


    End Sub

    ''' <summary>
    ''' Opens the detail window as a modal dialog for the same controller index.
    ''' </summary>
    Private Sub InfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoButton.Click
        Dim InfoForm As PIDInfoFormulär

        InfoForm = New PIDInfoFormulär(RegNr)
        InfoForm.ShowDialog()
        InfoForm.Dispose()
    End Sub

    Private Sub D_InfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D_InfoButton.Click

        ' The window is stored in RegModul.DInfoTrendChartForm before it is shown modally, so
        ' other code can reach it through that field.
        RegModul.DInfoTrendChartForm = New DInfoTrendChartFormulär(RegNr)
        RegModul.DInfoTrendChartForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resize, ResizeEnd, MouseUp and Shown all recompute the geometry, because label positions can
    ''' change with the form's size.
    ''' </summary>
    Private Sub RegSignalInfoFormulär_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        CalcStapelLimits()
    End Sub

    ''' <summary>
    ''' Runs once after the form is first shown, when the label positions have their final values.
    ''' </summary>
    Private Sub RegSignalInfoFormulär_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        CalcStapelLimits()
    End Sub
End Class
