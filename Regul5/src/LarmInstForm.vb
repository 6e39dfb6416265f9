Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Edits the alarm-window settings on a working copy. Load clones RegModul.LarmHantering into
''' LarmHanteringTemp and fills the controls from it, and each control's event handler writes
''' checked input back into that copy. OK puts a clone of the copy in place of the live settings and
''' rebuilds the alarm list, while Avbryt disposes the form without copying anything back. Font and
''' colours are chosen in dialogs that open when their display labels are clicked. A private
''' ClassSingleSound plays the chosen file on Testa, and CheckWav keeps the repeat flag off for WAV
''' files.
''' </summary>
Public Class LarmInstForm

    ''' <summary>
    ''' Working copy that every handler below edits. It is copied into RegModul.LarmHantering only
    ''' in OKButton_Click.
    ''' </summary>
    Public LarmHanteringTemp As ClassLarmHantering 'lokal temp lista
    Dim MyFont As Font
    ''' <summary>
    ''' Created in Load and used only for Testa and Stopp, under the sound name "Sound0".
    ''' </summary>
    Dim MyLarmSoundObjekt As ClassSingleSound

    Dim FileCancelled As Boolean = False
    Dim Objectvalidated As Boolean = False

    ''' <summary>
    ''' The order matters. The sound object must exist before ValidationCheck, which exits when it
    ''' is Nothing. The clone must exist before PopulateLabels, because setting control texts fires
    ''' TextChanged handlers that write into LarmHanteringTemp.
    ''' </summary>
    Private Sub LarmInstForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        MyLarmSoundObjekt = New ClassSingleSound
        MyLarmSoundObjekt.InitiateSound()
        'Lagra nuvarande objekt här
        LarmHanteringTemp = BasicMethod.CloneViaSerialization(RegModul.LarmHantering)
        PopulateLabels()
        ValidationCheck()
        CheckWav()
        SetToolTip()
    End Sub

    ''' <summary>
    ''' Some values are read from RegModul.LarmHantering and others from the temp copy, but they
    ''' match here because the copy was just cloned. Each Text assignment runs its TextChanged
    ''' handler, so values pass back through the same range checks. Str$ gives a leading space for
    ''' non-negative numbers (5 becomes " 5"), which IsNumeric and CInt accept.
    ''' </summary>
    Sub PopulateLabels()
        FontTextLabel.Text = BasicMethod.CreateFontInfo(LarmHanteringTemp.LarmFont)
        DisplayFont()
        DisplayColors()
        L_list_textbox.Text = Str$(RegModul.LarmHantering.NumberOfGridRows)
        ' A value of 0 or less shows "-". IsNumeric rejects that, so the handler leaves LarmToB in
        ' the temp copy unchanged.
        If RegModul.LarmHantering.LarmToB > 0 Then
            LarmToBTextBox.Text = Str$(RegModul.LarmHantering.LarmToB)
        Else
            LarmToBTextBox.Text = "-"
        End If

        LarmAutoCheck.Checked = RegModul.LarmHantering.auto_size

        SoundUsedCheckBox.Checked = RegModul.LarmHantering.SoundUsed
        SoundRepeatCheckBox.Checked = RegModul.LarmHantering.SoundRepeat
        ' Only the file name is shown, not the folder.
        PopulateFileTextBox(RegModul.LarmHantering.Soundfile)
        SoundLengthTextBox.Text = Str$(RegModul.LarmHantering.SoundLength)
        SoundVolumeTextBox.Text = Str$(RegModul.LarmHantering.SoundVolume)
        SupressTimeTextBox.Text = Str$(LarmHanteringTemp.SupressTime)
        CommentTextBox.Text = LarmHanteringTemp.Comment
    End Sub

    Sub PopulateFileTextBox(ByVal SoundFileName As String)
        SoundFileTextBox.Text = Path.GetFileName(SoundFileName)
    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, both the temp font and the label stay as they were. On confirm,
    ''' the new font goes into the temp copy and the label text is rebuilt from it.
    ''' </summary>
    Private Sub SetupLarmListFont() 'Väljer font för liarmlistan
        Dim cancelflaggan As Boolean = False
        FontDialog1.ShowEffects = False 'Suppress underline, strikethrough, and color options 
        FontDialog1.AllowScriptChange = False 'Suppress the Script combo box 
        FontDialog1.ScriptsOnly = False 'Display ALL fonts, not just scripts 
        ' The dialog opens with the font that is currently stored.
        FontDialog1.Font = LarmHanteringTemp.LarmFont

        If FontDialog1.ShowDialog <> DialogResult.Cancel Then
            'If some font is selected, display its name. 
            LarmHanteringTemp.LarmFont = FontDialog1.Font
        Else
            cancelflaggan = True
        End If

        If Not cancelflaggan Then
            FontTextLabel.Text = BasicMethod.CreateFontInfo(LarmHanteringTemp.LarmFont)
            FontTextLabel.Font = MyFont
        End If

    End Sub

    Private Sub DisplayFont()
        FontDialog1.ShowEffects = False 'Suppress underline, strikethrough, and color options 
        FontDialog1.AllowScriptChange = False 'Suppress the Script combo box 
        FontDialog1.ScriptsOnly = False 'Display ALL fonts, not just scripts 
        ' Shows the label in the stored font itself, so the text previews the choice.
        FontTextLabel.Font = LarmHanteringTemp.LarmFont
    End Sub

    Private Sub DisplayColors()
        ColorEttLabel.BackColor = LarmHanteringTemp.Color_ett
        ColorTvåLabel.BackColor = LarmHanteringTemp.Color_två
        ColorTreLabel.BackColor = LarmHanteringTemp.Color_tre
        ColorBGLabel.BackColor = LarmHanteringTemp.Color_Bg
        ColorRNLabel.BackColor = LarmHanteringTemp.Color_Rn
    End Sub

    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        ' Closes without copying LarmHanteringTemp back, so the edits held in the copy are
        ' discarded.
        Close()
        Dispose()
    End Sub

    Private Sub L_list_textbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles L_list_textbox.TextChanged
        If IsNumeric(L_list_textbox.Text) Then
            Dim nrow As Integer
            nrow = CInt(L_list_textbox.Text)
            ' Only 3 to 29 rows are accepted. For example, "30" or "2" is ignored, and the temp
            ' copy keeps its last valid value, which is what OK then saves.
            If (nrow > 2 And nrow < 30) Then
                LarmHanteringTemp.NumberOfGridRows = nrow
            End If
        End If
    End Sub

    Private Sub FontTextLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontTextLabel.Click
        Call SetupLarmListFont()
    End Sub

    ''' <summary>
    ''' The assignment comes first, so the list rebuild and the sound start that follow run with the
    ''' new settings object in place. Sound is set up again only when SoundUsed is true.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        'Flytta lokala lista till originallista
        RegModul.LarmHantering = BasicMethod.CloneViaSerialization(LarmHanteringTemp)

        RegulatorObjekt.CreateLarmLista()
        If RegModul.LarmHantering.SoundUsed Then 'Ljud önskas
            HuvudFormulär.InitiateAlarmSound()
        End If
        Me.Close()
    End Sub

    Private Sub LarmAutoCheck_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmAutoCheck.CheckedChanged
        LarmHanteringTemp.auto_size = LarmAutoCheck.Checked
    End Sub

    Private Sub ColorEttLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorEttLabel.Click
        ' Every colour handler follows the same pattern. Cancelling the dialog keeps the old
        ' colour, and DisplayColors repaints all five swatches either way.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LarmHanteringTemp.Color_ett = ColorDialog1.Color
        End If
        DisplayColors()
    End Sub

    Private Sub ColorTvåLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorTvåLabel.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LarmHanteringTemp.Color_två = ColorDialog1.Color
        End If
        DisplayColors()
    End Sub

    Private Sub ColorTreLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorTreLabel.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LarmHanteringTemp.Color_tre = ColorDialog1.Color
        End If
        DisplayColors()
    End Sub

    Private Sub ColorBGLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorBGLabel.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LarmHanteringTemp.Color_Bg = ColorDialog1.Color
        End If
        DisplayColors()
    End Sub

    Private Sub ColorRNLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorRNLabel.Click
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LarmHanteringTemp.Color_Rn = ColorDialog1.Color
        End If
        DisplayColors()
    End Sub

    ''' <summary>
    ''' The full path chosen in the dialog goes to the temp copy's Soundfile. The text box then
    ''' gets only the file name, and its TextChanged stores that name in the temp copy. This must
    ''' happen before CheckWav, because CheckWav reads the temp Soundfile extension.
    ''' </summary>
    Private Sub SoundFileTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoundFileTextBox.Click
        Dim appPath As String = ""
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Filter = "Ljudfiler (*.wav,*.mp3,*.wma)|*.wav;*.mp3;*.wma|Alla Filer (*.*)|*.*"
        ' The dialog starts in the program-data sound folder. RestoreDirectory puts the process
        ' working directory back after the dialog closes.
        OpenFileDialog1.InitialDirectory = BasicInfo.ProgramDatafolder & Grafik.SoundFolder

        appPath = BasicMethod.RemoveTrailingBackslash(OpenFileDialog1.InitialDirectory)

        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = "" 'Börja med tomt filnamn
        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
            FileCancelled = True
        Else
            LarmHanteringTemp.Soundfile = OpenFileDialog1.FileName
        End If
        PopulateFileTextBox(LarmHanteringTemp.Soundfile)
        CheckWav()
        ValidationCheck()
    End Sub

    Private Sub SoundFileTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundFileTextBox.TextChanged
        LarmHanteringTemp.Soundfile = SoundFileTextBox.Text
    End Sub

    Private Sub SoundUsedCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundUsedCheckBox.CheckedChanged
        LarmHanteringTemp.SoundUsed = SoundUsedCheckBox.Checked
    End Sub

    Private Sub SoundLengthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundLengthTextBox.TextChanged
        ' Any length of 0 or more is accepted, in seconds. Negative or non-numeric text leaves the
        ' stored value unchanged.
        If IsNumeric(SoundLengthTextBox.Text) Then
            Dim i As Single
            i = CSng(SoundLengthTextBox.Text)
            If i >= 0 Then
                LarmHanteringTemp.SoundLength = i
            End If
        End If
    End Sub

    Private Sub SoundVolumeTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundVolumeTextBox.TextChanged
        If IsNumeric(SoundVolumeTextBox.Text) Then
            Dim i As Single
            i = CSng(SoundVolumeTextBox.Text)
            ' Accepts 0 to 100. TestButton scales this by 10, so 50 is passed to Play as 500.
            If i >= 0 And i <= 100 Then
                LarmHanteringTemp.SoundVolume = i
            End If
        End If
    End Sub

    Private Sub SoundRepeatCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundRepeatCheckBox.CheckedChanged
        LarmHanteringTemp.SoundRepeat = SoundRepeatCheckBox.Checked
        ' This can clear the box again at once if the current file is a WAV.
        CheckWav() 'Kontrollera om repetering tillåter
    End Sub

    ''' <summary>
    ''' The previous "Sound0" is killed and the sound object is initiated again before playing, so
    ''' repeated tests do not overlap.
    ''' </summary>
    Private Sub TestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButton.Click
        'Spela upp
        If Not IsNothing(MyLarmSoundObjekt) Then
            MyLarmSoundObjekt.snd.Kill("Sound0")
            MyLarmSoundObjekt.InitiateSound()
            ' Plays the file, repeat and volume from the temp copy.
            Dim PlayFileName As String = LarmHanteringTemp.Soundfile
            If LarmHanteringTemp.SoundLength > 0 Then 'Hantera maxlängd
                ' Seconds are turned into timer milliseconds. For example, 2.5 gives 2500. A
                ' length of 0 leaves the timer off.
                SoundTimer.Interval = CInt(LarmHanteringTemp.SoundLength * 1000)
                SoundTimer.Enabled = True
            End If
            MyLarmSoundObjekt.snd.Play(PlayFileName, LarmHanteringTemp.SoundRepeat, CInt(10 * LarmHanteringTemp.SoundVolume))
        End If
    End Sub

    Private Sub ValidationCheck()
        Dim isokay As Boolean = True
        If IsNothing(MyLarmSoundObjekt) Then
            Exit Sub
        End If

        CheckWav() 'Kontrollera om repetering tillåter

        ' isokay is never changed, so Objectvalidated becomes True whenever the sound object
        ' exists.
        Objectvalidated = isokay
    End Sub

    Public Sub CheckWav()
        If LarmHanteringTemp.SoundRepeat Then
            ' LCase makes the extension check case-insensitive, so ".WAV" is caught too. Clearing
            ' the checkbox fires its CheckedChanged handler, which calls CheckWav again. That call
            ' sees SoundRepeat already False and returns, so the checks do not loop.
            If LCase(Path.GetExtension(LarmHanteringTemp.Soundfile)) = ".wav" Then 'inte tillåtet att repetera wav
                Beep()
                MsgBox("WAV-Filer kan inte repeteras")
                SoundRepeatCheckBox.Checked = False
                LarmHanteringTemp.SoundRepeat = False
                SoundRepeatCheckBox.Refresh()
            End If
        End If
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        ' Stops both the local test sound and the main form's alarm sound.
        MyLarmSoundObjekt.snd.Kill("Sound0")
        HuvudFormulär.StopAlarmSound()
    End Sub

    Private Sub SoundTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoundTimer.Tick
        ' The timer disables itself on its first tick, so it fires once per test.
        SoundTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Attaches Swedish help texts to the sound controls and to the hidden B(xx) controls.
    ''' </summary>
    Public Sub SetToolTip()
        ToolTip1.SetToolTip(SoundUsedCheckBox, "Använd ljudsignal när det kommer ett nytt larm.")
        ToolTip1.SetToolTip(SoundRepeatCheckBox, "Upprepa uppspelningen av ljudfilen tills larmet kvitteras 'ctrl-K'.")
        ToolTip1.SetToolTip(SoundFileTextBox, "Namn på ljudfilen som skall spelas. Filen skall ligga i underbiblioteket ljud.")
        ToolTip1.SetToolTip(SoundLengthTextBox, "Längd på uppspelningen av ljudfilen. O innebär att hela filen spelas.")
        ToolTip1.SetToolTip(SoundVolumeTextBox, "Volym för ljudet")
        ToolTip1.SetToolTip(LarmToBTextBox, "Vid nytt larm sätts b(xx) till 1. Vid kvittering 0-ställs värdet.")
        ToolTip1.SetToolTip(Label12, "Vid nytt larm sätts B(xx) till 1. Vid kvittering 0-ställs värdet.")
    End Sub

    Private Sub LarmToBTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmToBTextBox.TextChanged
        If IsNumeric(LarmToBTextBox.Text) Then
            Dim lb As Integer
            lb = CInt(LarmToBTextBox.Text)
            ' Accepts only 1 to 499. CInt rounds fractional input first.
            If (lb > 0 And lb < 500) Then
                LarmHanteringTemp.LarmToB = lb
            End If
        End If
    End Sub

    Private Sub SupressTimeTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupressTimeTextBox.TextChanged
        If IsNumeric(SupressTimeTextBox.Text) Then
            Dim IntValue As Integer
            IntValue = CInt(SupressTimeTextBox.Text)
            ' Stored in whole seconds, and it must be 0 or more. CInt rounds fractional text.
            If (IntValue >= 0) Then
                LarmHanteringTemp.SupressTime = IntValue
            End If
        End If
    End Sub

    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        ' Stored exactly as typed, with no check.
        LarmHanteringTemp.Comment = CommentTextBox.Text
    End Sub
End Class
