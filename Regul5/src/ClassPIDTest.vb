<Serializable()> Public Class ClassPIDTest

    Public TrendArea As ClassPosAndSize
    Public MaxLimit As Single
    Public MinLimit As Single
    Public UpdateStatus As Boolean
    Public UpdateTime As Single
    Public Summa As Single
    Public Dmax As Single = 9
    Public PlotArea As ClassPosAndSize
    Public RegInfoPanelArea As ClassPosAndSize
    Public StapelPanelArea As ClassPosAndSize
    Public DInfoPanelArea As ClassPosAndSize
    Public Ymin As Single
    Public Ymax As Single
    Public YminD
    Public YmaxD
    Public Xmin As Integer
    Public Xmax As Integer
    Public XRange As Single
    Public XCount As Long
    Public XZeroCount As Long
    Public RampDelta As Single
    Public Font_g As System.Drawing.Font
    Public SkalColor As Color
    Public Yaxis3SkalColor As Color
    Public plotarea_bgcolor As Color
    Public ChartBgColor As Color
    Public FormBGColor As Color
    Public StapelPanelBGColor As Color
    Public StapelColor As Color
    Public RegInfoPanelBGColor As Color
    Public DInfoPanelBGColor As Color
    Public gridcolor As Color
    Public GridType_x As Integer
    Public GridType_y As Integer
    Public GridOn As Boolean
    Public tickspace_y As Integer
    Public tickspace_x As Integer
    Public MinorTicksPerMajor_y As Integer
    Public MinorTicksPerMajor_x As Integer
    Public X_enhet As Boolean
    Public ScrollRescaleMargin As Double
    Public TrendCreated() As Boolean
    Public NumPoints As Integer


    Public DLineLength As Integer
    Public DLineVisible As Boolean
    Public DLineThickness As Integer
    Public DLineColor As Color
    Public DLineFont As System.Drawing.Font
    Public DLineDecimaler As Integer
    Public DlineUnit As String

    Public SinusWaveLength, SinusAmplitude, SinusOffset As Single
    Public SinusLastTick As ULong
    Public SinusAngle As Single
    Public SinusValue As Single
    Public Yaxis3RangeStep As Single
    Public YAxis3Visible As Boolean
    Public TrendText As TrendTexter

    Public ReginfoPanelDecimaler As Integer
    Public StapelPanelDecimaler As Integer
    Public DInfoPanelDecimaler As Integer
    Public X_offset As Double

    Public CurveColor(6) As System.Drawing.Color
    Public CurveThick(6) As Integer
    Public CurveDashStyle(6) As Integer
    Public CurveVisible(6) As Boolean


    Public Freeze As Boolean = False

    Public RegBörStart As Single
    Public RegOutStart As Single


    Public StapelPanelUpdRate As Single
    Public InfoPanelUpdRate As Single
    Public DInfoPanelUpdRate As Single
    Public Ramp_start As Single = 40
    Public Ramp_slut As Single = 40
    Public SimSelection As Integer = 1
    Public BeepSound As Boolean
    Public Running As Boolean
    Public ScooterOn As Boolean
    <NonSerialized()> Public ScooterLabel() As Label
    <NonSerialized()> Public TestLabel(2) As Label
    Public ScooterLabelFont As System.Drawing.Font


    ''' <summary>
    ''' Builds the default settings object. Later assignments override earlier ones, so
    ''' RegInfoPanelArea ends at 70/70/20/20, not 50, and the colours ends as DLineColor Black and
    ''' SkalColor Blue.
    ''' </summary>
    Sub New()
        RegInfoPanelArea = New ClassPosAndSize(0, 1)
        PlotArea = New ClassPosAndSize(0, 1)
        TrendArea = New ClassPosAndSize(0, 1)
        StapelPanelArea = New ClassPosAndSize(0, 1)
        DInfoPanelArea = New ClassPosAndSize(0, 1)

        ' Only index 0 of each position/size array is filled here.
        TrendArea.LeftProc(0) = 3
        TrendArea.TopProc(0) = 13
        TrendArea.WidthProc(0) = 20
        TrendArea.HeightProc(0) = 20

        RegInfoPanelArea.TopProc(0) = 50
        RegInfoPanelArea.LeftProc(0) = 50
        RegInfoPanelArea.WidthProc(0) = 50
        RegInfoPanelArea.HeightProc(0) = 50

        StapelPanelArea.TopProc(0) = 50
        StapelPanelArea.LeftProc(0) = 50
        StapelPanelArea.WidthProc(0) = 50
        StapelPanelArea.HeightProc(0) = 50

        DInfoPanelArea.TopProc(0) = 50
        DInfoPanelArea.LeftProc(0) = 50
        DInfoPanelArea.WidthProc(0) = 50
        DInfoPanelArea.HeightProc(0) = 50


        MaxLimit = 100.0
        MinLimit = -100

        UpdateStatus = True
        UpdateTime = 0.5
        Summa = 0

        Freeze = False
        RegBörStart = 50
        RegOutStart = 50
        StapelPanelUpdRate = 10
        InfoPanelUpdRate = 10
        DInfoPanelUpdRate = 10

        YAxis3Visible = False

        YminD = -50
        YmaxD = 50
        Yaxis3RangeStep = 10

        X_offset = 0

        ChartBgColor = Color.Green
        plotarea_bgcolor = Color.LightGray
        FormBGColor = Color.LightGray
        SkalColor = Color.Blue
        Yaxis3SkalColor = Color.Red
        gridcolor = Color.White
        StapelPanelBGColor = Color.AliceBlue
        StapelColor = Color.DarkGoldenrod
        RegInfoPanelBGColor = Color.DarkBlue
        DInfoPanelBGColor = Color.DarkOliveGreen


        SkalColor = Color.Blue
        DLineColor = Color.Blue

        plotarea_bgcolor = Color.LightGray
        gridcolor = Color.White

        PlotArea.LeftProc(0) = 9
        PlotArea.TopProc(0) = 9
        PlotArea.WidthProc(0) = 95
        PlotArea.HeightProc(0) = 80

        RegInfoPanelArea.LeftProc(0) = 70
        RegInfoPanelArea.TopProc(0) = 70
        RegInfoPanelArea.WidthProc(0) = 20
        RegInfoPanelArea.HeightProc(0) = 20


        ' Font_g, ScooterLabelFont and DLineFont are 13, 12 and 15 pt Arial, built through the
        ' shared CreateFont helper.
        Font_g = RegModul.BasicMethod.CreateFont("Arial", 13, False, False)

        ' NumPoints is 300 by default. ScrollRescaleMargin is 0.9.
        NumPoints = 300
        ScrollRescaleMargin = 0.9
        GridType_x = 2
        GridType_y = 2
        GridOn = True

        Ymin = 0
        Ymax = 100
        ' XRange is taken from Xmin and Xmax as they stand at this point, before the -5 and 120
        ' further down are assigned.
        XRange = Xmax - Xmin
        XCount = 0
        XZeroCount = 0
        RampDelta = 0


        BeepSound = False
        Running = False

        ' ReDim(6) gives seven slots, but only 1 to 6 get a Label, so ScooterLabel(0) stays
        ' Nothing. Being NonSerialized, these labels come back as Nothing after deserialization
        ' and must be recreated.
        ReDim ScooterLabel(6)
        For n = 1 To 6
            ScooterLabel(n) = New Label
        Next
        ScooterOn = False
        ScooterLabelFont = RegModul.BasicMethod.CreateFont("Arial", 12, False, False)

        MinorTicksPerMajor_y = 5
        MinorTicksPerMajor_x = 1

        tickspace_y = 5
        tickspace_x = 10

        Xmin = -5
        Xmax = 120

        X_enhet = False

        ' The sine test signal defaults to a 30 s period, a peak-to-peak swing of 20 and a centre
        ' of 50, so it runs between 40 and 60.
        SinusWaveLength = 30
        SinusAmplitude = 20
        SinusOffset = 50
        ' A SinusLastTick of 0 tells CalcPIDTestSinusValue that no sample has been taken yet.
        SinusLastTick = 0
        SinusAngle = 0
        SinusValue = 0

        GridOn = True

        TrendText = New TrendTexter

        DLineLength = 100
        DLineVisible = False
        DLineThickness = 3
        DLineColor = Color.Black
        DLineFont = RegModul.BasicMethod.CreateFont("Arial", 15, False, False)
        DLineDecimaler = 2
        DlineUnit = " %/S"
        ' TrendCreated is used from index 1 to 12. The loop below clears those slots and leaves
        ' index 0 untouched.
        ReDim TrendCreated(12)
        ReginfoPanelDecimaler = 2
        StapelPanelDecimaler = 2
        DInfoPanelDecimaler = 2

        ' The curve arrays hold seven slots, but only indices 1 to 6 get defaults. Index 0 keeps
        ' Color.Empty, 0, 0 and False.
        For n = 1 To 6
            CurveColor(n) = Color.Green
            CurveThick(n) = 1
            CurveDashStyle(n) = 5
            CurveVisible(n) = True
        Next
        For n = 1 To 12
            TrendCreated(n) = False
        Next

    End Sub

    ''' <summary>
    ''' Scales the regulator's stored percentages to pixels of PIDTestForm's client area. For
    ''' example, LeftProc 10 on an 800 px wide client gives Left = 10 * 800 * 0.01 = 80.
    ''' </summary>
    Public Sub PlaceRegulator()
        RegForm(0).Left = Reg.Regulator(0).RegAreaPosAndSize.LeftProc(0) * PIDTestForm.ClientSize.Width * 0.01
        RegForm(0).Top = Reg.Regulator(0).RegAreaPosAndSize.TopProc(0) * PIDTestForm.ClientRectangle.Height * 0.01
        RegForm(0).Width = Reg.Regulator(0).RegAreaPosAndSize.WidthProc(0) * PIDTestForm.ClientRectangle.Width * 0.01
        RegForm(0).Height = Reg.Regulator(0).RegAreaPosAndSize.HeightProc(0) * PIDTestForm.ClientRectangle.Height * 0.01
        ' Marks the regulator as placed once its bounds are set.
        Reg.Regulator(0).Placerad = True

        ' Label6 and Label7 hang 2 px below RegForm(0), so RegForm must be positioned first.
        PIDTestForm.Label6.Top = RegForm(0).Bottom + 2
        PIDTestForm.Label7.Top = PIDTestForm.Label6.Top
        PIDTestForm.Label6.Left = RegForm(0).Left + 25
        PIDTestForm.Label7.Left = PIDTestForm.Label6.Right + 5

        ' The two start text boxes are aligned from Label6 and Label7, which must already be
        ' placed by the lines above.
        PIDTestForm.RegBörStartTextBox.Left = PIDTestForm.Label6.Left + 5
        PIDTestForm.RegBörStartTextBox.Top = PIDTestForm.Label6.Bottom + 5
        PIDTestForm.RegOutStartTextBox.Top = PIDTestForm.RegBörStartTextBox.Top
        PIDTestForm.RegOutStartTextBox.Left = PIDTestForm.Label7.Left + 5

        ' Scales and regulator objects are redrawn only after the form has its final size and
        ' position.
        RegForm(0).RitaSkalor()
        RegForm(0).PlaceraRegObjekt()

    End Sub
    Public Sub BeräknaSlope()
        'Beräknar slope och offset och placerar Mo/Met

        If Reg.Procent = True Then
            Reg.Regulator(0).MO = "0 - 100"
            Reg.Regulator(0).Slope = +1.0
            Reg.Regulator(0).Offset = 0
            If Reg.RegRitade = True Then
                'Placera MO Och MET label
                If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
                    RegForm(0).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
                    RegForm(0).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
                    RegForm(0).MO_Label.Text = "0 - 100"
                    RegForm(0).MET_Label.Text = "%"

                Else
                    RegForm(0).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
                    RegForm(0).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
                    RegForm(0).MO_Label.Text = "0 - 100"
                    RegForm(0).MET_Label.Text = "%"
                End If
                RegForm(0).CentreraMetLabel()

            End If

            Exit Sub
        End If


        ' Str puts a leading space before non-negative numbers. Mmin 20 and Mmax 120 give MO " 20
        ' - 120", Slope (120-20)/100 = 1.0 and Offset 20. Mmax equal to Mmin gives slope 0.
        Reg.Regulator(0).MO = Str(Reg.Regulator(0).Mmin) + " -" + Str(Reg.Regulator(0).Mmax)
        Reg.Regulator(0).Slope = (Reg.Regulator(0).Mmax - Reg.Regulator(0).Mmin) / 100
        Reg.Regulator(0).Offset = Reg.Regulator(0).Mmin

        ' Both PMode branches write the same colours and texts.
        If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
            RegForm(0).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
            RegForm(0).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
            RegForm(0).MO_Label.Text = Reg.Regulator(0).MO
            RegForm(0).MET_Label.Text = Reg.Regulator(0).Met
        Else
            RegForm(0).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
            RegForm(0).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
            RegForm(0).MO_Label.Text = Reg.Regulator(0).MO
            RegForm(0).MET_Label.Text = Reg.Regulator(0).Met
        End If

        ' Runs after the label texts change, so centring uses the new text.
        RegForm(0).CentreraMetLabel()


    End Sub

    Public Sub CalcPIDTestSinusValue()

        ' Time comes from Environment.TickCount, in milliseconds, and the step is taken from the
        ' time since the previous call. The frequency therefore does not depend on how often the
        ' method is called.
        Dim TickNow As UInt64 = CULng(CLng(Environment.TickCount) And &HFFFFFFFFL)
        Dim ElapsedMs As UInt64
        Dim AngleNow As Single
        ' The first call only records the tick and outputs the offset. The wave starts at its
        ' centre value from the next call on.
        If PIDtest.SinusLastTick = 0 Then
            PIDtest.SinusLastTick = TickNow
            PIDtest.SinusValue = PIDtest.SinusOffset
            Exit Sub
        End If
        ElapsedMs = (TickNow + &H100000000UL - PIDtest.SinusLastTick) And &HFFFFFFFFUL
        PIDtest.SinusLastTick = TickNow
        AngleNow = PIDtest.SinusAngle
        ' The angle step equals elapsed seconds divided by the wavelength, times 2π. For example,
        ' 500 ms with wavelength 30 adds 0.5/30*2π ≈ 0.105 rad.
        AngleNow = AngleNow + ElapsedMs / 1000 / PIDtest.SinusWaveLength * 2 * System.Math.PI
        ' Only one period is subtracted, so the angle stays within 0 to 2π only while calls come
        ' less than one wavelength apart. Sin gives the same value either way.
        If AngleNow > (2 * System.Math.PI) Then
            AngleNow = AngleNow - (2 * System.Math.PI)
        End If
        PIDtest.SinusAngle = AngleNow
        ' SinusAmplitude is halved, so it acts as peak-to-peak. Angle π/2 with the defaults gives
        ' 20/2*1 + 50 = 60.
        PIDtest.SinusValue = PIDtest.SinusAmplitude / 2 * System.Math.Sin(AngleNow) + PIDtest.SinusOffset

    End Sub

End Class
