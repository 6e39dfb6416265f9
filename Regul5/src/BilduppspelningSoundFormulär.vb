Imports System.IO
''' <summary>
''' Dialog that edits one ClassRegulSound for page ValdBild. Each control handler writes its value
''' straight into MyGrafikSoundObjekt as soon as the user edits it. OK then swaps that object into
''' the page's graphic list. Avbryt only stops playback and closes, so nothing already written into
''' the object is undone.
''' </summary>
Public Class SoundSetupFormulär
#Region "Deklarationer"

    ''' <summary>
    ''' Page index from the constructor. It is used for the window title, the BildEgenskaper lookup,
    ''' and the Grafiklista entry that OK updates.
    ''' </summary>
    Private ValdBild As Integer
    ''' <summary>
    ''' Object being edited. It is Nothing only between the constructor and Load, when no object was
    ''' passed; Load then creates a fresh one.
    ''' </summary>
    Private MyGrafikSoundObjekt As ClassRegulSound

    Private Declare Function GetTickCount Lib "kernel32" () As Long
    ''' <summary>
    ''' Result of the last ValidationCheck. It also decides whether GetMP3LenghtOfSound reports a
    ''' missing file. During Load it is still False when PopulateForm first reads the length, so
    ''' that first pass shows no message.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    ''' <summary>
    ''' Stays -1 for a new object. OK deletes an existing list entry only when this is 0 or more,
    ''' and the constructor sets it only when an object was passed in.
    ''' </summary>
    Private ObjectTag As Integer = -1
    ''' <summary>
    ''' Set by the file dialog in FileTextBox_Click. It decides whether the chosen path is copied
    ''' into the object.
    ''' </summary>
    Private FileCancelled As Boolean = False

    Private PathAndFileName As String = ""
    Private TimeNow As Long
    Private MyGetSoundLengthRoutine() As ClassGetSoundLength


