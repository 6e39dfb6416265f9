''' <summary>
''' Holds one regulator's settings and runtime state. It is marked Serializable, so every field,
''' including the font arrays and the ClassPosAndSize objects, must itself be serializable for the
''' whole instance to serialize.
''' </summary>
<Serializable()> Public Class ClassRegulator

    Public MyIndex As Integer
    Public RegTyp As Integer           'Regulator=0, ModbusDefaultParam=1, ModbusMaster=2, ModbusSlave=3, PID-Funktionsblock=4

    Public KretsNamn As String
    Public FormCreated As Boolean
    Public MA_STATUS As Boolean
    Public LE_Status As Boolean
    Public MaxLE_Diff As Single

    Public Lext As Boolean
    Public DR_status As Single
    Public LågLarm, HögLarm As Single
    Public LåglarmStatus, HöglarmStatus As Integer 'AV=0, Intern=1, Extern=2
    Public FörraLåglarmStatus As Boolean
    Public FörraHöglarmStatus As Boolean
    Public SenasteLarmTyp As Integer        'Börvärde=0, Ärvärde=1, Utsignal=2, Externvärde=3

    Public Mmin As Single
    Public Mmax As Single
    Public UtMin, UtMax As Single
    Public MO As String
    Public Met As String

    Public Stapelhojd, Stapelbredd As Integer
    Public X_Pos_Bor As Integer
    Public X_Pos_Arv As Integer
    Public X_Pos_Ut As Integer
    Public X_Pos_Ext As Integer
    Public FnuttBredd As Integer
    ''' <summary>
    ''' This declares 12 elements, but the constructor replaces the array with an 11-element one
    ''' holding 0 to 100 in steps of 10.
    ''' </summary>
    Public Fnutt_Y(11) As Integer
    Public SkalorBeräknade As Boolean
    Public Stapel_Topp_pos_y As Integer
    Public Stapel_botten_pos_y As Integer
    Public Börvärde As Single
    Public Abörvärde As Single
    Public Pbörvärde As Single 'ProcessBörvärde
    Public Bördec As Integer
    Public Ärvärde As Single
    Public GÄrvärde As Single
    Public Externvärde As Single
    Public Ärvdec As Integer
    Public Utsignal As Single
    Public Utdec As Integer

    Public FF_used As Boolean
    Public FF_on As Boolean
    Public FF_du As Single
    Public FF_value As Single

    Public ApplyOutImmediate As Boolean
    Public ApplySetPImmediate As Boolean

    Public pdu As Single
    Public idu As Single
    Public dduAfterGain As Single
    Public dduFinal As Single
    Public dduUnfiltered As Single
    Public LarmFnuttOn As Boolean
    Public LarmFnuttbredd As Integer

    Public BiasStatus As Boolean
    Public Bias As Single
    Public Gain As Single
    Public PBand As Single
    Public Itid As Single
    Public Dtid As Single
    Public DFilter As Single
    Public UseOwnDfilter As Boolean

    ''' <summary>
    ''' One timed sample in DBuffer. FindLinearLeastSquaresFit divides CurTime by 1000 before
    ''' fitting, so Lutning is the change in Value per 1000 CurTime units.
    ''' </summary>
    <Serializable()> Public Structure DBuffrar
        Public Value As Single
        Public CurTime As Integer
    End Structure

    ''' <summary>
    ''' ReDim in CreateDBuffer uses DBufferSize as the upper bound, so the buffer holds DBufferSize
    ''' + 1 samples, indexed 0 to DBufferSize.
    ''' </summary>
    Public DBuffer() As DBuffrar
    Public DBufferSize As Integer
    ''' <summary>
    ''' This only takes effect when CreateDBuffer is called with NewSize True and UseOwnDfilter is
    ''' True. Otherwise the shared RegModul.Reg.DBufferSize overrides it.
    ''' </summary>
    Public NewDBufferSize As Integer
    ''' <summary>
    ''' This is the next slot SaveToDBuffer writes. It wraps to 0 after slot DBufferSize has been
    ''' written.
    ''' </summary>
    Public DBufferPointer As Integer
    ''' <summary>
    ''' This stays False until the buffer has been filled once. While it is False, the fit forces
    ''' Lutning to 0.
    ''' </summary>
    Public DBufferOK As Boolean
    Public FFGain As Single

    Public UpdateRateRegleringSetpoint As Integer
    Public UpdateRateBildSetpoint As Single
    ''' <summary>
    ''' Slope of the samples from the last fit. It is 0 until DBufferOK is set.
    ''' </summary>
    Public Lutning As Single
    Public RegAreaPosAndSize As ClassPosAndSize
    Public RequestUpdateÄrvärde As Boolean
    Public RequestUpdateUtsignal As Boolean
    Public RequestUpdateBörvärde As Boolean
    Public RequestUpdateExternvärde As Boolean

    ''' <summary>
    ''' These arrays have 21 elements, indexed 0 to 20, which matches the constructor loop.
    ''' </summary>
    Public OXpix(20), OYpix(20) As Integer
    Public Synlig(20) As Boolean

    Public Used As Boolean
    Public Slope As Single
    Public Offset As Single
    Public Placerad As Boolean
    Public Initierad As Boolean
    Public BorAreaPosandSize As ClassPosAndSize
    Public UtAreaPosandSize As ClassPosAndSize
    Public LarmAreaPosandSize As ClassPosAndSize
    Public PIDAreaPosandSize As ClassPosAndSize

    Public F_max As Single
    Public F_min As Single
    Public PB_max As Single
    Public PB_min As Single
    Public I_max As Single
    Public I_min As Single
    Public D_max As Single
    Public D_min As Single
    Public B_max As Single
    Public B_min As Single
    Public FF_max As Single
    Public FF_min As Single


    Public Värden_font(20), Knappar_font(20), PID_Knappar_font(20), Borut_Knappar_font(20), Larm_Knappar_font(20) As Font
    Public Värden_font_auto(20), Knappar_font_auto(20), PID_Knappar_font_auto(20), Borut_Knappar_font_auto(20), Larm_Knappar_font_auto(20) As Boolean
    Public BildKoppling(20) As Integer

    Public TickMin As Long
    Public TickMax As Long
    Public TickLastTime As Long
    Public TickNu As Long
    Public TickMedel As Long
    Public TickMedelFilterconstant As Single
    Public UpdRateVerklig As Single

    Public RegtimerControlledTime As Single
    Public UpdateRateTuningConstant As Single

    ''' <summary>
    ''' Sets defaults for every field. The per-slot layout and font arrays are all filled for
    ''' indices 0 to 20.
    ''' </summary>
    Sub New(ByVal RegNr As Integer)
        Dim i As Integer

        MyIndex = RegNr
        RegTyp = 0
        KretsNamn = ""
        FormCreated = False
        MA_STATUS = False
        LE_Status = False
        MaxLE_Diff = 0.1

        Lext = False
        DR_status = 1
        LågLarm = 0
        HögLarm = 100
        LåglarmStatus = 0
        HöglarmStatus = 0
        FörraLåglarmStatus = False
        FörraHöglarmStatus = False
        SenasteLarmTyp = 0

        Mmin = 0
        Mmax = 100
        UtMin = 0
        UtMax = 100
        MO = "0 - 100"
        Met = "%"

        Stapelhojd = 200
        Stapelbredd = 20
        Stapel_Topp_pos_y = 30
        Stapel_botten_pos_y = 250
        X_Pos_Bor = 15
        X_Pos_Arv = 25
        X_Pos_Ut = 35
        X_Pos_Ext = 45

        FnuttBredd = 5
        ' This replaces the 12-element array declared above with an 11-element one.
        Fnutt_Y = New Integer(10) {0, 10, 20, 30, 40, 50, 60, 70, 80, 90, 100}

        SkalorBeräknade = False
        Börvärde = 49
        Abörvärde = 51
        Pbörvärde = 42
        Bördec = 2
        Ärvärde = 50
        GÄrvärde = 50
        Ärvdec = 1
        Utsignal = 0
        Externvärde = 0
        Utdec = 0

        FF_used = False
        FF_on = False
        FF_du = 0
        FF_value = 0

        ApplyOutImmediate = False
        ApplySetPImmediate = False

        LarmFnuttOn = False

        BiasStatus = False
        Bias = 0
        Gain = 0.75
        PBand = 100
        Itid = 30
        Dtid = 0
        DFilter = 0
        UseOwnDfilter = False
        DBufferSize = 2
        NewDBufferSize = 2
        DBufferPointer = 0
        DBufferOK = False
        FFGain = 0

        pdu = 0
        idu = 0
        UpdateRateRegleringSetpoint = 2
        UpdateRateBildSetpoint = 2
        Lutning = 0
        Slope = 1
        Offset = 0
        dduAfterGain = 0
        dduFinal = 0
        dduUnfiltered = 0

        Placerad = False
        Initierad = False

        RequestUpdateÄrvärde = True
        RequestUpdateUtsignal = True
        RequestUpdateBörvärde = True
        RequestUpdateExternvärde = True

        TickMin = 0
        TickMax = 10000
        TickLastTime = 0
        TickNu = 0
        TickMedel = 0
        TickMedelFilterconstant = 0.2

        RegtimerControlledTime = 0
        UpdateRateTuningConstant = 0.1
        UpdRateVerklig = 0
        Used = False

        ' The loop below writes indices 0 to 20 on each of these objects, so their LeftProc,
        ' TopProc, WidthProc and HeightProc must each have at least 21 entries.
        RegAreaPosAndSize = New ClassPosAndSize(MyIndex, 20)
        BorAreaPosandSize = New ClassPosAndSize(MyIndex, 20)
        UtAreaPosandSize = New ClassPosAndSize(MyIndex, 20)
        LarmAreaPosandSize = New ClassPosAndSize(MyIndex, 20)
        PIDAreaPosandSize = New ClassPosAndSize(MyIndex, 20)

        'Endast under uppstart sätts positionsvariabler. Används ej efter att systm startat
        For i = 0 To 20
            RegAreaPosAndSize.LeftProc(i) = 10
            RegAreaPosAndSize.TopProc(i) = 10
            RegAreaPosAndSize.WidthProc(i) = 15
            RegAreaPosAndSize.HeightProc(i) = 20
            OXpix(i) = 0
            OYpix(i) = 0
            Synlig(i) = False
            BorAreaPosandSize.LeftProc(i) = 10
            BorAreaPosandSize.TopProc(i) = 10
            BorAreaPosandSize.WidthProc(i) = 10
            BorAreaPosandSize.HeightProc(i) = 20
            UtAreaPosandSize.LeftProc(i) = 10
            UtAreaPosandSize.TopProc(i) = 10
            UtAreaPosandSize.WidthProc(i) = 10
            UtAreaPosandSize.HeightProc(i) = 20
            LarmAreaPosandSize.LeftProc(i) = 10
            LarmAreaPosandSize.TopProc(i) = 10
            LarmAreaPosandSize.WidthProc(i) = 15
            LarmAreaPosandSize.HeightProc(i) = 45
            PIDAreaPosandSize.LeftProc(i) = 10
            PIDAreaPosandSize.TopProc(i) = 10
            PIDAreaPosandSize.WidthProc(i) = 30
            PIDAreaPosandSize.HeightProc(i) = 25

            Värden_font_auto(i) = False
            ' Each slot of each font array gets its own CreateFont call rather than sharing one
            ' Font instance.
            Värden_font(i) = RegModul.BasicMethod.CreateFont("Arial", 10, False, False)
            Knappar_font(i) = RegModul.BasicMethod.CreateFont("Arial", 10, False, False)
            Knappar_font_auto(i) = False
            PID_Knappar_font(i) = RegModul.BasicMethod.CreateFont("Arial", 10, False, False)
            PID_Knappar_font_auto(i) = False
            Borut_Knappar_font(i) = RegModul.BasicMethod.CreateFont("Arial", 10, False, False)
            Borut_Knappar_font_auto(i) = False
            Larm_Knappar_font(i) = RegModul.BasicMethod.CreateFont("Arial", 10, False, False)
            Larm_Knappar_font_auto(i) = False
            BildKoppling(i) = 1
        Next

        F_max = 10
        F_min = 0

        PB_max = 100
        PB_min = 0
        I_max = 600
        I_min = 0
        D_max = 100
        D_min = 0
        B_max = 100
        B_min = 0
        FF_max = 10
        FF_min = -10
    End Sub

    ''' <summary>
    ''' Converts a rate per second into a timer interval by taking 1000 divided by the rate, rounded
    ''' by CInt. A rate of 2 gives 500 and 3 gives 333. Zero or negative rates fall back to 1000,
    ''' which avoids dividing by zero.
    ''' </summary>
    Public Function GetRegleringUpdateInterval() As Integer
        If UpdateRateRegleringSetpoint > 0 Then
            Return CInt(1 / UpdateRateRegleringSetpoint * 1000)
        Else
            Return 1000
        End If
    End Function

    ''' <summary>
    ''' Same conversion with a Single rate, so fractional rates work: 0.5 gives 2000 and 4 gives
    ''' 250. Zero or negative rates give 1000.
    ''' </summary>
    Public Function GetBildUpdateInterval() As Integer
        If UpdateRateBildSetpoint > 0 Then
            Return CInt(1 / UpdateRateBildSetpoint * 1000)
        Else
            Return 1000
        End If
    End Function

    ''' <summary>
    ''' Derives DFilter from the shared DMax, for example Dtid 10 with DMax 50 gives 0.2. DFilter is
    ''' left unchanged when UseOwnDfilter is True or DMax is not positive, which also avoids
    ''' division by zero.
    ''' </summary>
    Public Sub CalcDFilter()
        If RegModul.Reg.DMax > 0 AndAlso UseOwnDfilter = False Then
            DFilter = Dtid / RegModul.Reg.DMax
        End If
    End Sub

    'Dynamiskt skapa variableln eftersom storlek kan varieras
    Public Sub CreateDBuffer(ByVal NewSize As Boolean)
        Dim index As Integer
        If NewSize Then
            DBufferSize = NewDBufferSize
        End If
        If Not UseOwnDfilter Then
            DBufferSize = RegModul.Reg.DBufferSize
        End If
        ReDim DBuffer(DBufferSize)
        For index = 0 To DBufferSize
            DBuffer(index).CurTime = 0
            DBuffer(index).Value = 0
        Next
        DBufferOK = False
        DBufferPointer = 0

    End Sub

    ''' <summary>
    ''' Stores one sample in the ring buffer and refits. Time must fit in an Integer, because CInt
    ''' raises OverflowException otherwise.
    ''' </summary>
    Public Sub SaveToDBuffer(ByVal RegNr As Integer, ByVal Value As Single, ByVal Time As Long)
        ' A Time of 0 is never stored, so a zero CurTime left over in the buffer can only come
        ' from CreateDBuffer.
        If Time = 0 Then
            Exit Sub
        End If
        ' Samples are dropped only when all three conditions hold. These are NIVE_PC, IO_Korttyp
        ' 5, and the regulator at RegNr having RegTyp 4, the PID-Funktionsblock type.
        If RegModul.BasicInfo.JALVELIN_PC Then
            If (Adda_Globals_Module.IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50) Then
                If RegModul.Reg.Regulator(RegNr).RegTyp = 4 Then
                    Exit Sub
                End If
            End If
        End If

        ' Writes first, then advances the pointer. With DBufferSize 2, samples go into slots 0, 1
        ' and 2, and after the third one the pointer returns to 0 and DBufferOK becomes True.
        DBuffer(DBufferPointer).Value = Value
        DBuffer(DBufferPointer).CurTime = CInt(Time)
        DBufferPointer += 1
        If DBufferPointer > DBufferSize Then
            DBufferPointer = 0
            DBufferOK = True
        End If

        ' The fit is recomputed after every stored sample, so its cost grows with DBufferSize on
        ' each call.
        FindLinearLeastSquaresFit(RegNr)

    End Sub

    ''' <summary>
    ''' DBufferOK and DBufferSize are read from RegModul.Reg.Regulator(RegNr), but the samples come
    ''' from this instance's DBuffer and Lutning is written on this instance. Results are only
    ''' consistent when RegNr is this regulator's own index.
    ''' </summary>
    Public Sub FindLinearLeastSquaresFit(ByVal RegNr As Integer)
        If RegModul.Reg.Regulator(RegNr).DBufferOK = False Then
            ' On the not-ready path, Lutning is written on the indexed regulator rather than on
            ' this instance.
            RegModul.Reg.Regulator(RegNr).Lutning = 0
            Exit Sub
        End If

        ' data pairs
        Dim x As Double
        Dim y As Single
        Dim n As Integer
        Dim a As Double
        ' number of data pairs
        Dim N1 As Double
        '  the sum of the x values
        Dim sumX As Double
        '  the sum of the y values
        Dim sumY As Double
        '  the sum of x^2
        Dim sumX2 As Double
        '  the sum of x*y
        Dim sumXY As Double
        ' Set the values

        N1 = RegModul.Reg.Regulator(RegNr).DBufferSize + 1
        sumX = 0
        sumY = 0
        sumX2 = 0
        sumXY = 0
        ' The loop covers indices 0 to DBufferSize, so it fits DBufferSize + 1 points, and slot
        ' DBufferSize is included.
        For n = 0 To CInt(N1 - 1)
            ' Integer divided by Integer with / gives a Double, so the division by 1000 keeps its
            ' fraction.
            x = DBuffer(n).CurTime / 1000
            y = DBuffer(n).Value
            ' Calculate various sums
            sumX = sumX + x
            sumY = sumY + y
            sumX2 = sumX2 + x * x
            sumXY = sumXY + x * y
        Next
        ' Calculate the slope and intercept

        a = (sumXY * N1 - sumX * sumY) / (sumX2 * N1 - sumX * sumX)
        ' The denominator is zero when all x values are equal. Any infinite or NaN result is mapped
        ' to a slope of 0 instead of being stored.
        If Double.IsInfinity(a) OrElse Double.IsNaN(a) Then
            a = 0
        End If

        ' The slope is computed in Double and narrowed to Single when stored.
        Lutning = CSng(a)

    End Sub

End Class
