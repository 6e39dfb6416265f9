Option Explicit On

Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Media

''' <summary>
''' The two timers are NonSerialized, so they are left out when this object is serialized; snd is
''' kept, and its Sound type is marked Serializable as well.
''' </summary>
<Serializable>
Public Class ClassRegulSound
    Public Const GrafikTyp As String = "sound"
    Public IntSound As Integer
    Public snd As Sound
    Public Used As Boolean = True
    <NonSerialized()> Public GrafikTimer As Timer
    Public OwnTimerUsed As Boolean = False
    Public UpdateRate As Single = 1 ' 1 tick per sec
    Public SoundPathAndFileName As String = ""
    Public NewSoundPathAndFileName As String = ""
    Public SoundDifferentPath As Boolean = False

    ''' <summary>
    ''' Every MCI command for this sound names the device by this alias, so Play, SetVolume and Kill
    ''' must all get the same value.
    ''' </summary>
    Public SoundAlias As String = ""
    Public XposP As Integer = -1
    Public YposP As Integer = -1
    Public Repeat As Boolean = False
    Public Autostart As Boolean = False
    Public Autostarted As Boolean = False
    ''' <summary>
    ''' Kept on a 0 to 100 scale and multiplied by 10 when playback starts, because MCI volume runs
    ''' from 0 to 1000.
    ''' </summary>
    Public FixedVolume As Single = 100
    ''' <summary>
    ''' -1 is never a clamped volume, so it makes the next UpdateSound send the volume again.
    ''' </summary>
    Public LastVolume As Single = -1
    ''' <summary>
    ''' 0 turns off volume following; a positive value is an index into A.
    ''' </summary>
    Public AIndexVolume As Integer = 0
    Public ResetStart As Boolean = True
    Public ResetStop As Boolean = True
    Public BytBildStop As Boolean = True
    <NonSerialized()> Public SoundPlayTimer As Timer
    Public BStartIndex As Integer = 0
    Public BStopIndex As Integer = 0
    Public SoundPlayTime As Single = 5.0F ' Sekunder
    Public TimerInterval As Single = 0.5F
    Public SoundOn As Boolean = False
    Public BlockLoopIndexStart As Long = 0
    Public BlockLoopIndexStop As Long = 0
    Public GrafikLoopIndexStart As Long = 0
    Public GrafikLoopIndexStop As Long = 0
    Public SoundLength As Integer = 0
    Public Tag As Integer = 0

    Public Comment As String = ""
    Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal _
        lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength _
        As Long, ByVal hwndCallback As Long) As Long

    Private Declare Function GetTickCount Lib "kernel32" () As Long
    ''' <summary>
    ''' The new Sound starts with the alias "Sound0", so callers set Name right after this.
    ''' </summary>
    Sub InitiateSound()
        IntSound = 1
        snd = New Sound
    End Sub
    Sub PopulateSounddPictureBox(ByVal SoundFileName As String)
        Select Case 0
            Case 0
            Case 1
                MsgBox("Namn på ljudfil saknas !")
            Case 2
            Case 3  ' Error Handling
                MsgBox("ljudfilen " & SoundFileName & " gick inte att ladda !")
        End Select

    End Sub
    Sub New()

    End Sub
    ''' <summary>
    ''' Called once per cycle. It sends a volume change, then tries to start, then clears the start
    ''' button, then handles stop; CheckReset and CheckStop rely on the loop counts recorded
    ''' earlier.
    ''' </summary>
    Sub UpdateSound(ByVal Bild As Integer, ByVal Item As Integer, ByVal ForceUpdate As Boolean)
        ' Kolla om volym har ändrats

        If AIndexVolume > 0 Then
            ' The raw value is compared, but the clamped value is stored. A signal of 150 is
            ' compared with a stored 100, so it is sent again on every call.
            Dim Vol As Single = A(AIndexVolume)
            If Vol = LastVolume Then
            Else
                If Vol < 0 Then Vol = 0
                If Vol > 100 Then Vol = 100
                If IsNothing(snd) = False Then
                    ' SetVolume takes an Integer, so the Single is rounded on the way in. 42.6
                    ' becomes 43, which is sent as volume 430.
                    snd.SetVolume(SoundAlias, Vol)
                    LastVolume = Vol
                Else
                    ' With no Sound yet, the volume can't be sent, so -1 makes sure it is sent
                    ' once a Sound exists.
                    LastVolume = -1
                End If
            End If
        End If
        ' Without Autostart, Checkstart runs on every call. With Autostart, it runs only on the
        ' first call, because Autostarted is then set.
        If Autostart = False Or (Autostart And Autostarted = False) Then
            Checkstart()
            Autostarted = True
        End If
        CheckReset()
        CheckStop()
    End Sub
    '----------------------------------------------------------------
    ' Se om ljudet ska startas
    '----------------------------------------------------------------
    Sub Checkstart()
        ' A start signal only counts while SoundOn is false, so a signal that stays on doesn't
        ' restart playback until CheckReset clears SoundOn.
        If (B(BStartIndex) And SoundOn = False) Or Autostart = True Then
            If Repeat Then
                PlaySoundRepeat()
            Else
                PlaySoundOnce()
            End If
            ' The signal's volume overrides the FixedVolume used by Play.
            If AIndexVolume > 0 Then
                Dim Vol As Single = A(AIndexVolume)
                If Vol < 0 Then Vol = 0
                If Vol > 100 Then Vol = 100
                snd.SetVolume(SoundAlias, CInt(Vol))
            End If

            ' These counts let CheckReset wait a few cycles before it clears the start button.
            BlockLoopIndexStart = BlockLista.LoopCount
            GrafikLoopIndexStart = Grafik.LoopCount
            SoundOn = True
        End If
    End Sub
    '----------------------------------------------------------------
    ' Hantera återställning av Startknappen
    '----------------------------------------------------------------
    Sub CheckReset()
        If SoundOn Then
            ' Both counters must have moved on by more than 1. A start at count 10 is reset at
            ' count 12. Playback is not stopped here, and if ResetStart is off, a start signal
            ' that stays on will start the sound again.
            If BlockLista.LoopCount - BlockLoopIndexStart > 1 And Grafik.LoopCount - GrafikLoopIndexStart > 1 Then
                If ResetStart Then
                    B(BStartIndex) = False
                    HuvudFormulär.UpdateAllButtonTexts(BasicInfo.VBild)
                End If
                SoundOn = False
            End If
        End If
    End Sub
    '----------------------------------------------------------------
    ' Hantera StopTimer
    '----------------------------------------------------------------
    Sub CheckStop()
        ' A stop is handled at most once per block loop count and graphic loop count. Since both
        ' start at 0, a stop is ignored while either LoopCount is still 0.
        If BlockLoopIndexStop = BlockLista.LoopCount Then
            Exit Sub
        End If
        If GrafikLoopIndexStop = Grafik.LoopCount Then
            Exit Sub
        End If
        ' The loop counts are stored before the sound is killed, so the stop button being cleared
        ' and refreshed can't trigger a second stop in the same cycle.
        If B(BStopIndex) Then
            BlockLoopIndexStop = BlockLista.LoopCount
            GrafikLoopIndexStop = Grafik.LoopCount
            If ResetStop Then
                B(BStopIndex) = False
                HuvudFormulär.UpdateAllButtonTexts(BasicInfo.VBild)
            End If
            SoundOn = False
            If IsNothing(snd) = False Then
                snd.Kill(SoundAlias)
            End If
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Any earlier device under the alias is closed first. A fresh Sound is then opened, named
    ''' after SoundAlias. FixedVolume 55.5 plays at volume 555.
    ''' </summary>
    Sub PlaySoundOnce()
        If IsNothing(snd) = False Then
            snd.Kill(SoundAlias)
        End If
        InitiateSound()
        IntSound = 1
        snd.Name = SoundAlias
        snd.Play(SoundPathAndFileName, False, CInt(10 * FixedVolume))
    End Sub
    ''' <summary>
    ''' Same sequence as PlaySoundOnce, but the device is told to loop.
    ''' </summary>
    Sub PlaySoundRepeat()
        If IsNothing(snd) = False Then
            snd.Kill(SoundAlias)
        End If
        InitiateSound()
        IntSound = 1
        snd.Name = SoundAlias
        snd.Play(SoundPathAndFileName, True, CInt(10 * FixedVolume))
    End Sub
    ''' <summary>
    ''' Same steps as PlaySoundRepeat.
    ''' </summary>
    Sub PlayAlways()
        If IsNothing(snd) = False Then
            snd.Kill(SoundAlias)
        End If
        InitiateSound()
        IntSound = 1
        snd.Name = SoundAlias
        snd.Play(SoundPathAndFileName, True, CInt(10 * FixedVolume))
    End Sub
    ''' <summary>
    ''' Uses the same once-per-loop guard as CheckStop, but doesn't store new loop counts, so it can
    ''' act again in a later cycle.
    ''' </summary>
    Sub StopSound()
        If BlockLoopIndexStop = BlockLista.LoopCount Then
            Exit Sub
        End If
        If GrafikLoopIndexStop = Grafik.LoopCount Then
            Exit Sub
        End If

        SoundOn = False
        If IsNothing(snd) = False Then
            snd.Kill(SoundAlias)
        End If
    End Sub