#End Region
#Region "Diverse rutiner"

    ''' <summary>
    ''' Shows only the file name. The full path is shown in the tooltip that SetToolTip sets on the
    ''' same box.
    ''' </summary>
    Public Sub PopulateFileTextBox(ByVal SoundFileName As String)
        FileTextBox.Text = Path.GetFileName(SoundFileName)
    End Sub

    ''' <summary>
    ''' Copies the object's state into the controls and sets which fields are enabled. Setting
    ''' Checked raises CheckedChanged only when the value changes. So the handlers that call back
    ''' into PopulateForm, Repeat and Always, recurse at most once before the values match.
    ''' </summary>
    Public Sub PopulateForm()

        If MyGrafikSoundObjekt.Repeat Then
            RepeatCheckBox.Checked = True
        Else
            RepeatCheckBox.Checked = False
        End If

        If MyGrafikSoundObjekt.Autostart Then
            AlwaysCheckBox.Checked = True
        Else
            AlwaysCheckBox.Checked = False
        End If

        If MyGrafikSoundObjekt.ResetStart Then
            BStartResetCheckBox.Checked = True
        Else
            BStartResetCheckBox.Checked = False
        End If
        If MyGrafikSoundObjekt.ResetStop Then
            BStopResetCheckBox.Checked = True
        Else
            BStopResetCheckBox.Checked = False
        End If


        ' Without autostart both trigger indexes are editable. With autostart the start index is
        ' ignored and shown as "--", but the stop index stays editable in both cases.
        If Not MyGrafikSoundObjekt.Autostart Then
            BStartTextBox.Text = CStr(MyGrafikSoundObjekt.BStartIndex)
            BStartTextBox.Enabled = True
            BStopTextBox.Text = CStr(MyGrafikSoundObjekt.BStopIndex)
            BStopTextBox.Enabled = True
            Label1.Enabled = True
            Label2.Enabled = True

            Label9.Enabled = True
            SoundTimeTextBox.Enabled = True
            Label10.Enabled = True
            TimerIntervalTextBox.Enabled = True
            RepeatCheckBox.Enabled = True

        Else
            BStartTextBox.Text = "--"
            BStartTextBox.Enabled = False
            BStopTextBox.Text = CStr(MyGrafikSoundObjekt.BStopIndex)
            BStopTextBox.Enabled = True
            Label1.Enabled = False
            Label2.Enabled = True

            Label9.Enabled = False
            SoundTimeTextBox.Text = "--"
            SoundTimeTextBox.Enabled = False
            Label10.Enabled = False
            TimerIntervalTextBox.Enabled = False
            TimerIntervalTextBox.Text = "--"
        End If

        ' Repeat overrides the branch above. The duration fields are disabled and shown as "--"
        ' whether or not autostart is on.
        If MyGrafikSoundObjekt.Repeat Then
            Label9.Enabled = False
            Label10.Enabled = False
            SoundTimeTextBox.Enabled = False
            SoundTimeTextBox.Text = "--"
            TimerIntervalTextBox.Enabled = False
            TimerIntervalTextBox.Text = "--"
        End If

        AVolymTextBox.Text = CStr(MyGrafikSoundObjekt.AIndexVolume)


        ' A positive A-index means the volume comes from a signal, so the fixed volume is hidden.
        ' For example, AIndexVolume 12 shows "--" in the fixed box, while 0 shows FixedVolume.
        If MyGrafikSoundObjekt.AIndexVolume > 0 Then
            VolumeTextBox.Enabled = False
            Label3.Enabled = False
            VolumeTextBox.Text = "--"
        Else
            VolumeTextBox.Enabled = True
            Label3.Enabled = True
            VolumeTextBox.Text = CStr(MyGrafikSoundObjekt.FixedVolume)
        End If

        ' After the file name, the length is read again and rounded to whole seconds by CInt. A
        ' missing or unreadable file gives 0 seconds.
        PopulateFileTextBox(MyGrafikSoundObjekt.SoundPathAndFileName)

        ' Bestäm längden på ljudfilen i sekunder
        MyGrafikSoundObjekt.SoundLength = CInt(GetMP3LenghtOfSound(MyGrafikSoundObjekt.SoundPathAndFileName).TotalSeconds)

        ' Visa längden på ljudfilen
        SoundLengthLabel.Text = "Ljudfilens längd " & Str(MyGrafikSoundObjekt.SoundLength) & " Sekunder"


        ' Runs last so that the Apply state matches the values just loaded.
        ValidationCheck()

    End Sub

    ''' <summary>
    ''' Only two rules are checked: a non-empty path and, unless autostart is on, a start index
    ''' above 0. The stop index and the volumes are not checked here. The result drives
    ''' ApplyButton.Enabled and Objectvalidated.
    ''' </summary>
    Private Sub ValidationCheck()


        Dim TestOK As Boolean = True
        If IsNothing(MyGrafikSoundObjekt) Then
            Exit Sub
        End If


        If MyGrafikSoundObjekt.SoundPathAndFileName = "" Then
            TestOK = False

        End If


        If Not MyGrafikSoundObjekt.Autostart Then
            ' Index 0 is rejected as a start signal even though BStartTextBox_LostFocus accepts 0.
            ' For example, entering 0 without autostart turns the box red and disables Apply.
            If MyGrafikSoundObjekt.BStartIndex <= 0 Then
                TestOK = False
                BStartTextBox.BackColor = Color.Red

            Else
                BStartTextBox.BackColor = Color.White

            End If
        End If

        ApplyButton.Enabled = TestOK
        If Not TestOK Then OKButton.Enabled = False
        Objectvalidated = TestOK
    End Sub


