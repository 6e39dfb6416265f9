Imports System.Math
Imports com.quinncurtis.rtgraphnet
Imports Regul5.RegulatorObjekt
Imports Regul5.StorlekModule
Imports Regul5.Loggfil_modul
Imports Softgroup.NetResize
Imports System.Net.Mail
Imports System.net
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Drawing
Imports Regul5.SimpleSerial

''' <summary>
''' Holds the simulator's shared global state and a few startup and scaling routines, and defines
''' the simulated loads. Forms, regulator and load objects, trends and I/O devices all live in
''' module fields, so any code can reach them without passing references. At startup the
''' copy-protection check runs through CC_RaspKoll, which builds a key worker, checks it and
''' rearranges the start form to show either a Start button or unlock instructions. BeräknaSlope and
''' ClassLastInfo.InitLaster both turn a min/max range into a Slope and Offset, which map 0–100
''' percent onto engineering units. Each ClassLaster moves its value by random steps or ramps and
''' can add up to ten sine waves, all on each timer tick.
''' </summary>
Module RegModul
	''' <summary>
	''' Created in CC_RaspKoll and then read again by DeleteRaspKeys, so CC_RaspKoll must run first.
	''' </summary>
	Public KeyWorker As ClassNV5RegKeys
	Public subdirectoryEntries As String()
	Public TimerVarning As Integer

	Public Const sDATAID As String = "JALVELIN Automation. PC Reglersimulering V5"

	Public Const sPASSWORD As String = "PASSWORD_PLACEHOLDER"

	''' <summary>
	''' Lower limits for the sampling and update intervals; VariabelInit uses the alarm-blink limit
	''' as the starting trend sampling time.
	''' </summary>
	Public Const Trend_min_sampletime As Single = 0.01
	Public Const Trend_min_Datasampletime As Single = 0.01
	Public Const Graf_min_Updtid As Single = 0.01
	Public Const Alarmblink_min_Updtid As Single = 0.1

	Public TempRegulator As ClassRegulator

	Public DInfoTrendChartForm As DInfoTrendChartFormulär
	Public PIDtest As ClassPIDTest
	Public PidTestForm As PIDTestFormulär
	Public PIDTestInfoPanel As ClassPIDtestInfoPanel
	Public PIDsetForm As PIDSetFormulär

	Public Larmlista() As ClassLarmListor

	Public BlockLista As ClassblockListor
	Public BlockListaSubs() As ClassBlocklistaSubroutines

	Public TrendDataSamplingTime As Single
	Public TrendDataSamplingRate As Single
	Public NyttLarm As Boolean
	Public AktuellBild As Integer
	Public Visa_Timers As Boolean

	Public BinByteUt As Integer

	Public K8061 As ClassK8061
	Public K8061StatusForm As K8061statusFormulär

	Public Arduino As ClassArduino

	Public PropBGSerialform As PropellerBGSerialForm

	Public ErrorMessageImage As Bitmap

	''' <summary>
	''' Flags that start False and can be set independently of one another.
	''' </summary>
	Public GammalKFGFil As Boolean = False
	Public GammalLinTabell As Boolean = False
	Public GammalTrendOnOff_grafikOnOff As Boolean = False
	Public GammalRegulator_Tooltipknappar As Boolean = False
	Public GammalGrafikTootip As Boolean = False
	Public GammalGrafikTooltipUpdatetime As Boolean = False
	Public GammalLintabellEU As Boolean = False
	Public GammalLintabellDecimalsAndMinScrollbars As Boolean = False
	Public GammalArduinoServo As Boolean = False
	Public GammalArduinoVinklar As Boolean = False
	Public GammalIOCommandComSpeedIndex As Boolean = False
	Public GammalIOCommandManualComPortName As Boolean = False
	Public GammalUppstartsBild As Boolean = False
	Public GammalGrafikOwnTimer As Boolean = False
	Public GammalBlockListaABinitCount As Boolean = False
	Public GammalArduinoSendPID As Boolean = False

	Public BasicInfo As New ClassBasicInfo
	Public BasicMethod As New ClassBasicMethods

	Public Storlekar As New StorlekModule.ClassStorlek

	''' <summary>
	''' Indices 0 to 50 are filled by Slumpa_random_tabell.
	''' </summary>
	Public Random_tabell(50) As Integer

	Public DInfoUpDateFlag As Boolean = True

	Public Blocks As New ClassBlockExecute
	Public BlocksSub As New ClassBlockSubExecute

	Public KonfigFileMethods As New ClassSaveGetMethods
	Public Grafik As New ClassGrafik
	Public Tider As New ClassTider

	Public ARP As Integer = 0
	Public ATP As Integer = 0
	Public ABP As Integer = 0
	''' <summary>
	''' Shared numeric and boolean arrays with indices 0 to 500.
	''' </summary>
	Public A(ClassblockListor.maxA) As Single
	Public B(ClassblockListor.maxB) As Boolean

	''' <summary>
	''' Regulator data passed 12 at construction; the forms and labels for each regulator are
	''' indexed separately in RegForm.
	''' </summary>
	Public Reg As New RegulatorInfo(RegulatorInfo.AntalRegulatorer)

	''' <summary>
	''' VB array bounds are upper indices, so RegForm has slots 0 to 8 and the 20-sized arrays below
	''' have 0 to 20.
	''' </summary>
	Public RegForm(8) As RegulatorFormulär
	Public BinrutaForm(ClassBasicInfo.AntalBinärRutor) As BinärRutaFormulär

	Public TrendChartForm(ClassBasicInfo.AntalTrender) As TrendChartFormulär
	Public Trend(ClassBasicInfo.AntalTrender) As ClassTrender
	Public BildEgenskaper(ClassBasicInfo.AntalBilder) As ClassBildEgenskaper

	Public LarmHantering As New ClassLarmHantering

	Public GrafikLista_v4(ClassBasicInfo.AntalBilder) As GrafikListor_V4
	Public BlockTyp(ClassblockListor.AntalBlocktyper) As ClassBlockTyper
	Public BinKnapp(ClassBasicInfo.AntalKnappar) As ClassKnappar
	Public BinärRutaInfo(ClassBasicInfo.AntalBinärRutor) As ClassBinärRutor
	Public BinButton(ClassBasicInfo.AntalKnappar) As Button

	Public LastInfo As New ClassLastInfo

	Public Sub VariabelInit()
		' The trend sampling time starts at Alarmblink_min_Updtid (0.1), not at
		' Trend_min_Datasampletime.
		TrendDataSamplingTime = Alarmblink_min_Updtid
		Visa_Timers = False
	End Sub

	Public Sub Hämta_kryptfil()
		' The customer string is always set to the same fixed text before SetProgramType is
		' called.
		BasicInfo.Kundstring = "Demoversion"
		BasicInfo.SetProgramType()
	End Sub

	''' <summary>
	''' Writes a fixed sequence into all 51 slots, so every call leaves the same contents and
	''' nothing is drawn at random.
	''' </summary>
	Public Sub Slumpa_random_tabell()
		Random_tabell(0) = 18
		Random_tabell(1) = 25
		Random_tabell(2) = 9
		Random_tabell(3) = 13
		Random_tabell(4) = 40
		Random_tabell(5) = 35
		Random_tabell(6) = 10
		Random_tabell(7) = 23
		Random_tabell(8) = 30
		Random_tabell(9) = 42
		Random_tabell(10) = 39
		Random_tabell(11) = 19
		Random_tabell(12) = 46
		Random_tabell(13) = 24
		Random_tabell(14) = 1
		Random_tabell(15) = 14
		Random_tabell(16) = 47
		Random_tabell(17) = 36
		Random_tabell(18) = 8
		Random_tabell(19) = 29
		Random_tabell(20) = 3
		Random_tabell(21) = 41
		Random_tabell(22) = 17
		Random_tabell(23) = 37
		Random_tabell(24) = 11
		Random_tabell(25) = 22
		Random_tabell(26) = 45
		Random_tabell(27) = 2
		Random_tabell(28) = 34
		Random_tabell(29) = 38
		Random_tabell(30) = 5
		Random_tabell(31) = 26
		Random_tabell(32) = 20
		Random_tabell(33) = 48
		Random_tabell(34) = 31
		Random_tabell(35) = 12
		Random_tabell(36) = 43
		Random_tabell(37) = 27
		Random_tabell(38) = 6
		Random_tabell(39) = 44
		Random_tabell(40) = 21
		Random_tabell(41) = 4
		Random_tabell(42) = 28
		Random_tabell(43) = 0
		Random_tabell(44) = 49
		Random_tabell(45) = 50
		Random_tabell(46) = 15
		Random_tabell(47) = 33
		Random_tabell(48) = 32
		Random_tabell(49) = 7
		Random_tabell(50) = 16
	End Sub

	Public Sub CC_KOLL()
		My.Forms.StartBild.PlaceCCLabel1()
		My.Forms.StartBild.PlaceCCLabel2()
	End Sub

	''' <summary>
	''' Runs the copy-protection check and lays out the start form for either the unlocked or the
	''' locked state, placing the labels and focusing the counter-code box at the end.
	''' </summary>
	Public Sub CC_RaspKoll()
		placeCCHelpLabel()
		My.Forms.StartBild.PictureBox2.Visible = False
		KeyWorker = New ClassNV5RegKeys(BasicInfo.JALVELIN_PC)
		' KeyWorker is assigned a new object on the line above, so this check always passes here.
		If Not IsNothing(KeyWorker) Then
			KeyWorker.KundId = BasicInfo.KundId
		End If

		Dim ÅterställdIdKod, MotKod, IdKod, SekKod As String

		' On success, the counter-code box and Close button are hidden and the button becomes
		' Start; otherwise it becomes Help and the unlock instructions stay visible.
		If KeyWorker.VerifySequence() Then
			My.Forms.StartBild.CCHelpLabel.Visible = False
			My.Forms.StartBild.CCLabel3.Text = "Kopieringsskydd OK"
			IdKod = KeyWorker.Value_2_Value
			MotKod = KeyWorker.Value_3_Value
			My.Forms.StartBild.CCLabel2.Text = "Kundnummer: " & KeyWorker.KundId & "  IDkod: " & IdKod & "  Motkod " & MotKod
			My.Forms.StartBild.CCLabel1.Visible = False
			My.Forms.StartBild.MotKodTextBox.Visible = False
			My.Forms.StartBild.StartButton.Text = "Start"
			My.Forms.StartBild.CloseButton.Visible = False
		Else
			My.Forms.StartBild.StartButton.Text = "Hjälp"
			My.Forms.StartBild.CloseButton.Visible = True
			My.Forms.StartBild.CCLabel2.BackColor = Color.Blue
			My.Forms.StartBild.PlaceCloseButton()
			placeCCHelpLabel()
			' A non-numeric customer id skips the unlock prompt entirely and only shows error code
			' 34.
			If IsNumeric(BasicInfo.KundId) Then
				My.Forms.StartBild.CCLabel3.Text = "Programmet är inte upplåst. Du måste skriva in en tresiffrig 'Motkod'"
				My.Forms.StartBild.CCLabel3.BackColor = Color.Red
				My.Forms.StartBild.CCLabel1.Visible = True
				' Value_6_Value is shown as the number of attempts left.
				My.Forms.StartBild.CCLabel1.Text = "Du har " & Trim(CStr(KeyWorker.Value_6_Value)) & " försök kvar."
				My.Forms.StartBild.CCLabel1.BackColor = Color.Red
				My.Forms.StartBild.MotKodTextBox.Visible = True
				' The ID code is restored only when both registry subkeys exist; And evaluates
				' both checks even if the first is false.
				If KeyWorker.CheckIfSubKey_1_KeyExists() And KeyWorker.CheckIfSubKey_2_KeyExists() Then
					ÅterställdIdKod = KeyWorker.RestoreIdCode(KeyWorker.Value_2_Value)
					SekKod = KeyWorker.GetemSekFromIDCode(ÅterställdIdKod)
					' String comparison with "" is true for any non-empty ID code, so the label
					' keeps its earlier text when the code is empty.
					If KeyWorker.Value_2_Value > "" Then
						My.Forms.StartBild.CCLabel2.Text = "ID-kod: " & KeyWorker.Value_2_Value
					End If
				End If
			Else
				My.Forms.StartBild.CCLabel3.Text = "Uppstartsproblem. Felkod 34"
			End If
		End If

		My.Forms.StartBild.PlaceCCLabel1()
		My.Forms.StartBild.PlaceCCLabel2()
		My.Forms.StartBild.PlaceCCLabel3()
		My.Forms.StartBild.MotKodTextBox.Select()
	End Sub

	Public Sub placeCCHelpLabel()
		My.Forms.StartBild.CCHelpLabel.Visible = True
		' Places the help label 15 pixels inside the right and bottom border shapes, measured from
		' its own width and height.
		My.Forms.StartBild.CCHelpLabel.Left = My.Forms.StartBild.RectangleShapeRight.Left - My.Forms.StartBild.CCHelpLabel.Width - 15
		My.Forms.StartBild.CCHelpLabel.Top = My.Forms.StartBild.RectangleShapeBottom.Top - My.Forms.StartBild.CCHelpLabel.Height - 15
		My.Forms.StartBild.CCHelpLabel.BackColor = Color.White
		My.Forms.StartBild.CCHelpLabel.Text = "För att låsa upp programmet." & vbCrLf & vbCrLf & "Notera ID-koden (9 siffror)." & vbCrLf & "Skicka ett email till 'registrering@licens.example'." & vbCrLf & "I ÄMNESRADEN skall du ange ID-koden. Något annat behöver inte skickas." & vbCrLf & "Inom 15 minuter skall det komma ett svarsmail som innehåller en tre-siffrig motkod." & vbCrLf & "Skriv in den och tryck Enter"
	End Sub

	''' <summary>
	''' Deletes both key subkeys and reruns the check, but only when the argument is today's date as
	''' yyyymmdd and CCKollType is 2.
	''' </summary>
	Public Sub DeleteRaspKeys(ByVal DateString As String)
		' The text "n" only toggles the debug flag; it then fails the date parse and so never
		' deletes anything.
		If DateString = "n" Then
			KeyWorker.DebugFlag = Not KeyWorker.DebugFlag
			MsgBox("Debugflag: " & KeyWorker.DebugFlag.ToString, MsgBoxStyle.OkOnly)
		End If

		Dim Dag, Månad, År As Integer
		' A parse failure is swallowed and leaves the remaining parts at 0, which cannot match
		' today's date. For example, "20240105" gives year 2024, month 1, day 5.
		Try
			År = Convert.ToInt32(Left(DateString, 4))
			Månad = Convert.ToInt32(Mid(DateString, 5, 2))
			Dag = Convert.ToInt32(Mid(DateString, 7, 2))
		Catch ex As Exception
		End Try

		If BasicInfo.CCKollType = 2 Then
			' AndAlso stops at a date mismatch before any delete runs; on a match, And still calls
			' both deletes even if the first returns False.
			If År = Now.Year And Månad = Now.Month And Dag = Now.Day AndAlso KeyWorker.DeleteSubKey_1() = True And KeyWorker.DeleteSubKey_2() = True Then
				CC_RaspKoll()
			End If
		End If
	End Sub

	Public Sub BeräknaSlope(ByVal I As Object)
		' In mode 2 an empty range shows a message and leaves the old Slope and Offset unchanged;
		' in other modes, Mmin = Mmax gives Slope 0.
		If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then
			Dim Svar As Integer
			Dim Meddelande As String
			Meddelande = "Min/Max-värde för RUTA" & Str(I) & " felaktigt. Klicka på Egenskaper ruta" & Str(I) & " för att åtgärda"
			If Reg.Regulator(I).Mmin = Reg.Regulator(I).Mmax Then
				Svar = MsgBox(Meddelande, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
				Exit Sub
			End If
		End If

		' Percent mode uses the identity mapping, Slope 1 and Offset 0.
		If Reg.Procent Then
			Reg.Regulator(I).MO = "0 - 100"
			Reg.Regulator(I).Slope = 1
			Reg.Regulator(I).Offset = 0
			If Reg.RegRitade Then
				If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
					RegForm(I).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MO_Label.Text = "0 - 100"
					RegForm(I).MET_Label.Text = "%"
				Else
					RegForm(I).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MO_Label.Text = "0 - 100"
					RegForm(I).MET_Label.Text = "%"
				End If
				RegForm(I).CentreraMetLabel()
			End If
		Else
			Reg.Regulator(I).MO = Str(Reg.Regulator(I).Mmin) & " -" & Str(Reg.Regulator(I).Mmax)
			' Example: Mmin 20 and Mmax 220 give Slope 2 and Offset 20, so 50 % is shown as 120.
			Reg.Regulator(I).Slope = (Reg.Regulator(I).Mmax - Reg.Regulator(I).Mmin) / 100
			Reg.Regulator(I).Offset = Reg.Regulator(I).Mmin
			' Labels are updated only once the regulator forms have been drawn; both PMode
			' branches set the same values.
			If Reg.RegRitade Then
				If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
					RegForm(I).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MO_Label.Text = Reg.Regulator(I).MO
					RegForm(I).MET_Label.Text = Reg.Regulator(I).Met
				Else
					RegForm(I).MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
					RegForm(I).MO_Label.Text = Reg.Regulator(I).MO
					RegForm(I).MET_Label.Text = Reg.Regulator(I).Met
				End If
				RegForm(I).CentreraMetLabel()
			End If
		End If
	End Sub

End Module

''' <summary>
''' Holds the 20 simulated loads at indices 1 to 20; index 0 is left empty.
''' </summary>
Public Class ClassLastInfo
	Public Const AntalLaster As Integer = 20
	Public Const Last_min_Updtid As Single = 0.01

	Public Last() As ClassLaster

	''' <summary>
	''' Makes each load's current value its new start value, which InitLaster later restores and the
	''' random steps move back toward.
	''' </summary>
	Public Sub SparaNyaLastvärden()
		For i As Integer = 1 To AntalLaster
			' Reaches the loads through the module-level LastInfo and not Me, so these methods act
			' on the shared instance whichever object calls them.
			LastInfo.Last(i).Startvärde = LastInfo.Last(i).Värde
		Next
	End Sub

	''' <summary>
	''' Resets each value to its start value and rebuilds Slope and Offset from Min/Max the same way
	''' BeräknaSlope does; Min 0 and Max 100 give Slope 1 and Offset 0.
	''' </summary>
	Public Sub InitLaster()
		For i As Integer = 1 To AntalLaster
			LastInfo.Last(i).Värde = LastInfo.Last(i).Startvärde
			LastInfo.Last(i).Slope = (LastInfo.Last(i).Max - LastInfo.Last(i).Min) / 100
			LastInfo.Last(i).Offset = LastInfo.Last(i).Min
		Next
	End Sub

	Public Sub UpdateAllLoadIndikators()
		For i As Integer = 1 To AntalLaster
			LastInfo.Last(i).UpdateLastValueIndikator()
		Next
	End Sub

	Sub New()
		ReDim Last(AntalLaster)
		For i As Integer = 1 To AntalLaster
			Last(i) = New ClassLaster(i)
		Next
	End Sub
End Class

''' <summary>
''' One simulated load: a value in percent that changes at random or follows sine waves, plus its
''' display label and per-picture layout.
''' </summary>
<Serializable()>
Public Class ClassLaster
	Public LastIndex As Integer
	Public LastLabelArea As ClassPosAndSize
	Public LastSetRutaArea As ClassPosAndSize

	''' <summary>
	''' Synlig, Ram, Trans and Font_ hold one entry per picture, indexed 0 to 20.
	''' </summary>
	Public Synlig(ClassBasicInfo.AntalBilder) As Boolean
	Public Created As Boolean

	Public BgColor As Color
	Public Ram(ClassBasicInfo.AntalBilder) As Boolean
	Public Trans(ClassBasicInfo.AntalBilder) As Boolean

	''' <summary>
	''' The label is not serialized, so it is missing after deserialization; SetLastLabelProperties
	''' creates it again.
	''' </summary>
	<NonSerialized()>
	Public LastLabel As Label

	Public Font_(ClassBasicInfo.AntalBilder) As Font
	Public TextColor As Color

	Public Decimals As Integer

	Public Auto As Boolean
	Public Startvärde As Single
	Public Enhet As String
	Public Min As Single
	Public Max As Single
	''' <summary>
	''' Value, start value and changes are kept in percent; Slope and Offset convert them to
	''' engineering units for display.
	''' </summary>
	Public Slope As Single
	Public Offset As Single
	Public Värde As Single
	Public VärdeExSinus As Single
	Public Ändring As Single
	Public Minimitid As Integer
	Public Maximitid As Integer
	Public Minimiändring As Single
	Public Maximiändring As Single
	Public Fördelning As Single
	Public UpdateRate As Single
	Public UpdateTime As Single
	''' <summary>
	''' Seconds left in the current ramp; a negative value makes the next tick start a new random
	''' change.
	''' </summary>
	Public TimeLeft As Single

	Public SinusUsed(10) As Boolean
	Public SinusAmplitude(10) As Single
	Public SinusWaveLength(10) As Single

	Public SinusLastTick As ULong
	Public SinusAngle(10) As Single
	Public SinusValue(10) As Single

	Public AutoOffset As Single

	Public Comment As String

	Public Sub New(ByVal MyIndex As Integer)
		LastIndex = MyIndex
		LastLabel = New Label
		Värde = 50
		VärdeExSinus = Värde

		Auto = False
		Startvärde = 50
		Enhet = "%"
		Min = 0
		Max = 100
		Slope = 1
		Offset = 0
		UpdateRate = 1
		Minimitid = 10
		Maximitid = 60
		Minimiändring = 10
		Maximiändring = 50
		Fördelning = 50
		TimeLeft = 0

		BgColor = Color.White
		TextColor = Color.CadetBlue
		Decimals = 1
		Created = False

		LastLabelArea = New ClassPosAndSize(MyIndex, ClassBasicInfo.AntalBilder)
		LastSetRutaArea = New ClassPosAndSize(MyIndex, ClassBasicInfo.AntalBilder)

		For j As Integer = 0 To ClassBasicInfo.AntalBilder
			With LastLabelArea
				.LeftProc(j) = 10
				.TopProc(j) = 10
				.WidthProc(j) = 20
				.HeightProc(j) = 15
			End With

			With LastSetRutaArea
				.LeftProc(j) = 10
				.TopProc(j) = 10
				.WidthProc(j) = 20
				.HeightProc(j) = 15
			End With
			Synlig(j) = False

			Ram(j) = True
			Trans(j) = False
			Font_(j) = BasicMethod.CreateFont("Arial", 10, False, False)
		Next

		For i As Integer = 1 To 10
			SinusUsed(i) = False
			SinusAngle(i) = 0
			SinusValue(10) = 0
		Next

		' By default, wave i gets amplitude 5*i and wavelength 10*i, and every wave starts turned
		' off.
		SinusAmplitude(1) = 5
		SinusWaveLength(1) = 10

		SinusAmplitude(2) = 10
		SinusWaveLength(2) = 20

		SinusAmplitude(3) = 15
		SinusWaveLength(3) = 30

		SinusAmplitude(4) = 20
		SinusWaveLength(4) = 40

		SinusAmplitude(5) = 25
		SinusWaveLength(5) = 50

		SinusAmplitude(6) = 30
		SinusWaveLength(6) = 60

		SinusAmplitude(7) = 35
		SinusWaveLength(7) = 70

		SinusAmplitude(8) = 40
		SinusWaveLength(8) = 80

		SinusAmplitude(9) = 45
		SinusWaveLength(9) = 90

		SinusAmplitude(10) = 50
		SinusWaveLength(10) = 100

		SinusLastTick = 0

		AutoOffset = 0

		Comment = ""
	End Sub

	''' <summary>
	''' Returns the tick interval in milliseconds: UpdateRate 1 gives 1000 and 4 gives 250; a rate
	''' of zero or less falls back to 1000.
	''' </summary>
	Public Function GetUpdateInterval() As Single
		If UpdateRate > 0 Then
			Return 1 / UpdateRate * 1000
		Else
			Return 1000
		End If
	End Function

	''' <summary>
	''' Advances one sine wave by the real time that has passed and returns half its amplitude times
	''' the sine, so the amplitude is peak to peak.
	''' </summary>
	Private Function GetSinusValue(ByVal SinusIndex As Integer, ByVal FirstWave As Boolean) As Single
		Dim CurrentTick As ULong = CULng(CLng(Environment.TickCount) And &HFFFFFFFFL)
		' Static keeps the elapsed time between calls, so waves after the first in one tick reuse
		' the interval measured by the first wave.
		Static TickDiff As ULong

		If FirstWave Then
			' The very first call only records the tick and returns 0, because there is no earlier
			' time to measure from.
			If SinusLastTick = 0 Then
				' No last tick.
				SinusLastTick = CurrentTick
				Return 0
			End If

			' The 32-bit tick count is masked, so the difference stays right when it wraps.
			TickDiff = (CurrentTick + &H100000000UL - Me.SinusLastTick) And &HFFFFFFFFUL
			Me.SinusLastTick = CurrentTick
		End If

		Dim Angle As Single
		Angle = Me.SinusAngle(SinusIndex)

		' Wavelength is in seconds: a 10 s wave over 1000 ms moves 2π/10 ≈ 0.628 rad.
		Angle += TickDiff / 1000 / Me.SinusWaveLength(SinusIndex) * 2 * PI

		If Angle > 2 * PI Then
			Angle -= 2 * PI
		End If

		Me.SinusAngle(SinusIndex) = Angle

		Me.SinusValue(SinusIndex) = Me.SinusAmplitude(SinusIndex) / 2 * Sin(Angle)
		Return Me.SinusValue(SinusIndex)
	End Function

	''' <summary>
	''' Runs once per timer tick in mode 1. It removes the previous sine sum, applies a random step
	''' or ramp, clamps the result to 0–100 %, adds the sine sum again and refreshes the label.
	''' </summary>
	Public Sub HandleAutoTimerTick()
		Värde = VärdeExSinus
		If BasicInfo.PMode <> BasicInfo.ProgramMode.Execute Then Exit Sub

		If TimeLeft < 0 Then
			Dim Change_Mxn As Integer

			' A new change lasts a random Minimitid–Maximitid seconds. For example, 10 and 60 with
			' Rnd 0.5 give 35 s, which is 35 steps at UpdateTime 1.
			TimeLeft = Minimitid + (Maximitid - Minimitid) * Rnd()
			If UpdateRate > 0 Then
				' The step count is rounded to an Integer and stays 0 when UpdateRate is 0 or
				' less.
				Change_Mxn = TimeLeft / UpdateTime
			End If
			Ändring = ((Maximiändring - Minimiändring) * Rnd() + Minimiändring) / Slope

			If Värde > Startvärde Then Ändring = -Ändring

			' Fördelning is the percent chance of a gradual ramp split over the steps; otherwise
			' the whole change is applied at once as a step.
			If Fördelning > Rnd() * 100 Then
				If Change_Mxn Then Ändring = Ändring / Change_Mxn
			Else
				Värde += Ändring
				Ändring = 0
			End If
		Else
			' Ramp step: adds the per-tick change and forces a graphics redraw.
			Värde += Ändring
			Grafik.ForceUpdate = True

			' The sine value is added at the end.
			TimeLeft -= UpdateTime
		End If

		' Store the value without the sine wave value added.
		VärdeExSinus = Värde

		' The stored base value is clamped to 0–100 % before the waves are added.
		If VärdeExSinus < 0 Then VärdeExSinus = 0
		If VärdeExSinus > 100 Then VärdeExSinus = 100

		Dim SinusValue As Single
		Dim SumSinus As Single = 0
		Dim FirstWave As Boolean = True

		For i As Integer = 1 To 10
			If Not Me.SinusUsed(i) Then
				Continue For
			End If

			' Sine output is divided by Slope so that wave amplitudes are in engineering units.
			SinusValue = GetSinusValue(i, FirstWave) / Slope
			FirstWave = False

			SumSinus += SinusValue
		Next

		' The sum is clamped again, so waves are cut off at 0 % and 100 %.
		Värde = Me.VärdeExSinus + SumSinus
		If Värde < 0 Then Värde = 0
		If Värde > 100 Then Värde = 100

		UpdateLastValueIndikator()
	End Sub

	''' <summary>
	''' Shows the value with an "A " prefix in Auto mode. With engineering units, Värde 50, Slope 2
	''' and Offset 20 show 120 plus the unit; outside mode 1 only the name "Last n" is shown.
	''' </summary>
	Public Sub UpdateLastValueIndikator()
		Dim Autosträng As String

		If LastInfo.Last(LastIndex).Auto Then
			Autosträng = "A "
		Else
			Autosträng = ""
		End If

		If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
			If Not Reg.Procent Then
				LastLabel.Text = Autosträng & FormatNumber(LastInfo.Last(LastIndex).Värde * LastInfo.Last(LastIndex).Slope + LastInfo.Last(LastIndex).Offset, Decimals) & LastInfo.Last(LastIndex).Enhet
			Else
				LastLabel.Text = Autosträng & FormatNumber(LastInfo.Last(LastIndex).Värde, Decimals) & " %"
			End If
		Else
			LastLabel.Text = "Last" & Str(LastIndex)
		End If
	End Sub

	''' <summary>
	''' Applies colors, border and font for picture Bild, and creates the label first if it is
	''' missing.
	''' </summary>
	Public Sub SetLastLabelProperties(ByVal Bild As Integer)
		If IsNothing(LastInfo.Last(LastIndex).LastLabel) Then LastInfo.Last(LastIndex).LastLabel = New Label

		LastInfo.Last(LastIndex).LastLabel.BackColor = LastInfo.Last(LastIndex).BgColor
		LastInfo.Last(LastIndex).LastLabel.ForeColor = LastInfo.Last(LastIndex).TextColor

		' A transparent background is used only in mode 1.
		If BasicInfo.PMode = BasicInfo.ProgramMode.Execute And LastInfo.Last(LastIndex).Trans(Bild) Then
			LastInfo.Last(LastIndex).LastLabel.BackColor = Color.Transparent
		End If

		' The border is chosen by BasicInfo.VBild, not by the Bild argument.
		If LastInfo.Last(LastIndex).Ram(BasicInfo.VBild) Then
			LastInfo.Last(LastIndex).LastLabel.BorderStyle = BorderStyle.FixedSingle
		Else
			LastInfo.Last(LastIndex).LastLabel.BorderStyle = BorderStyle.None
		End If

		LastInfo.Last(LastIndex).LastLabel.Font = LastInfo.Last(LastIndex).Font_(Bild)

		If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then
			LastInfo.Last(LastIndex).LastLabel.Text = "Last" & Str(LastIndex)
		Else
			LastInfo.Last(LastIndex).UpdateLastValueIndikator()
		End If
	End Sub
End Class

''' <summary>
''' Values of ClassRegulator.RegTyp that the menus test: 1 indicator (a plain regulator box with a
''' process value), 2 PI/PID regulator, 4 regulator display fed from a PID function block.
''' </summary>
Public Enum RegulatorTypeEnum
	Regulator = 1
	PID_Reg = 2
	Intern_Analys = 4
End Enum

''' <summary>
''' Version 4 regulator curve signals as ClassKurva.RegSigSpec values (1 Bör, 2 Är, 3 Ut).
''' </summary>
Public Enum RegulatorTyper
	Börvärde_för = 1
	Huvudsignal = 2
	Arbetspunkt = 3
End Enum
