''' <summary>
''' Lays out and drives the bar graph on PidTestForm, where each bar is a Label whose Top and Height
''' are changed to act as a bar. Calls must run in this order: CalcPix turns the percentages into
''' pixels, PlaceObjects moves the controls, CalcStapelLimits reads the placed limit labels to find
''' the bar area, and UpdateStapelPanel then redraws the bars on each refresh.
''' </summary>
Public Class ClassStapelPanelInfo

    'Hur stor andel får varje stapel av displayytan x 0,01
    Public BarWidthProc As Single = 10

    'Label-positioner relativt displayfältets storlek som skall stå fixerade
    'oahnterligt hur displayformatet tillåts ändras.

    Private StapelMaXLabel_Xproc As Single = 11
    ''' <summary>
    ''' Each _Xproc/_Yproc pair is a percentage of MyWidth/MyHeight. CalcPix turns each pair into
    ''' the matching _Xpix/_Ypix pair. For the max, min and zero labels, the X value is where the
    ''' label's right edge ends, not its left edge.
    ''' </summary>
    Private StapelMaXLabel_Yproc As Single = 6
    Private StapelMinLabel_Xproc As Single = 11
    Private StapelMinLabel_Yproc As Single = 70
    Private ZeroLabel_Xproc As Single = 9
    Private ZeroLabel_Yproc As Single = 38

    ''' <summary>
    ''' Starting positions of the four bar labels. The Y values of 22 are overwritten once
    ''' UpdateStapel sets each bar's Top, and CalcStapelLimits replaces the Left values with the
    ''' value labels' Left.
    ''' </summary>
    Private PStapelLabel_Xproc As Single = 17
    Private PStapelLabel_Yproc As Single = 22
    Private IStapelLabel_Xproc As Single = 33
    Private IStapelLabel_Yproc As Single = 22
    Private DStapelLabel_Xproc As Single = 50
    Private DStapelLabel_Yproc As Single = 22

    Private SummaStapelLabel_Xproc As Single = 67
    Private SummaStapelLabel_Yproc As Single = 22


    ''' <summary>
    ''' Value-text labels sit near the bottom of the panel, at 90 percent of its height, under their
    ''' bars.
    ''' </summary>
    Private PLabel_Xproc As Single = 17
    Private PLabel_Yproc As Single = 90
    Private ILabel_Xproc As Single = 33
    Private ILabel_Yproc As Single = 90
    Private DLabel_Xproc As Single = 50
    Private DLabel_Yproc As Single = 90
    Private SummaLabel_Xproc As Single = 65
    Private SummaLabel_Yproc As Single = 90

    ''' <summary>
    ''' Sign/name labels sit at 78 percent of the height, between the bars and the value labels.
    ''' </summary>
    Private PTeckenLabel_Xproc As Single = 17
    Private PTeckenLabel_Yproc As Single = 78
    Private ITeckenLabel_Xproc As Single = 33
    Private ITeckenLabel_Yproc As Single = 78
    Private DTeckenLabel_Xproc As Single = 50
    Private DTeckenLabel_Yproc As Single = 78
    Private SummaTeckenLabel_Xproc As Single = 63
    Private SummaTeckenLabel_Yproc As Single = 78

    'Nollinjepositioner
    Public zeroLineShape_Xproc As Single
    Public zeroLineShape_Yproc As Single
    ''' <summary>
    ''' The zero line is 80 percent of the panel width long. With MyWidth 400 that gives 320 px.
    ''' </summary>
    Private zeroLineShape_LengthProc As Single = 80

    'Ovanstående till pixvärden
    Public BarWidthPix As Integer 'Hur många pixels får och kan varje stapel uppta

    ''' <summary>
    ''' Pixel positions filled by CalcPix and read only by PlaceObjects. They are stale until
    ''' CalcPix runs again after MyWidth or MyHeight changes.
    ''' </summary>
    Private StapelMaXLabel_Xpix As Integer
    Private StapelMaXLabel_Ypix As Integer
    Private StapelMinLabel_Xpix As Integer
    Private StapelMinLabel_Ypix As Integer
    Private ZeroLabel_Xpix As Integer
    Private ZeroLabel_Ypix As Integer

    Private PStapelLabel_Xpix As Integer
    Private PStapelLabel_Ypix As Integer
    Private IStapelLabel_Xpix As Integer
    Private IStapelLabel_Ypix As Integer
    Private DStapelLabel_Xpix As Integer
    Private DStapelLabel_Ypix As Integer

    Private SummaStapelLabel_Xpix As Integer
    Private SummaStapelLabel_Ypix As Integer


    Private PLabel_Xpix As Integer
    Private PLabel_Ypix As Integer
    Private ILabel_Xpix As Integer
    Private ILabel_Ypix As Integer
    Private DLabel_Xpix As Integer
    Private DLabel_Ypix As Integer
    Private SummaLabel_Xpix As Integer
    Private SummaLabel_Ypix As Integer

    Private PTeckenLabel_Xpix As Integer
    Private PTeckenLabel_Ypix As Integer
    Private ITeckenLabel_Xpix As Integer
    Private ITeckenLabel_Ypix As Integer
    Private DTeckenLabel_Xpix As Integer
    Private DTeckenLabel_Ypix As Integer
    Private SummaTeckenLabel_Xpix As Integer
    Private SummaTeckenLabel_Ypix As Integer

    'Nollinjepositioner i pixelvärden
    Public zeroLineShape_Xpix As Integer
    ''' <summary>
    ''' StapelZero is taken from this field. CalcStapelLimits sets it to the share MaxLimit /
    ''' (MaxLimit + |MinLimit|) of the bar range below its top, and moves the zero line there.
    ''' </summary>
    Public zeroLineShape_Ypix As Integer
    ''' <summary>
    ''' Zero line length in pixels. PlaceObjects uses it to find the line's right end, X2.
    ''' </summary>
    Public zeroLineShape_LengthPix As Integer

    'Stapelinformation, vari, i pixels, staplarna söker och hittar sin storlek

    Public StapelTop As Integer 'Graf yta start teg, pixelvärde
    'Graf yta slut teg, pixelvärde (råder med CLS i system.array) ej än.
    Public StapelBottom
    ''' <summary>
    ''' Pixels from the vertical middle of the max label to the vertical middle of the min label.
    ''' </summary>
    Public StapelSize As Integer 'Stapelyta storlek , pixelvärden
    ''' <summary>
    ''' Y pixel of the zero line. Positive bars end on it from above, and negative bars start on it
    ''' and hang below.
    ''' </summary>
    Public StapelZero As Integer  'Nollinjen pixelvärde

    ''' <summary>
    ''' StapelSizePlus is the full pixel height for a value equal to MaxLimit. StapelSizeMinus is
    ''' the full pixel height for a value equal to MinLimit.
    ''' </summary>
    Public StapelSizePlus As Integer 'Avståndet i pixels mellan nollinje och positivt max
    Public StapelSizeMinus As Integer
    'Avståndet i pixels mellan nollinje och negativt max

    Public PLeft As Integer
    Public ILeft As Integer
    Public DLeft As Integer
    Public SummaLeft As Integer

    'Info om panelen och dess geometri i pixels
    Public MyWidth As Integer = 100
    ''' <summary>
    ''' Defaults are 100 by 20. With a width of 100, each X percentage equals its pixel value. Set
    ''' both to the panel size before CalcPix.
    ''' </summary>
    Public MyHeight As Integer = 20

    Dim myfont As New System.Drawing.Font("Sans Serif", 13, Drawing.FontStyle.Regular)
    Dim Summa As Single

    ''' <summary>
    ''' Must follow PlaceObjects, because it reads the limit labels' final Top and Height and the
    ''' value labels' final Left. It finds the drawable bar range and lines each bar up with its
    ''' value label.
    ''' </summary>
    Sub CalcStapelLimits()
        'Måste kallas efter att displayfonten satts

        'Beräkna info om staplarna, främst pixeldimensionerna
        StapelTop = CInt(PidTestForm.StapelMaxLabel.Top + (PidTestForm.StapelMaxLabel.Height / 2))
        StapelBottom = PidTestForm.StapelMinLabel.Bottom - (PidTestForm.StapelMinLabel.Height / 2)
        StapelSize = StapelBottom - StapelTop

        Dim maxAbs As Single = PIDtest.MaxLimit / Math.Abs(PIDtest.MaxLimit + Math.Abs(PIDtest.MinLimit))

        ' Bars are anchored to the zero line's y pixel and not to the midpoint of the area. This
        ' lets an asymmetric MinLimit/MaxLimit give different heights above and below.
        zeroLineShape_Ypix = CInt(StapelSize * maxAbs + StapelTop)
        PidTestForm.ZeroLineShape.Y1 = zeroLineShape_Ypix
        PidTestForm.ZeroLineShape.Y2 = zeroLineShape_Ypix
        PidTestForm.ZeroLabel.Top = zeroLineShape_Ypix - PidTestForm.ZeroLabel.Height \ 2
        StapelZero = zeroLineShape_Ypix

        ' Example: StapelTop 22, StapelZero 100 and StapelBottom 170 give 78 px for MaxLimit and
        ' 70 px for MinLimit.
        StapelSizePlus = StapelZero - StapelTop
        StapelSizeMinus = StapelBottom - StapelZero

        ' The value labels' Left values, set by PlaceObjects, become the bars' Left values. This
        ' replaces the percentage-based bar X positions, so each bar sits directly above its
        ' number.
        PLeft = PidTestForm.PLabel.Left
        ILeft = PidTestForm.ILabel.Left
        DLeft = PidTestForm.DLabel.Left
        SummaLeft = PidTestForm.SummaLabel.Left

        'Min vänstern till staplarna
        PidTestForm.PStapelLabel.Left = PLeft
        PidTestForm.IStapelLabel.Left = ILeft
        ' The D bar is only shown when Dtid is above zero. This matches UpdateStapelPanel, which
        ' only sizes the D bar and adds D to the sum in that case.
        If Reg.Regulator(0).Dtid > 0 Then
            PidTestForm.DStapelLabel.Left = DLeft
            PidTestForm.DStapelLabel.Visible = True
        Else
            PidTestForm.DStapelLabel.Visible = False
        End If

        If Reg.Regulator(0).BiasStatus Then
            PidTestForm.ITeckenLabel.Text = Reg.RegParamText.Bias
        Else
            PidTestForm.ITeckenLabel.Text = Reg.RegParamText.Itid
        End If

        PidTestForm.SummaStapelLabel.Left = SummaLeft
    End Sub


    Private Sub SelectBiasDisplayMode()
        If Reg.Regulator(0).BiasStatus Then
            PidTestForm.ILabel.Text = "Bias"
        Else
            PidTestForm.ILabel.Text = "I"
        End If
    End Sub


    ''' <summary>
    ''' Every position is percent times size times 0.01, rounded by CInt to the nearest integer,
    ''' with ties going to the even number. For example, BarWidthProc 10 with MyWidth 400 gives 40
    ''' px, and StapelMinLabel_Yproc 70 with MyHeight 200 gives 140 px.
    ''' </summary>
    Sub CalcPix()
        BarWidthPix = CInt(BarWidthProc * MyWidth * 0.01)

        StapelMaXLabel_Xpix = CInt(StapelMaXLabel_Xproc * MyWidth * 0.01)
        StapelMaXLabel_Ypix = CInt(StapelMaXLabel_Yproc * MyHeight * 0.01)
        StapelMinLabel_Xpix = CInt(StapelMinLabel_Xproc * MyWidth * 0.01)
        StapelMinLabel_Ypix = CInt(StapelMinLabel_Yproc * MyHeight * 0.01)
        ZeroLabel_Xpix = CInt(ZeroLabel_Xproc * MyWidth * 0.01)
        ZeroLabel_Ypix = CInt(ZeroLabel_Yproc * MyHeight * 0.01)

        PStapelLabel_Xpix = CInt(PStapelLabel_Xproc * MyWidth * 0.01)
        PStapelLabel_Ypix = CInt(PStapelLabel_Yproc * MyHeight * 0.01)
        IStapelLabel_Xpix = CInt(IStapelLabel_Xproc * MyWidth * 0.01)
        IStapelLabel_Ypix = CInt(IStapelLabel_Yproc * MyHeight * 0.01)
        DStapelLabel_Xpix = CInt(DStapelLabel_Xproc * MyWidth * 0.01)
        DStapelLabel_Ypix = CInt(DStapelLabel_Yproc * MyHeight * 0.01)

        SummaStapelLabel_Xpix = CInt(SummaStapelLabel_Xproc * MyWidth * 0.01)
        SummaStapelLabel_Ypix = CInt(SummaStapelLabel_Yproc * MyHeight * 0.01)


        PLabel_Xpix = CInt(PLabel_Xproc * MyWidth * 0.01)
        PLabel_Ypix = CInt(PLabel_Yproc * MyHeight * 0.01)
        ILabel_Xpix = CInt(ILabel_Xproc * MyWidth * 0.01)
        ILabel_Ypix = CInt(ILabel_Yproc * MyHeight * 0.01)
        DLabel_Xpix = CInt(DLabel_Xproc * MyWidth * 0.01)
        DLabel_Ypix = CInt(DLabel_Yproc * MyHeight * 0.01)
        SummaLabel_Xpix = CInt(SummaLabel_Xproc * MyWidth * 0.01)
        SummaLabel_Ypix = CInt(SummaLabel_Yproc * MyHeight * 0.01)

        PTeckenLabel_Xpix = CInt(PTeckenLabel_Xproc * MyWidth * 0.01)
        PTeckenLabel_Ypix = CInt(PTeckenLabel_Yproc * MyHeight * 0.01)
        ITeckenLabel_Xpix = CInt(ITeckenLabel_Xproc * MyWidth * 0.01)
        ITeckenLabel_Ypix = CInt(ITeckenLabel_Yproc * MyHeight * 0.01)
        DTeckenLabel_Xpix = CInt(DTeckenLabel_Xproc * MyWidth * 0.01)
        DTeckenLabel_Ypix = CInt(DTeckenLabel_Yproc * MyHeight * 0.01)
        SummaTeckenLabel_Xpix = CInt(SummaTeckenLabel_Xproc * MyWidth * 0.01)
        SummaTeckenLabel_Ypix = CInt(SummaTeckenLabel_Yproc * MyHeight * 0.01)

        zeroLineShape_LengthPix = CInt(zeroLineShape_LengthProc * MyWidth * 0.01)

    End Sub

    ''' <summary>
    ''' Needs CalcPix first. It sets the limit labels' text before their position, so that an
    ''' auto-sizing label's new width is the one subtracted when right-aligning.
    ''' </summary>
    Sub PlaceObjects()

        'Sätt positionerna på labelen i pixels
        PidTestForm.StapelMaxLabel.Text = Str(PIDtest.MaxLimit)
        ' Subtracting Width puts the label's right edge at the computed X, so longer limit texts
        ' grow to the left.
        PidTestForm.StapelMaxLabel.Left = StapelMaXLabel_Xpix - PidTestForm.StapelMaxLabel.Width
        PidTestForm.StapelMaxLabel.Top = StapelMaXLabel_Ypix

        PidTestForm.StapelMinLabel.Text = Str(PIDtest.MinLimit)
        PidTestForm.StapelMinLabel.Left = StapelMinLabel_Xpix - PidTestForm.StapelMinLabel.Width
        PidTestForm.StapelMinLabel.Top = StapelMinLabel_Ypix

        PidTestForm.ZeroLabel.Left = ZeroLabel_Xpix - PidTestForm.ZeroLabel.Width
        PidTestForm.ZeroLabel.Top = ZeroLabel_Ypix

        'Placera nollinjen
        zeroLineShape_Xpix = PidTestForm.ZeroLabel.Right + 15
        PidTestForm.ZeroLineShape.X1 = zeroLineShape_Xpix
        PidTestForm.ZeroLineShape.X2 = zeroLineShape_Xpix + zeroLineShape_LengthPix

        'Placera stapelinfoetiketterna
        'P
        PidTestForm.PStapelLabel.Width = PidTestForm.StapelPanelInfo.BarWidthPix
        ' Every bar gets the same width, BarWidthPix. It starts 1 px high until UpdateStapel sizes
        ' it.
        PidTestForm.PStapelLabel.Left = PStapelLabel_Xpix
        PidTestForm.PStapelLabel.Top = PStapelLabel_Ypix
        PidTestForm.PStapelLabel.Height = 1
        'I
        PidTestForm.IStapelLabel.Width = PidTestForm.StapelPanelInfo.BarWidthPix
        PidTestForm.IStapelLabel.Left = IStapelLabel_Xpix
        PidTestForm.IStapelLabel.Top = IStapelLabel_Ypix
        PidTestForm.IStapelLabel.Height = 1


        'D
        PidTestForm.DStapelLabel.Width = PidTestForm.StapelPanelInfo.BarWidthPix
        PidTestForm.DStapelLabel.Left = DStapelLabel_Xpix
        PidTestForm.DStapelLabel.Top = DStapelLabel_Ypix
        PidTestForm.DStapelLabel.Height = 1
        'Summa
        PidTestForm.SummaStapelLabel.Width = PidTestForm.StapelPanelInfo.BarWidthPix
        PidTestForm.SummaStapelLabel.Left = SummaStapelLabel_Xpix
        PidTestForm.SummaStapelLabel.Top = SummaStapelLabel_Ypix
        PidTestForm.SummaStapelLabel.Height = 1


        'Placera datavärde labelen

        PidTestForm.PLabel.Left = PLabel_Xpix
        PidTestForm.PLabel.Top = PLabel_Ypix
        PidTestForm.ILabel.Left = ILabel_Xpix
        PidTestForm.ILabel.Top = ILabel_Ypix
        PidTestForm.DLabel.Left = DLabel_Xpix
        PidTestForm.DLabel.Top = DLabel_Ypix
        PidTestForm.SummaLabel.Left = SummaLabel_Xpix
        PidTestForm.SummaLabel.Top = SummaLabel_Ypix

        'Placera teckenlabel

        PidTestForm.PTeckenLabel.Left = PTeckenLabel_Xpix
        PidTestForm.PTeckenLabel.Top = PTeckenLabel_Ypix
        PidTestForm.ITeckenLabel.Left = ITeckenLabel_Xpix
        PidTestForm.ITeckenLabel.Top = ITeckenLabel_Ypix
        PidTestForm.DTeckenLabel.Left = DTeckenLabel_Xpix
        PidTestForm.DTeckenLabel.Top = DTeckenLabel_Ypix
        PidTestForm.SummaTeckenLabel.Left = SummaTeckenLabel_Xpix
        PidTestForm.SummaTeckenLabel.Top = SummaTeckenLabel_Ypix

    End Sub

    Private Sub UpdateStapel(ByVal I As Integer)

        Dim APos As Integer
        Dim ANeg As Integer
        Dim sizeProc As Single
        Dim Astapelhojd As Integer
        Dim anychange As Integer

        Select Case I
            Case 1 'P
                ' Zero and negative values take the Else branch. A value of exactly 0 gives height
                ' 0.
                If Reg.Regulator(0).pdu > 0 Then

                    sizeProc = Reg.Regulator(0).pdu / PIDtest.MaxLimit
                    ' Example: pdu 25, MaxLimit 100 and StapelSizePlus 80 give sizeProc 0.25 and a
                    ' height of 20.
                    Astapelhojd = sizeProc * StapelSizePlus
                    ANeg = StapelZero - Astapelhojd
                    ' APos always comes back to StapelZero, so anychange is always 0. The Top
                    ' below works out to StapelZero minus the height plus 1. With StapelZero 150
                    ' and height 20, the bar covers 131 to 150 and ends on the zero line.
                    APos = ANeg + Astapelhojd
                    anychange = (APos - StapelZero)

                    PidTestForm.PStapelLabel.Top = ANeg + anychange + 1
                    PidTestForm.PStapelLabel.Height = Astapelhojd
                Else
                    ' Math.Abs makes the ratio positive whatever sign MinLimit has. For example,
                    ' pdu -10 and MinLimit -50 give 0.2, and with StapelSizeMinus 60 the bar is 12
                    ' px high.
                    sizeProc = Math.Abs(Reg.Regulator(0).pdu / PIDtest.MinLimit)
                    Astapelhojd = sizeProc * StapelSizeMinus
                    PidTestForm.PStapelLabel.Height = sizeProc * StapelSizeMinus
                    ' A negative bar's Top stays on the zero line and only its Height grows
                    ' downward.
                    PidTestForm.PStapelLabel.Top = StapelZero
                End If

            Case 2 'I
                ' In bias mode the bar shows the Bias, as the I label and the sum do.
                Dim Ivärde As Single = If(Reg.Regulator(0).BiasStatus, Reg.Regulator(0).Bias, Reg.Regulator(0).idu)
                If Ivärde > 0 Then

                    sizeProc = Ivärde / PIDtest.MaxLimit
                    Astapelhojd = sizeProc * StapelSizePlus
                    ANeg = StapelZero - Astapelhojd
                    APos = ANeg + Astapelhojd
                    anychange = (APos - StapelZero)

                    PidTestForm.IStapelLabel.Height = Astapelhojd
                    PidTestForm.IStapelLabel.Top = ANeg + anychange + 1
                Else
                    sizeProc = Math.Abs(Ivärde / PIDtest.MinLimit)
                    PidTestForm.IStapelLabel.Height = sizeProc * StapelSizeMinus
                    PidTestForm.IStapelLabel.Top = StapelZero

                End If

            Case 3 'D
                ' dduFinal is the D value used here and in the D value label.
                If Reg.Regulator(0).dduFinal > 0 Then

                    sizeProc = Reg.Regulator(0).dduFinal / PIDtest.MaxLimit
                    Astapelhojd = sizeProc * StapelSizePlus
                    ANeg = StapelZero - Astapelhojd
                    APos = ANeg + Astapelhojd
                    anychange = (APos - StapelZero)

                    PidTestForm.DStapelLabel.Height = Astapelhojd
                    PidTestForm.DStapelLabel.Top = ANeg + anychange + 1
                Else
                    sizeProc = Math.Abs(Reg.Regulator(0).dduFinal / PIDtest.MinLimit)
                    PidTestForm.DStapelLabel.Height = sizeProc * StapelSizeMinus
                    PidTestForm.DStapelLabel.Top = StapelZero


                End If

            ' The sum bar follows the same above-zero and below-zero scaling as the parts.
            Case 4
                If Reg.RegInfoSettings.Summa > 0 Then
                    sizeProc = Reg.RegInfoSettings.Summa / PIDtest.MaxLimit
                    Astapelhojd = sizeProc * StapelSizePlus
                    ANeg = StapelZero - Astapelhojd
                    APos = ANeg + Astapelhojd
                    anychange = (APos - StapelZero)

                    PidTestForm.SummaStapelLabel.Height = Astapelhojd
                    PidTestForm.SummaStapelLabel.Top = ANeg + anychange + 1
                Else
                    sizeProc = Math.Abs(Reg.RegInfoSettings.Summa / PIDtest.MinLimit)
                    PidTestForm.SummaStapelLabel.Height = sizeProc * StapelSizeMinus
                    PidTestForm.SummaStapelLabel.Top = StapelZero
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds Summa from scratch on each call. It writes each value label, adds each term to Summa,
    ''' and resizes the matching bar. The sum bar is drawn last because it needs the finished Summa.
    ''' </summary>
    Sub UpdateStapelPanel()

        ''Beräkna summan av stapeln P + I + D som blir anpassad mot P+I (D är frivillig)

        Reg.RegInfoSettings.Summa = 0
        'Beräkna summa - - - - - - - - - - - - - - - - - 

        'Tilldela bargrafen med varden  P, I, D och Summa
        'Position, anpassad av P och D vid teckenbyte.
        'Höjd anpassad mot max back för höjdskalning

        'Är P negativ/positiv relativ nollinjen anpassa ankarpunkt
        PidTestForm.PLabel.Text = FormatNumber(Reg.Regulator(0).pdu, PIDtest.StapelPanelDecimaler)
        ' Example: pdu 2, idu 3 and dduFinal 1 with Dtid above 0 give a Summa of 6. In bias mode,
        ' pdu 2 and Bias 5 give 7.
        Reg.RegInfoSettings.Summa = Reg.RegInfoSettings.Summa + Reg.Regulator(0).pdu

        'Anpassa stapeln mot P
        UpdateStapel(1)

        If Not Reg.Regulator(0).BiasStatus Then
            'Är I negativ/positiv relativ nollinjen anpassa ankarpunkt
            PidTestForm.ILabel.Text = FormatNumber(Reg.Regulator(0).idu, PIDtest.StapelPanelDecimaler)
            Reg.RegInfoSettings.Summa = Reg.RegInfoSettings.Summa + Reg.Regulator(0).idu

            'Anpassa stapeln mot I
            UpdateStapel(2)
        Else
            PidTestForm.ILabel.Text = FormatNumber(Reg.Regulator(0).Bias, PIDtest.StapelPanelDecimaler)
            Reg.RegInfoSettings.Summa = Reg.RegInfoSettings.Summa + Reg.Regulator(0).Bias

            'Anpassa stapeln mot I
            UpdateStapel(2)
        End If


        'Är D negativ/positiv relativ nollinjen anpassa ankarpunkt
        'anpassa stapeln mot D
        If Reg.Regulator(0).Dtid > 0 Then
            ' Only when Dtid is above zero is D shown, added to the sum and drawn. Otherwise the
            ' label reads "--" and the bar keeps its last size, hidden by CalcStapelLimits.
            PidTestForm.DLabel.Text = FormatNumber(Reg.Regulator(0).dduFinal, PIDtest.StapelPanelDecimaler) 'Mult med repetitionstiden
            Reg.RegInfoSettings.Summa = Reg.RegInfoSettings.Summa + Reg.Regulator(0).dduFinal
            UpdateStapel(3)
        Else
            PidTestForm.DLabel.Text = "--"
        End If


        'Summa
        PidTestForm.SummaLabel.Text = FormatNumber(Reg.RegInfoSettings.Summa, PIDtest.StapelPanelDecimaler)
        'Är summan negativ/positiv relativ nollinjen anpassa ankarpunkt
        'Anpassa teckenvärde efter stapeln

        UpdateStapel(4)

    End Sub

End Class