#End Region
#Region "Form event rutiner"


    ''' <summary>
    ''' If ThisGrafikSoundObjekt is Nothing, the field stays Nothing and ObjectTag stays -1. Load
    ''' then creates a new object, and OK adds it without deleting anything.
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikSoundObjekt As ClassRegulSound, ByVal ThisObjectTag As Integer)
        InitializeComponent()
        ValdBild = ThisBild
        If Not IsNothing(ThisGrafikSoundObjekt) Then
            MyGrafikSoundObjekt = ThisGrafikSoundObjekt
            ObjectTag = ThisObjectTag
        End If
    End Sub
    ''' <summary>
    ''' Clears the flag that Load sets. Both Avbryt and OK close the dialog through Dispose, so the
    ''' flag is cleared on every exit path.
    ''' </summary>
    Private Sub SoundFormulär_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Grafik.EditFormOpen = False
    End Sub

    ''' <summary>
    ''' The order matters. The object must exist before PopulateForm, and both buttons are disabled
    ''' first. The ValidationCheck at 556 then re-enables Apply when the data is valid, while OK
    ''' stays disabled until Apply is clicked.
    ''' </summary>
    Private Sub SoundFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If IsNothing(MyGrafikSoundObjekt) Then
            MyGrafikSoundObjekt = New ClassRegulSound()

        End If
        ' BildEgenskaper must hold an entry for ValdBild, or the title lookup fails.
        Me.Text = "Ljudeffekt på bild " & Str(ValdBild) & " " & BildEgenskaper(ValdBild).ÖverskriftText


        PopulateForm()


        ApplyButton.Enabled = False
        OKButton.Enabled = False
        ' TextBox1 is one pixel wide. With no border and the form's background colour it is
        ' practically invisible, and Apply moves focus to it.
        TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        TextBox1.BackColor = Me.BackColor
        If MyGrafikSoundObjekt.Repeat Then
        End If
        ValidationCheck()

        ' The graphic list form is disposed before this dialog becomes topmost and marks the edit
        ' form as open.
        My.Forms.GrafikListaFormulär.Dispose()
        Me.TopMost = True
        Me.Activate()
        Grafik.EditFormOpen = True
        PopulateFileTextBox(MyGrafikSoundObjekt.SoundPathAndFileName)
        ' A stored .wav file with Repeat set is corrected as soon as the dialog opens.
        CheckWav()
        SetToolTip()
    End Sub


    ''' <summary>
    ''' Called again after a new file is chosen, so the file box tooltip always shows the current
    ''' full path.
    ''' </summary>
    Public Sub SetToolTip()
        '''''''''''''''''''''''' ToolTip'''''''''''''''''''''''''''''''''''''''''

        ToolTip1.SetToolTip(Me.FileTextBox, MyGrafikSoundObjekt.SoundPathAndFileName)

        Dim My_Tip As String

        My_Tip = "Spela ljudet hela tiden utan att någon startsignal används. Men ljudet kan stoppas med stoppsignal."
        ToolTip1.SetToolTip(Me.AlwaysCheckBox, My_Tip)

        My_Tip = "När ljudet har startats, upprepa uppspelningen tills det kommer en stoppsignal."
        ToolTip1.SetToolTip(Me.RepeatCheckBox, My_Tip)

        My_Tip = "När B-signalen sätts till 1 startar uppspelningen av ljudet."
        ToolTip1.SetToolTip(Me.BStartTextBox, My_Tip)

        My_Tip = "När B-signalen sätts till 1 stoppar uppspelningen av ljudet."
        ToolTip1.SetToolTip(Me.BStopTextBox, My_Tip)

        My_Tip = "Stoppar uppspelningen av ljudet."
        ToolTip1.SetToolTip(Me.StopButton, My_Tip)

        My_Tip = "Automatisk reset av stoppsignalen när ljudet stoppats."
        ToolTip1.SetToolTip(Me.BStopResetCheckBox, My_Tip)

        My_Tip = "Automatisk reset av startsignalen när ljudet startats."
        ToolTip1.SetToolTip(Me.BStartResetCheckBox, My_Tip)

        My_Tip = "A-Värde för att styra volymen  0 - 100 %"
        ToolTip1.SetToolTip(Me.AVolymTextBox, My_Tip)

        My_Tip = "Fast volym 0 - 100 %. Används om A-värdet för att styra volymen är satt till 0"
        ToolTip1.SetToolTip(Me.VolumeTextBox, My_Tip)
    End Sub


    ''' <summary>
    ''' Stops any playback under the object's alias, then closes without touching the graphic list.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        If Not IsNothing(MyGrafikSoundObjekt.snd) Then
            MyGrafikSoundObjekt.snd.Kill(MyGrafikSoundObjekt.SoundAlias)
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The previous entry for this object is removed by its tag before the edited object is added.
    ''' Without that step an edited object would appear twice on the page.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Kolla att kontrollen är tagen
        If ObjectTag >= 0 Then
            Grafik.DeleteGraphicObject(ValdBild, ObjectTag)
        End If
        Grafik.AddSoundObjectToList(MyGrafikSoundObjekt, ValdBild)
        Dim ObjCount As Integer = Grafik.Grafiklista(ValdBild).Count

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Apply is the only place that enables OK, so OK becomes usable only after an explicit Apply.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ValidationCheck()
        OKButton.Enabled = Objectvalidated
        Me.TextBox1.Select()

    End Sub


    ''' <summary>
    ''' Opens the file dialog only when the sound subdirectory exists. Otherwise it shows an error
    ''' and changes nothing.
    ''' </summary>
    Private Sub FileTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileTextBox.Click
        Dim OriginalLibraryPath As String
        Dim NewLibraryPath As String = ""
        If BasicInfo.SoundSubDirectoryExists Then

            OpenFileDialog1.RestoreDirectory = True
            OpenFileDialog1.Filter = "Ljudfiler (*.wav,*.mp3,*.wma)|*.wav;*.mp3;*.wma|Alla Filer (*.*)|*.*"
            OpenFileDialog1.InitialDirectory = BasicInfo.ProgramDatafolder & Grafik.SoundFolder

            ' The trailing backslash is removed so this can be compared with GetDirectoryName,
            ' which returns no trailing separator. For example, the start folder "X:\Ljud\"
            ' becomes "X:\Ljud", which matches a chosen file "X:\Ljud\a.mp3".
            OriginalLibraryPath = BasicMethod.RemoveTrailingBackslash(OpenFileDialog1.InitialDirectory)

            OpenFileDialog1.FilterIndex = 1

            OpenFileDialog1.FileName = ""
            ' On Cancel the object is left unchanged. CheckWav, the tooltip, validation and
            ' PopulateForm still run below.
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                FileCancelled = True

            Else
                FileCancelled = False
                MyGrafikSoundObjekt.NewSoundPathAndFileName = OpenFileDialog1.FileName
            End If
            If Not FileCancelled Then
                PopulateFileTextBox(MyGrafikSoundObjekt.NewSoundPathAndFileName)

                ' String comparison with "" is true for any non-empty path. Only then is the new
                ' path made current and its folder taken.
                If MyGrafikSoundObjekt.NewSoundPathAndFileName > "" Then

                    NewLibraryPath = Path.GetDirectoryName(MyGrafikSoundObjekt.NewSoundPathAndFileName)
                    MyGrafikSoundObjekt.SoundPathAndFileName = MyGrafikSoundObjekt.NewSoundPathAndFileName
                End If
                ' This is plain case-sensitive string equality. A file from any other folder, or
                ' the same folder written differently, sets SoundDifferentPath to True.
                If OriginalLibraryPath = NewLibraryPath Then
                    MyGrafikSoundObjekt.SoundDifferentPath = False
                Else
                    MyGrafikSoundObjekt.SoundDifferentPath = True
                End If
            End If
            CheckWav()
            SetToolTip()

            ValidationCheck()
            ' Re-reads the length label and field states for the newly chosen file.
            PopulateForm()

        Else
            MessageBox.Show("Bibliotek " & BasicInfo.ProgramDatafolder & BasicInfo.SoundSubDirectory, "Bibliotek saknas", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub



    Private Sub FileTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileTextBox.LostFocus
        ValidationCheck()
    End Sub

    Private Sub FileTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTextBox.TextChanged

    End Sub


    ''' <summary>
    ''' Writes the flag first so that CheckWav sees the new value. CheckWav may clear the box again,
    ''' which re-enters this handler with Repeat False.
    ''' </summary>
    Private Sub ContinuosCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepeatCheckBox.CheckedChanged
        MyGrafikSoundObjekt.Repeat = RepeatCheckBox.Checked
        CheckWav()
        PopulateForm()
    End Sub


    ''' <summary>
    ''' A .wav file cannot repeat. The extension is lowercased, so ".WAV" is caught too. Clearing
    ''' Checked raises RepeatCheckBox's handler, which sets Repeat False before it calls CheckWav
    ''' again, so the message appears only once.
    ''' </summary>
    Public Sub CheckWav()
        If MyGrafikSoundObjekt.Repeat = True Then

            If LCase(Path.GetExtension(MyGrafikSoundObjekt.SoundPathAndFileName)) = ".wav" Then
                Beep()
                MsgBox("WAV-Filer kan inte repeteras")
                RepeatCheckBox.Checked = False
                MyGrafikSoundObjekt.Repeat = False
                RepeatCheckBox.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Accepts whole numbers 0 to 499. CInt rounds, so "12.5" becomes 12. Str adds a leading space,
    ''' turning 12 into " 12". Anything rejected turns the box red and leaves BStopIndex unchanged.
    ''' </summary>
    Private Sub BStopTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStopTextBox.LostFocus
        Dim SoundStringData As String = BStopTextBox.Text
        Dim SoundData As Integer = 0

        If IsNumeric(SoundStringData) Then
            SoundData = CInt(SoundStringData)
            If SoundData >= 0 And SoundData < 500 Then
                BStopTextBox.Text = Str(SoundData)
                MyGrafikSoundObjekt.BStopIndex = SoundData
            Else
                BStopTextBox.BackColor = Color.Red
            End If
        Else
            BStopTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Any edit clears the red mark until the next LostFocus check.
    ''' </summary>
    Private Sub BStopTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStopTextBox.TextChanged
        BStopTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' PopulateForm then disables the start index and runs ValidationCheck, which drops the start
    ''' index rule while autostart is set.
    ''' </summary>
    Private Sub AlwaysCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlwaysCheckBox.CheckedChanged
        MyGrafikSoundObjekt.Autostart = AlwaysCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Accepts 0 to 100, fractions allowed. The value is stored as FixedVolume and sent to the
    ''' player scaled by 10, so 55 becomes 550, the same scaling StartButton uses for Play.
    ''' </summary>
    Private Sub VolumeTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeTextBox.LostFocus
        Dim SoundStringData As String = Me.VolumeTextBox.Text
        Dim SoundData As Single = 0
        If IsNumeric(SoundStringData) Then
            SoundData = CSng(SoundStringData)
            If SoundData >= 0 And SoundData <= 100 Then
                VolumeTextBox.Text = Str(SoundData)

                MyGrafikSoundObjekt.FixedVolume = SoundData
                MyGrafikSoundObjekt.snd.SetVolume(MyGrafikSoundObjekt.SoundAlias, CInt(SoundData * 10))
            Else
                VolumeTextBox.BackColor = Color.Red
            End If
        Else
            VolumeTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub

    Private Sub VolumeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolumeTextBox.TextChanged
        VolumeTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' An object with Tag 0 plays under the name "TestSound", which StartButton also uses. Any
    ''' other object is stopped by its SoundAlias.
    ''' </summary>
    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        If Not IsNothing(MyGrafikSoundObjekt.snd) Then
            If MyGrafikSoundObjekt.Tag = 0 Then
                MyGrafikSoundObjekt.snd.Name = "TestSound"
                MyGrafikSoundObjekt.snd.Kill("TestSound")
            Else
                MyGrafikSoundObjekt.snd.Kill(MyGrafikSoundObjekt.SoundAlias)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Written straight into the object. Unlike the other check boxes, this does not rerun
    ''' PopulateForm.
    ''' </summary>
    Private Sub BStopResetCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStopResetCheckBox.CheckedChanged
        MyGrafikSoundObjekt.ResetStop = BStopResetCheckBox.Checked
    End Sub

    Private Sub BStartResetCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStartResetCheckBox.CheckedChanged
        MyGrafikSoundObjekt.ResetStart = BStartResetCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Same 0 to 499 rule as the trigger indexes. PopulateForm then hides or shows the fixed
    ''' volume, depending on whether the new index is above 0.
    ''' </summary>
    Private Sub AVolymTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AVolymTextBox.LostFocus
        Dim SoundStringData As String = Me.AVolymTextBox.Text
        Dim SoundData As Integer = 0
        If IsNumeric(SoundStringData) Then
            SoundData = CInt(SoundStringData)
            If SoundData >= 0 And SoundData < 500 Then
                AVolymTextBox.Text = Str(SoundData)
                MyGrafikSoundObjekt.AIndexVolume = SoundData
            Else
                AVolymTextBox.BackColor = Color.Red
            End If
        Else
            AVolymTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
        PopulateForm()
    End Sub

    Private Sub AVolymTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AVolymTextBox.TextChanged
        AVolymTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The range check allows 0, but ValidationCheck still marks 0 as invalid when autostart is
    ''' off.
    ''' </summary>
    Private Sub BStartTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStartTextBox.LostFocus
        Dim SoundStringData As String = Me.BStartTextBox.Text
        Dim SoundData As Integer = 0
        If IsNumeric(SoundStringData) Then
            SoundData = CInt(SoundStringData)
            If SoundData >= 0 And SoundData < 500 Then
                BStartTextBox.Text = Str(SoundData)
                MyGrafikSoundObjekt.BStartIndex = SoundData
            Else
                BStartTextBox.BackColor = Color.Red
            End If
        Else
            BStartTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub BStartTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStartTextBox.TextChanged
        BStartTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Any running playback is stopped under both names before a new player is set up. This keeps
    ''' tests from overlapping. The volume is FixedVolume times 10, so 80 becomes 800.
    ''' </summary>
    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click

        If Not IsNothing(MyGrafikSoundObjekt.snd) Then
            MyGrafikSoundObjekt.snd.Kill(MyGrafikSoundObjekt.SoundAlias)
            MyGrafikSoundObjekt.snd.Kill("Testsound")
        End If

        MyGrafikSoundObjekt.InitiateSound()


        MyGrafikSoundObjekt.IntSound = 1
        MyGrafikSoundObjekt.snd.Name = MyGrafikSoundObjekt.SoundAlias
        Dim SoundFileName As String = MyGrafikSoundObjekt.SoundPathAndFileName
        If MyGrafikSoundObjekt.Tag = 0 Then
            MyGrafikSoundObjekt.snd.Name = "TestSound"
        End If
        MyGrafikSoundObjekt.snd.Play(SoundFileName, MyGrafikSoundObjekt.Repeat, CInt(10 * MyGrafikSoundObjekt.FixedVolume))
        ValidationCheck()
    End Sub


    ''' <summary>
    ''' Returns the length as a TimeSpan, or zero when it cannot be read. It asks the Windows Shell
    ''' COM object, late bound, for detail column 27 of the file in its folder, then parses the
    ''' returned text. For example, "00:03:25" gives 205 seconds.
    ''' </summary>
    Private Function GetMP3LenghtOfSound(ByVal PathAndFileName As String) As TimeSpan
        ' Läs Information om ljudfil f.n endast mp3
        Dim Length As Object
        Dim FileName As String = ""
        Dim MySoundTime As New TimeSpan(0, 0, 0, 0, 0)
        Dim FileDir As String
        Dim Win32 As Object
        Dim [NameSpace] As Object
        If File.Exists(PathAndFileName) Then

            ' Hämta Filnamn från hela sökväg
            FileDir = Path.GetDirectoryName(PathAndFileName)
            FileName = Path.GetFileName(PathAndFileName)

            ' If the Shell call throws, the error is swallowed and Length keeps "--". TryParse
            ' then fails and leaves MySoundTime at zero.
            Length = "--"
            If FileName = "" Then
                MessageBox.Show("Filnamn för ljudfilen saknas", "Filnamn saknas", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
            Try
                Win32 = CreateObject("Shell.Application")
                [NameSpace] = Win32.Namespace(FileDir.ToString())

                Length = [NameSpace].GetDetailsOf([NameSpace].ParseName(FileName), 27)
            Catch ex As Exception

            End Try


            TimeSpan.TryParse(Length.ToString(), MySoundTime)

        Else
            ' A missing file is reported only after the dialog has passed validation once. In
            ' either case zero is returned.
            If Objectvalidated Then
                MessageBox.Show("Ljudfilen saknas " & PathAndFileName, "Ljudfil saknas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        Return MySoundTime
    End Function

#End Region

End Class