End Class

Public Class ClassSingleSound
    Public snd As Sound
    Sub InitiateSound()
        snd = New Sound
    End Sub
    Sub New()
    End Sub
End Class
<Serializable> _
Public Class Sound

    ''' <summary>
    ''' This alias is used until Name is set; Kill clears it.
    ''' </summary>
    Private oName As String = "Sound0"


    Public Property Name() As String
        Set(ByVal Value As String)
            oName = Value
        End Set
        Get
            Return oName
        End Get
    End Property

    ''' <summary>
    ''' The reply buffer is passed as the Integer 0 with length 0, so no reply text is read, and no
    ''' caller checks the return value.
    ''' </summary>
    Public Declare Function mciSendString Lib "winmm.dll" Alias _
            "mciSendStringA" (ByVal lpstrCommand As String, ByVal _
            lpstrReturnString As Integer, ByVal uReturnLength As Integer, _
            ByVal hwndCallBack As Integer) As Integer

    ''' <summary>
    ''' Close frees the MCI device. oName is cleared, so this instance needs a new Name before it
    ''' can play again.
    ''' </summary>
    Public Sub Kill(ByVal Song As String)
        Dim aux As String
        aux = "Close " & Song
        mciSendString(aux, 0, 0, 0)
        oName = Nothing
    End Sub

    ''' <summary>
    ''' Only the file name of the given path is kept, and it is looked up in the program's sound
    ''' folder: "D:\x\alarm.wav" becomes the data folder, then SoundFolder, then "alarm.wav". A name
    ''' with a space is wrapped in quotes so MCI reads it as one argument.
    ''' </summary>
    Public Sub Play(ByVal FileAndPath As String, ByVal Repeat As Boolean, Optional ByVal Vol As Integer = 1000)   ' Volum = 0 - 1000
        ' First trim path to onlyfilename
        Dim FileName As String = BasicInfo.ProgramDatafolder & Grafik.SoundFolder & IO.Path.GetFileName(FileAndPath)
        If InStr(FileName, Chr(32)) <> 0 Then
            FileName = Chr(34) & FileName & Chr(34)
        End If
        Dim Aux As String
        ' Both branches open the file, set the volume and play it. Only the repeat suffix is
        ' different.
        If Repeat Then
            Aux = "Open " & Trim(FileName) & " alias " & oName
            mciSendString(Aux, 0, 0, 0)
            Aux = "SetAudio " & oName & " volume to " & CStr(Vol)
            mciSendString(Aux, 0, 0, 0)
            Aux = "Play " & oName & " repeat"
            mciSendString(Aux, 0, 0, 0)
        Else
            Aux = "Open " & Trim(FileName) & " alias " & oName
            mciSendString(Aux, 0, 0, 0)
            Aux = "SetAudio " & oName & " volume to " & CStr(Vol)
            mciSendString(Aux, 0, 0, 0)
            Aux = "Play " & oName
            mciSendString(Aux, 0, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' The caller's 0 to 100 scale is multiplied by 10 to match MCI's 0 to 1000 volume range.
    ''' </summary>
    Public Sub SetVolume(ByVal Song As String, ByVal Vol As Integer)   ' Volum = 0 - 100
        Dim Aux As String
        Aux = "SetAudio " & Song & " volume to " & CStr(Vol * 10)
        mciSendString(Aux, 0, 0, 0)
    End Sub

    Private Function GetFile(ByVal id As Integer) As String
        Dim ReturnPath As String = ""
        Select Case id
            Case 0 'Here you pass the number instead of the alias.
                ReturnPath = "c:\sounds\Explosion.wav"
            Case 1 'Here you pass the number instead of the alias.
                ReturnPath = "c:\sounds\Explosion.wav"
            Case 2
        End Select
        ReturnPath = Chr(34) & ReturnPath & Chr(34)
        GetFile = ReturnPath
    End Function

End Class
