Imports System.Drawing.Color

<Serializable()>
Public Class ClassLarmHantering
    ''' <summary>
    ''' Window position and size are stored as percentages of the work area; SetSizeAndPosition
    ''' converts them to pixels.
    ''' </summary>
    Public LarmRutaArea As ClassPosAndSize
    Public Synlig As Boolean
    Public AlarmBlinkRate As Single
    Public LarmFont As Font
    Public Gridhöjd As Integer
    Public Color_Bg As Color = LightGray
    Public Color_Rn As Color = White
    ''' <summary>
    ''' Colour for new alarms (list status 1 or 11); Color_två marks acknowledged alarms (2 or 12)
    ''' and Color_tre inactive ones (3 or 13).
    ''' </summary>
    Public Color_ett As Color = Red
    Public Color_två As Color = Yellow
    Public Color_tre As Color = Green
    Public auto_size As Boolean = False
    ''' <summary>
    ''' Length of the 1-based Larmlista and the number of grid rows written by SkrivLarmLista.
    ''' </summary>
    Public NumberOfGridRows As Integer = 10
    Public BlinkStatus As Boolean = False
    ''' <summary>
    ''' Indexed by LarmTyp, so 1 gives the low-alarm text and 2 the high-alarm text; element 0 is
    ''' not set.
    ''' </summary>
    Public LarmTypText(2) As String
    ''' <summary>
    ''' Index into B that is set while an unacknowledged alarm exists; a value of 0 or less turns
    ''' this output off.
    ''' </summary>
    Public LarmToB As Integer
    Public SupressTime As Integer
    Public NumberOfBinAlarms As Integer
    Public BinLarm() As ClassBinLarm
    Public Soundfile As String
    Public SoundUsed As Boolean
    Public SoundRepeat As Boolean
    Public SoundLength As Single
    Public SoundVolume As Single
    Public Comment As String = ""
  
    Sub New()
        LarmRutaArea = New ClassPosAndSize(0, 1)
        LarmRutaArea.LeftProc(0) = 20
        LarmRutaArea.TopProc(0) = 20
        LarmRutaArea.WidthProc(0) = 25
        LarmRutaArea.HeightProc(0) = 40
        Synlig = False
        AlarmBlinkRate = 1
        LarmFont = BasicMethod.CreateFont("Arial", 12, False, False)
        Gridhöjd = 10

        LarmTypText(1) = "Låg"
        LarmTypText(2) = "Hög"
        LarmToB = 490
        SupressTime = 10
        NumberOfBinAlarms = 0
        Soundfile = "Siren.mp3"
        SoundUsed = True
        SoundRepeat = False
        SoundLength = 5
        SoundVolume = 100
    End Sub

    ''' <summary>
    ''' The array is 1-based: ReDim gives indices 0 to Size, but only 1 to Size get objects and
    ''' element 0 stays Nothing, matching the Regnummer - 10 lookups elsewhere.
    ''' </summary>
    Public Sub CreateBinAlarmObjects(ByVal Size As Integer)
        Dim i As Integer
        i = 0
        ' Drops the references held by the old array before it is replaced.
        If BinLarm IsNot Nothing Then
            Dim FilledSize As Integer = BinLarm.GetUpperBound(0)
            For i = 0 To FilledSize
                BinLarm(i) = Nothing
            Next
        End If
        ReDim BinLarm(Size)
        For i = 1 To Size
            BinLarm(i) = New ClassBinLarm
        Next
    End Sub

    ''' <summary>
    ''' Example: WidthProc 25 on a 1920-pixel-wide work area gives a 480-pixel window; widths under
    ''' 15 percent and heights under 20 percent are raised and written back to the stored settings.
    ''' </summary>
    Public Sub SetSizeAndPosition()
        LarmFormulär.Left = LarmHantering.LarmRutaArea.LeftProc(0) / 100 * BasicInfo.WorkArea.Width
        LarmFormulär.Top = LarmHantering.LarmRutaArea.TopProc(0) / 100 * BasicInfo.WorkArea.Height
        If LarmHantering.LarmRutaArea.WidthProc(0) < 15 Then
            LarmHantering.LarmRutaArea.WidthProc(0) = 15
        End If
        LarmFormulär.Width = LarmHantering.LarmRutaArea.WidthProc(0) / 100 * BasicInfo.WorkArea.Width
        If LarmHantering.LarmRutaArea.HeightProc(0) < 20 Then
            LarmHantering.LarmRutaArea.HeightProc(0) = 20
        End If
        LarmFormulär.Height = LarmHantering.LarmRutaArea.HeightProc(0) / 100 * BasicInfo.WorkArea.Height
    End Sub


    ''' <summary>
    ''' Does nothing unless the alarm form is open, so the grid is only filled while the window is
    ''' shown.
    ''' </summary>
    Public Sub SkrivLarmLista()
        'Skriver alla listans larm till larmlistan
        Dim i As Integer
        Dim n As Integer
        Dim LarmFormulärExisterar As Boolean = False
        Dim LarmFärg As Color
        For Each Ett As Form In Application.OpenForms()
            If Ett.Name.Equals("LarmFormulär") Then
                LarmFormulärExisterar = True
            End If
        Next
        If Not LarmFormulärExisterar Then Exit Sub
        If LarmFormulär.DataGridView1.Rows.Count > 0 Then
            For n = 1 To LarmHantering.NumberOfGridRows
                ' Status 0 matches no case and leaves LarmFärg unchanged, but such rows are only
                ' blanked and never coloured.
                Select Case Larmlista(n).LarmStatus
                    Case 1
                        LarmFärg = LarmHantering.Color_ett
                    Case 11
                        LarmFärg = LarmHantering.Color_ett
                    Case 2
                        LarmFärg = LarmHantering.Color_två
                    Case 12
                        LarmFärg = LarmHantering.Color_två
                    Case 3
                        LarmFärg = LarmHantering.Color_tre
                    Case 13
                        LarmFärg = LarmHantering.Color_tre
                End Select
                If Larmlista(n).LarmStatus > 0 Then
                    ' Grid rows are 0-based while Larmlista is 1-based, hence n - 1.
                    LarmFormulär.DataGridView1.Rows(n - 1).DefaultCellStyle.ForeColor = LarmFärg
                    LarmFormulär.DataGridView1.Rows(n - 1).Cells(0).Value = Larmlista(n).Tid.ToString("HH:mm")
                    ' Regnummer above 10 marks a binary-input alarm whose BinLarm index is
                    ' Regnummer - 10; for example, 13 shows the text and comment of BinLarm(3).
                    If Larmlista(n).Regnummer > 10 Then
                        LarmFormulär.DataGridView1.Rows(n - 1).Cells(1).Value = LarmHantering.BinLarm(Larmlista(n).Regnummer - 10).LarmText
                        LarmFormulär.DataGridView1.Rows(n - 1).Cells(2).Value = LarmHantering.BinLarm(Larmlista(n).Regnummer - 10).Kommentar
                    Else
                        LarmFormulär.DataGridView1.Rows(n - 1).Cells(1).Value = Reg.Regulator(Larmlista(n).Regnummer).KretsNamn
                    End If
                    ' Only regulator alarms get the low or high text in the third column; binary
                    ' alarms keep their comment there.
                    If Larmlista(n).Regnummer < 10 Then
                        LarmFormulär.DataGridView1.Rows(n - 1).Cells(2).Value = LarmTypText(Larmlista(n).LarmTyp)
                    End If

                Else 'larmstatus=0
                    i = LarmFormulär.DataGridView1.Rows.Count
                    If n > 0 And n <= i Then
                        LarmFormulär.DataGridView1.Rows(n - 1).Cells(0).Value = ""
                        LarmFormulär.DataGridView1.Rows(n - 1).Cells(1).Value = ""
                        LarmFormulär.DataGridView1.Rows(n - 1).Cells(2).Value = ""
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs once per regulator pass. The status &lt;&gt; 1 guard uses AndAlso, so the flank
    ''' detectors are not called while an alarm is still unacknowledged. After that, cleared alarms
    ''' are taken down and the bar colour is refreshed.
    ''' </summary>
    Public Sub Alarmhandler(ByVal Regnr As Integer)
        'Registrerar nya larm och skickar till 
        If Reg.Regulator(Regnr).LåglarmStatus <> 1 AndAlso DetekteraLågLarmFlank(Regnr) Then
            Reg.Regulator(Regnr).LåglarmStatus = 1
            Reg.Regulator(Regnr).SenasteLarmTyp = 1
            NyttLarm(Regnr, 1)
        End If
        If Reg.Regulator(Regnr).HöglarmStatus <> 1 AndAlso DetekteraHögLarmFlank(Regnr) Then
            Reg.Regulator(Regnr).HöglarmStatus = 1
            Reg.Regulator(Regnr).SenasteLarmTyp = 2
            NyttLarm(Regnr, 2)
        End If
        AvmarkeraLarm(Regnr)
        If Reg.Regulator(Regnr).LåglarmStatus = 1 Or Reg.Regulator(Regnr).HöglarmStatus = 1 Then
            RegForm(Regnr).UppdateraÄrvärdeStapelFärg()

        End If
    End Sub

    ''' <summary>
    ''' Acknowledges every alarm at once. Regulators 1 to 8 move from status 1 to 2, list entries
    ''' move from 1 to 2 and from 11 to 12, and the matching BinLarm entries also become 12. It then
    ''' stops the sound and resets the output flag.
    ''' </summary>
    Public Sub KvitteraLarm()
        Dim n As Integer
        Dim Regnr As Integer
        ' Restores the menu item that NyttLarm and NyttBinLarm turn red.
        HuvudFormulär.LarmfönstertoolstripMenuItem.ForeColor = Color.Black
        For n = 1 To 8
            If Reg.Regulator(n).LåglarmStatus = 1 Then
                Reg.Regulator(n).LåglarmStatus = 2
                RegForm(n).UppdateraÄrvärdeStapelFärg()
            End If
            If Reg.Regulator(n).HöglarmStatus = 1 Then
                Reg.Regulator(n).HöglarmStatus = 2
                RegForm(n).UppdateraÄrvärdeStapelFärg()
            End If
        Next
        For n = 1 To LarmHantering.NumberOfGridRows
            If Larmlista(n).LarmStatus = 1 Then
                Larmlista(n).LarmStatus = 2
            End If
            If Larmlista(n).LarmStatus = 11 Then
                Larmlista(n).LarmStatus = 12
                Regnr = Larmlista(n).Regnummer
                If Regnr > 10 Then
                    LarmHantering.BinLarm(Regnr - 10).Status = 12
                End If
            End If
        Next
        SkrivLarmLista()
        HuvudFormulär.StopAlarmSound()
        If LarmHantering.LarmToB > 0 Then
            B(LarmHantering.LarmToB) = False
        End If

    End Sub

    ''' <summary>
    ''' An alarm is only cleared once it is acknowledged (status 2) and the value is back inside its
    ''' limit. An unacknowledged alarm stays active even after the value returns.
    ''' </summary>
    Public Sub AvmarkeraLarm(ByVal RegNr As Integer)
        Dim LarmStatusÄndrat As Boolean = False
        If Reg.Regulator(RegNr).LåglarmStatus = 2 AndAlso _
            Reg.Regulator(RegNr).Ärvärde > Reg.Regulator(RegNr).LågLarm Then
            Reg.Regulator(RegNr).LåglarmStatus = 0
            ' Marks the list entries for this regulator as inactive (3) whose low or high alarm
            ' has been taken down.
            AvMarkeraLarmILista(RegNr)
            Reg.Regulator(RegNr).LåglarmStatus = 0
            ' Resetting the flank memory lets DetekteraLågLarmFlank raise a new alarm the next
            ' time the value falls below the limit.
            Reg.Regulator(RegNr).FörraLåglarmStatus = False
            If Reg.Regulator(RegNr).SenasteLarmTyp = 1 Then
                Reg.Regulator(RegNr).SenasteLarmTyp = 0
            End If
            RegForm(RegNr).UppdateraÄrvärdeStapelFärg()
            LarmStatusÄndrat = True
        End If
        If Reg.Regulator(RegNr).HöglarmStatus = 2 AndAlso Reg.Regulator(RegNr).Ärvärde < Reg.Regulator(RegNr).HögLarm Then
            Reg.Regulator(RegNr).HöglarmStatus = 0
            AvMarkeraLarmILista(RegNr)
            Reg.Regulator(RegNr).HöglarmStatus = 0
            Reg.Regulator(RegNr).FörraHöglarmStatus = False
            If Reg.Regulator(RegNr).SenasteLarmTyp = 2 Then
                Reg.Regulator(RegNr).SenasteLarmTyp = 0
            End If
            RegForm(RegNr).UppdateraÄrvärdeStapelFärg()
            LarmStatusÄndrat = True
        End If
        If LarmStatusÄndrat Then LarmHantering.AvMarkeraLarmILista(RegNr)
        ' Binary alarms are taken down here as well, so their inactive state is updated on every
        ' regulator pass.
        AvmarkeraBinLarm()
    End Sub

    Public Sub AvmarkeraBinLarm()
        Dim n As Integer
        Dim LarmStatusÄndrat As Boolean = False
        Dim BinNr As Integer
        For n = 1 To LarmHantering.NumberOfGridRows
            If Larmlista(n).LarmTyp = 4 Then
                BinNr = Larmlista(n).Regnummer - 10
                ' A binary alarm becomes inactive only when its input B is false and it has
                ' already been acknowledged (12); entries still at 11 stay untouched.
                If Not B(LarmHantering.BinLarm(BinNr).BIndex) AndAlso LarmHantering.BinLarm(BinNr).Status = 12 Then
                    LarmHantering.BinLarm(BinNr).Status = 13
                    Larmlista(n).LarmStatus = 13
                    LarmStatusÄndrat = True
                End If
            End If
        Next
        If LarmStatusÄndrat Then SkrivLarmLista()
    End Sub

    Public Sub AvMarkeraLarmILista(ByVal RegNr As Integer)
        Dim n As Integer
        Dim LarmStatusÄndrat As Boolean = False
        For n = 1 To LarmHantering.NumberOfGridRows
            If Larmlista(n).Regnummer = RegNr AndAlso _
                ((Larmlista(n).LarmTyp = 1 AndAlso Reg.Regulator(RegNr).LåglarmStatus = 0) OrElse _
                 (Larmlista(n).LarmTyp = 2 AndAlso Reg.Regulator(RegNr).HöglarmStatus = 0)) Then
                Larmlista(n).LarmStatus = 3
                LarmStatusÄndrat = True
            End If
        Next
        If LarmStatusÄndrat Then SkrivLarmLista()
    End Sub

    ''' <summary>
    ''' Pushes the list down one place and writes the new alarm into slot 1, so the oldest entry in
    ''' the last slot is lost. It then redraws the grid, turns the menu item red, starts the sound
    ''' if it is enabled and sets the output flag.
    ''' </summary>
    Public Sub NyttLarm(ByVal Regnr As Integer, ByVal LarmTyp As Integer)
        'Skriver ett nytt larm överst i listan
        Dim n As Integer
        ' Regulators of type 0 and regulator number 0 never produce alarm entries.
        If Reg.Regulator(Regnr).RegTyp = 0 Or Regnr = 0 Then Exit Sub
        ' Runs from the bottom up so that no entry is overwritten before it has been copied; with
        ' 10 rows, slot 9 goes to slot 10 first and slot 1 goes to slot 2 last.
        If Larmlista(LarmHantering.NumberOfGridRows).LarmTyp = 4 Then
            LarmHantering.BinLarm(Larmlista(LarmHantering.NumberOfGridRows).Regnummer - 10).Status = 10
        End If
        For n = LarmHantering.NumberOfGridRows - 1 To 1 Step -1
            Larmlista(n + 1).Tid = Larmlista(n).Tid
            Larmlista(n + 1).Regnummer = Larmlista(n).Regnummer
            Larmlista(n + 1).LarmTyp = Larmlista(n).LarmTyp
            Larmlista(n + 1).LarmStatus = Larmlista(n).LarmStatus
        Next
        Larmlista(1).Tid = Now
        Larmlista(1).Regnummer = Regnr
        Larmlista(1).LarmTyp = LarmTyp
        Larmlista(1).LarmStatus = 1
        SkrivLarmLista()
        HuvudFormulär.LarmfönstertoolstripMenuItem.ForeColor = Color.Red
        If LarmHantering.SoundUsed Then
            HuvudFormulär.StartAlarmSound()
        End If
        If LarmHantering.LarmToB > 0 Then
            B(LarmHantering.LarmToB) = True
        End If
    End Sub

    ''' <summary>
    ''' Works like NyttLarm, but stores 10 + Index as the number, LarmTyp 4 and status 11, so binary
    ''' entries can be told apart from regulator entries.
    ''' </summary>
    Public Sub NyttBinLarm(ByVal Index As Integer)
        'Skriver ett nytt Binlarm överst i listan, index=bin index
        Dim n As Integer
        If Larmlista(LarmHantering.NumberOfGridRows).LarmTyp = 4 Then
            LarmHantering.BinLarm(Larmlista(LarmHantering.NumberOfGridRows).Regnummer - 10).Status = 10
        End If
        For n = LarmHantering.NumberOfGridRows - 1 To 1 Step -1
            Larmlista(n + 1).Tid = Larmlista(n).Tid
            Larmlista(n + 1).Regnummer = Larmlista(n).Regnummer
            Larmlista(n + 1).LarmTyp = Larmlista(n).LarmTyp
            Larmlista(n + 1).LarmStatus = Larmlista(n).LarmStatus
        Next
        Larmlista(1).Tid = Now
        Larmlista(1).Regnummer = 10 + Index
        Larmlista(1).LarmTyp = 4
        Larmlista(1).LarmStatus = 11
        SkrivLarmLista()
        HuvudFormulär.LarmfönstertoolstripMenuItem.ForeColor = Color.Red
        If LarmHantering.SoundUsed Then
            HuvudFormulär.StartAlarmSound()
        End If
        If LarmHantering.LarmToB > 0 Then
            B(LarmHantering.LarmToB) = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True only on the pass where a regulator of type 1, 2 or 4 first falls below LågLarm
    ''' while no low alarm is active. The result is saved in FörraLåglarmStatus, so the next pass
    ''' sees True and does not raise a second alarm.
    ''' </summary>
    Public Function DetekteraLågLarmFlank(ByVal Regnr As Integer) As Boolean
        Dim NyttLarm As Boolean = False
        'Används för att avgöra om ett  larm håller på att uppstå
        If Reg.Regulator(Regnr).RegTyp = 1 Or Reg.Regulator(Regnr).RegTyp = 2 Or Reg.Regulator(Regnr).RegTyp = 4 Then
            If Reg.Regulator(Regnr).Ärvärde < Reg.Regulator(Regnr).LågLarm Then
                If Reg.Regulator(Regnr).FörraLåglarmStatus = False Then
                    If Reg.Regulator(Regnr).LåglarmStatus = 0 Then
                        NyttLarm = True
                    End If
                End If
            End If
        End If
        Reg.Regulator(Regnr).FörraLåglarmStatus = NyttLarm
        Return NyttLarm
    End Function

    ''' <summary>
    ''' Mirrors DetekteraLågLarmFlank for values above HögLarm, using FörraHöglarmStatus as its
    ''' one-pass memory.
    ''' </summary>
    Public Function DetekteraHögLarmFlank(ByVal Regnr As Integer) As Boolean
        Dim NyttLarm As Boolean = False
        'används för att avgöra om nytt larm har inträffat
        If Reg.Regulator(Regnr).RegTyp = 1 Or Reg.Regulator(Regnr).RegTyp = 2 Or Reg.Regulator(Regnr).RegTyp = 4 Then
            If Reg.Regulator(Regnr).Ärvärde > Reg.Regulator(Regnr).HögLarm Then
                If Reg.Regulator(Regnr).FörraHöglarmStatus = False Then
                    If Reg.Regulator(Regnr).HöglarmStatus = 0 Then
                        NyttLarm = True
                    End If
                End If
            End If
        End If
        Reg.Regulator(Regnr).FörraHöglarmStatus = NyttLarm
        Return NyttLarm
    End Function

    ''' <summary>
    ''' Removes every inactive entry (3 and 13). Each removal shifts later entries up into the
    ''' current slot, which the For loop then skips, so whole passes repeat until one of them
    ''' deletes nothing. Cleared slots have status 0, so the loop always ends.
    ''' </summary>
    Public Sub RensaLarmLista()
        Dim Klart As Boolean = False
        Dim n As Integer
        Dim BinNr As Integer
        Do
            Klart = False
            For n = 1 To LarmHantering.NumberOfGridRows
                If Larmlista(n).LarmStatus = 3 Then
                    DeleteLarm(n)
                    Klart = True
                End If
                If Larmlista(n).LarmStatus = 13 Then
                    BinNr = Larmlista(n).Regnummer - 10
                    ' Setting the binary alarm back to 10 lets BinLarmHandler raise it again the
                    ' next time its input trips.
                    LarmHantering.BinLarm(BinNr).Status = 10
                    DeleteLarm(n)
                    Klart = True
                End If

            Next
        Loop While Klart
        LarmHantering.SkrivLarmLista()
    End Sub

    ''' <summary>
    ''' Moves every entry below Pos up one slot and clears the last slot; for example, deleting slot
    ''' 3 of 10 moves slots 4 to 10 up to 3 to 9 and leaves slot 10 empty.
    ''' </summary>
    Public Sub DeleteLarm(ByVal Pos As Integer)
        'Raderar larm på plats pos i listan
        Dim n As Integer
        For n = Pos To LarmHantering.NumberOfGridRows - 1
            Larmlista(n).Tid = Larmlista(n + 1).Tid
            Larmlista(n).Regnummer = Larmlista(n + 1).Regnummer
            Larmlista(n).LarmTyp = Larmlista(n + 1).LarmTyp
            Larmlista(n).LarmStatus = Larmlista(n + 1).LarmStatus
            Larmlista(n + 1).Tid = Nothing
            Larmlista(n + 1).Regnummer = 0
            Larmlista(n + 1).LarmTyp = 0
            Larmlista(n + 1).LarmStatus = 0
        Next
        Larmlista(LarmHantering.NumberOfGridRows).Tid = Nothing
        Larmlista(LarmHantering.NumberOfGridRows).Regnummer = 0
        Larmlista(LarmHantering.NumberOfGridRows).LarmTyp = 0
        Larmlista(LarmHantering.NumberOfGridRows).LarmStatus = 0
    End Sub

    ''' <summary>
    ''' A binary alarm is raised only while its input is true and its status is 10. Setting status
    ''' 11 stops the same input from adding duplicate entries until RensaLarmLista sets it back to
    ''' 10.
    ''' </summary>
    Public Sub BinLarmHandler()
        'Kollar efter nya binlarm och lägger till dem i larmlistan
        Dim n As Integer
        For n = 1 To LarmHantering.NumberOfBinAlarms
            If B(LarmHantering.BinLarm(n).BIndex) And LarmHantering.BinLarm(n).Status = 10 Then
                NyttBinLarm(n)
                LarmHantering.BinLarm(n).Status = 11
            End If
        Next
    End Sub

End Class

''' <summary>
''' Alarm state of a regulator (LåglarmStatus, HöglarmStatus) as ClassLarmHantering uses it:
''' 0 no alarm, 1 new alarm, 2 acknowledged alarm.
''' </summary>
Public Enum AlarmStates
    AlarmOff = 0
End Enum

''' <summary>
''' Type of a regulator's latest alarm (SenasteLarmTyp): 0 none, 1 low, 2 high.
''' </summary>
Public Enum AlarmTypes
    Inget = 0
End Enum

''' <summary>
''' Alarm state value that clears both the alarm statuses and the latest alarm type of a regulator.
''' </summary>
Public Enum AlarmStatus
    Inaktiv = 0
End Enum
