Imports System.Drawing.Imaging


''' <summary>
''' Edits one animated-picture object for a screen page and previews it before it is stored. The
''' constructor receives the page number, an existing object and its list tag, or Nothing for a new
''' object. Load creates the object if needed, fills the controls from it through PopulateForm,
''' loads the image into PictureBox1 and arms FrameTimer for a timed test play. Each text box writes
''' into MyGrafikAnimateObjekt only after a range check on LostFocus or Enter, and each checkbox
''' writes its flag and calls PopulateForm to work out again which controls are enabled.
''' ValidationCheck gates Verkställ, which puts a preview panel on HuvudFormulär and enables OK; OK
''' replaces the list entry, while Avbryt removes the preview and redraws the page.
''' </summary>
Public Class GrafikAnimeringFormular
    Private ValueRadioButton As RadioButton()
    Private RegRadioButton As RadioButton()
    Private RiktningRadioButton As RadioButton()
    ''' <summary>
    ''' Page number shown in the window title; the list calls use BasicInfo.VBild instead.
    ''' </summary>
    Private ValdBild As Integer
    ''' <summary>
    ''' The object being edited. ClassGrafikAnimering is created with New, so this holds a reference
    ''' to the caller's instance and every handler changes that instance in place.
    ''' </summary>
    Private MyGrafikAnimateObjekt As ClassGrafikAnimering
    ''' <summary>
    ''' Result of the last ValidationCheck; the Enter handlers move or resize the preview panel only
    ''' when it is True.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' List tag of the object being edited. It stays -1 when the constructor got Nothing, and
    ''' OKButton_Click then skips deleting an old entry.
    ''' </summary>
    Private ObjectTag As Integer = -1
    ''' <summary>
    ''' Set by FileTextBox_Click from the dialog result and read only right after, so it carries
    ''' nothing between clicks.
    ''' </summary>
    Private FileCancelled As Boolean = False
    Private PathAndFileName As String = ""
    ''' <summary>
    ''' FrameDim and FrameDimGuid are filled in Load from the first frame dimension of the loaded
    ''' image and used once to count its frames.
    ''' </summary>
    Private FrameDim As FrameDimension
    Private FrameDimGuid As Guid = New Guid
    Private FrameCount As Integer
    ''' <summary>
    ''' Last GetTickCount reading in FrameTimer_Tick, in milliseconds, compared against
    ''' MyGrafikAnimateObjekt.StartTime.
    ''' </summary>
    Private TimeNow As Long
    Private MyAnimatePanelObject As ClassGrafikAnimering

    ''' <summary>
    ''' Millisecond tick count since system start; StartTime and the play-time checks in
    ''' FrameTimer_Tick are all measured with it.
    ''' </summary>
    Private Declare Function GetTickCount Lib "kernel32" () As UInteger

    ''' <summary>
    ''' InitializeComponent runs before MyGrafikAnimateObjekt is set, so any handler fired by
    ''' designer settings must guard against Nothing, as ToolTipTextBox_TextChanged does. A Nothing
    ''' object leaves ObjectTag at -1, and Load creates a fresh object.
    ''' </summary>
    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikAnimateObjekt As ClassGrafikAnimering, ByVal ThisObjectTag As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ValdBild = ThisBild
        If Not IsNothing(ThisGrafikAnimateObjekt) Then
            MyGrafikAnimateObjekt = ThisGrafikAnimateObjekt
            ObjectTag = ThisObjectTag
        End If
    End Sub
    ''' <summary>
    ''' Takes the preview panel off the main form, then clears and redraws every object on the
    ''' current page so the screen shows the stored list again. Dispose then runs the Disposed
    ''' handler.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        HuvudFormulär.Controls.Remove(MyGrafikAnimateObjekt.AnimatePanel)
        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs for both OK and Avbryt, since both end in Dispose. Load reads the saved location back,
    ''' so the next edit dialog opens in the same place.
    ''' </summary>
    Private Sub GrafikAnimateFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Grafik.EditFormOpen = False
        Grafik.EditFormPos = Me.Location
    End Sub
    Private Sub GrafikAnimeringFormular_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    ''' <summary>
    ''' Order matters here. PopulateForm fills the controls and validates, then PopulateImageBox
    ''' loads the picture and may rewrite PictureFileName, so ValidationCheck runs again further
    ''' down.
    ''' </summary>
    Private Sub GrafikAnimateFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = Grafik.EditFormPos

        ' Each Chr(10) & Chr(13) pair starts a new line in the label text.
        InfoPlaceLabel.Text = "Dra bilden till önskad position." & Chr(10) & Chr(13) & "Dra i nedre högra hörnet för att justera storlek" & Chr(10) & Chr(13) & "Finjustera med piltangenterna." & Chr(10) & Chr(13) & "Klicka på OK"
        If IsNothing(MyGrafikAnimateObjekt) Then
            MyGrafikAnimateObjekt = New ClassGrafikAnimering
        End If
        Me.Text = "Animerad GIF/APNG på Bild " & Str(ValdBild) & " " & BildEgenskaper(ValdBild).ÖverskriftText

        PopulateForm()
        ' OK stays disabled until ApplyButton_Click has put the preview panel on the main form.
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False
        ' TextBox1 becomes borderless and takes the form's colour, so it cannot be seen. It only
        ' serves as the focus target that receives the arrow keys in TextBox1_KeyDown.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = Me.BackColor
        PopulateImageBox(MyGrafikAnimateObjekt.PictureFileName)
        ' With Repeat the picture just keeps animating; the timer's first tick sees Repeat and
        ' switches itself off.
        If MyGrafikAnimateObjekt.Repeat = True Then
            Me.PictureBox1.Enabled = True
            Me.FrameTimer.Enabled = True
            Me.BStopTextBox.Enabled = True
        Else
            ' Without Repeat, one timed test play starts at once. StartTime is stamped and the
            ' timer interval is set to the play length, so the first tick lands at the end of play
            ' and FrameTimer_Tick disables the picture.
            Me.PictureBox1.Enabled = False
            Me.FrameTimer.Enabled = False
            Me.PictureBox1.Enabled = True
            MyGrafikAnimateObjekt.StartTime = GetTickCount
            ' ChoosenAnimateTime is in seconds and ClipAnimateTime in milliseconds; for example,
            ' 2.5 s gives an Interval of 2500. If neither branch applies, the designer value of
            ' 5000 ms stays.
            If MyGrafikAnimateObjekt.UseChoosenTime Then
                FrameTimer.Interval = CInt(MyGrafikAnimateObjekt.ChoosenAnimateTime * 1000)
            ElseIf MyGrafikAnimateObjekt.ClipAnimateTime > 0 Then
                FrameTimer.Interval = CInt(MyGrafikAnimateObjekt.ClipAnimateTime)
            End If
            FrameTimer.Enabled = True
        End If
        If Not IsNothing(PictureBox1.Image) Then
            ' For an animated GIF the first entry of FrameDimensionsList is the time dimension, so
            ' GetFrameCount on it gives the number of frames.
            FrameDimGuid = PictureBox1.Image.FrameDimensionsList(0)
            FrameDim = New FrameDimension(FrameDimGuid)
            FrameCount = PictureBox1.Image.GetFrameCount(FrameDim)
            FrameTimer.Enabled = True

        End If
        ValidationCheck()

        ' Disposes GrafikListaFormulär; TopMost keeps this dialog above other windows.
        GrafikListaFormulär.Dispose()
        Me.TopMost = True
        Me.Activate()
        ' Cleared again in the Disposed handler.
        Grafik.EditFormOpen = True
        CommentTextBox.Text = MyGrafikAnimateObjekt.Comment
        SetToolTips()


    End Sub


    ''' <summary>
    ''' Loads the picture into PictureBox1 and stores the name that worked. LoadImage first looks in
    ''' the program's image folder (AddPath True). If that returns 2, file not found, it retries
    ''' with the name as given, which is how a full path from the open-file dialog gets accepted.
    ''' Codes: 0 loaded, 1 empty name, 2 not found, 3 no image.
    ''' </summary>
    Public Sub PopulateImageBox(ByVal ImageFileName As String)
        Dim State As Integer = LoadImage(ImageFileName, True)

        ' An empty name exits here after LoadImage has already returned 1, so FirstTime is left
        ' unchanged for that call.
        If ImageFileName = "" Then Exit Sub
        Select Case State
            Case 0
                FileTextBox.Text = System.IO.Path.GetFileName(ImageFileName)
                MyGrafikAnimateObjekt.PictureFileName = ImageFileName
            Case 1
                ' FirstTime suppresses the missing-name message on the first load of a new object;
                ' it is cleared at the end of this method.
                If Not MyGrafikAnimateObjekt.FirstTime Then
                    MsgBox("Namn på bildfil saknas !")
                End If
            Case 2
            Case 3
                MsgBox("Bildfilen " & ImageFileName & " gick inte att ladda !", MsgBoxStyle.OkOnly, "Problem med bildfil för animering")
        End Select
        ' Only a not-found result in the image folder gets the second try; a file that exists but
        ' yields no image is reported at once.
        If State = 2 Then
            State = LoadImage(ImageFileName, False)
            Select Case State
                Case 0
                    FileTextBox.Text = System.IO.Path.GetFileName(ImageFileName)
                    MyGrafikAnimateObjekt.PictureFileName = ImageFileName
                Case 1
                    MsgBox("Namn på bildfil saknas !")
                Case 2
                    MsgBox("Bildfilen " & ImageFileName & " gick inte att hitta !", MsgBoxStyle.OkOnly, "Problem med bildfil för animering")
                Case 3
                    MsgBox("Bildfilen " & ImageFileName & " gick inte att ladda !", MsgBoxStyle.OkOnly, "Problem med bildfil för animering")
            End Select
        End If
        MyGrafikAnimateObjekt.FirstTime = False
    End Sub
    ''' <summary>
    ''' Returns 0 when the image is loaded into PictureBox1, 1 for an empty name, 2 when the file
    ''' does not exist and 3 when no image results. With AddPath the name is appended to
    ''' ProgramDatafolder and ImageFolder, so ImageName must then be relative to that folder.
    ''' </summary>
    Public Function LoadImage(ByVal ImageName As String, ByVal AddPath As Boolean) As Integer
        Dim ActualName As String
        Dim Bildstorlek As Integer
        Dim AddImageHöjd As Integer
        Dim AddImageRatio As Single = 0
        Dim ImageBredd As Integer = 0


        If AddPath Then
            ActualName = BasicInfo.ProgramDatafolder & Grafik.ImageFolder & ImageName
        Else
            ActualName = ImageName
        End If

        ' The empty check comes after ActualName is built but before any file access, so an empty
        ' name never touches the disk.
        If ImageName = "" Then Return (1)

        PictureBox1.BackgroundImageLayout = ImageLayout.Stretch

        If System.IO.File.Exists(ActualName) Then
            Dim NewImage As System.Drawing.Image
            Try
                NewImage = System.Drawing.Image.FromFile(ActualName)
            Catch ex As OutOfMemoryException
                Return (3)
            End Try
            ImageBredd = NewImage.Width
            AddImageHöjd = NewImage.Height
            ' Image.FromFile keeps the file open for as long as the returned image lives, so the
            ' file shown in PictureBox1 stays locked until the image is replaced or disposed.
            Dim OldImage As System.Drawing.Image = PictureBox1.Image
            PictureBox1.Image = NewImage
            If Not IsNothing(OldImage) Then OldImage.Dispose()
        Else
            Return (2)
        End If

        ' Height over width; for example, a 200 wide, 100 high picture gives 0.5. A zero width
        ' falls back to 1, so there is no division by zero.
        If (ImageBredd > 0) Then
            AddImageRatio = CSng(AddImageHöjd / ImageBredd)
        Else
            AddImageRatio = 1
        End If

        Return (0)

    End Function
    ''' <summary>
    ''' Copies the object's settings into the controls and works out which controls are enabled. The
    ''' checkbox handlers write the model first and then call this, so each Checked assignment here
    ''' matches the control and does not fire again. During Load, a control that changes from its
    ''' default fires its handler, which writes the same value back and calls this once more before
    ''' model and controls agree.
    ''' </summary>
    Public Sub PopulateForm()
        If MyGrafikAnimateObjekt.Border = True Then
            RamCheckBox.Checked = True
        Else
            RamCheckBox.Checked = False
        End If

        If MyGrafikAnimateObjekt.Stretch = True Then
            StretchCheckBox.Checked = True
        Else
            StretchCheckBox.Checked = False
        End If

        ' With Repeat on, the own-time controls are disabled; the later blocks below may set
        ' Label9 and AnimateTimeTextBox again.
        If MyGrafikAnimateObjekt.Repeat = True Then
            RepeatCheckBox.Checked = True
            PictureBox1.Enabled = True
            UseChoosenTimeCheckBox.Enabled = False
            Label9.Enabled = False
            AnimateTimeTextBox.Enabled = False
        Else
            RepeatCheckBox.Checked = False
            PictureBox1.Enabled = False
            UseChoosenTimeCheckBox.Enabled = True
            Label9.Enabled = True
            AnimateTimeTextBox.Enabled = True
        End If

        ' This block runs after the Repeat block, so within this method its PictureBox1.Enabled
        ' value is the one that sticks: the preview animates only when Always is set.
        If MyGrafikAnimateObjekt.Always = True Then
            AlwaysCheckBox.Checked = True
            RepeatCheckBox.Enabled = False
            PictureBox1.Enabled = True
            BStopTextBox.Enabled = False
            Label11.Enabled = False
        Else
            AlwaysCheckBox.Checked = False
            RepeatCheckBox.Enabled = True
            PictureBox1.Enabled = False
            Label11.Enabled = True
            BStopTextBox.Enabled = True
        End If

        If MyGrafikAnimateObjekt.Invisible = True Then
            InvisbleCheckBox.Checked = True
        Else
            InvisbleCheckBox.Checked = False
        End If

        ResetStartCheckBox.Checked = MyGrafikAnimateObjekt.ResetStart
        UseChoosenTimeCheckBox.Checked = MyGrafikAnimateObjekt.UseChoosenTime

        ' Without Always, the start value and timing fields are live. With Always they show "--"
        ' and are disabled, matching the tooltip that play starts without a start signal.
        If MyGrafikAnimateObjekt.Always = False Then
            BTextBox.Text = MyGrafikAnimateObjekt.BStartIndex
            BTextBox.Enabled = True
            Label1.Enabled = True
            Label9.Enabled = True
            InvisbleCheckBox.Enabled = True
            Label10.Enabled = True
            TimerIntervalTextBox.Enabled = True
            TimerIntervalTextBox.Text = FormatNumber(MyGrafikAnimateObjekt.TimerInterval, 2)
            ' AnimateTimeTextBox shows a number only when own time is chosen and Repeat is off.
            ' Otherwise it shows "--", which ValidationCheck never reads because it checks the
            ' model value.
            If MyGrafikAnimateObjekt.UseChoosenTime And Not MyGrafikAnimateObjekt.Repeat Then
                AnimateTimeTextBox.Text = FormatNumber(MyGrafikAnimateObjekt.ChoosenAnimateTime, 2)
                AnimateTimeTextBox.Enabled = True
                Label9.Enabled = True
            Else
                AnimateTimeTextBox.Text = "--"
                AnimateTimeTextBox.Enabled = False
                Label9.Enabled = False
            End If
        Else
            BTextBox.Text = "--"
            BTextBox.Enabled = False
            Label1.Enabled = False
            Label9.Enabled = False
            AnimateTimeTextBox.Text = "--"
            AnimateTimeTextBox.Enabled = False
            InvisbleCheckBox.Enabled = False
            Label10.Enabled = False
            TimerIntervalTextBox.Enabled = False
            TimerIntervalTextBox.Text = "--"
        End If

        FileTextBox.Text = MyGrafikAnimateObjekt.PictureFileName
        ' PopulatePosTextBoxes also moves focus to TextBox1, so the arrow keys go to the preview
        ' panel.
        PopulatePosTextBoxes()
        ValidationCheck()
        ToolTipTextBox.Text = MyGrafikAnimateObjekt.ToolTipText
        OwnTimerUsedCheckBox.Checked = MyGrafikAnimateObjekt.OwnTimerUsed
        ' Rounded to 2 decimals and then passed through CStr in the current culture's format; for
        ' example, 1.256 shows as "1.26".
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikAnimateObjekt.UpdateRate, 2))
        If MyGrafikAnimateObjekt.OwnTimerUsed Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If

        ' Refreshes the frame count and clip time labels for the current file name.
        CalcFrameCountAndTime(MyGrafikAnimateObjekt.PictureFileName)
        SetToolTips()
    End Sub
    ''' <summary>
    ''' Fills the two info labels from a GIF split done by ClassGrafikAnimering.SeparateGif. MyImage
    ''' &gt; "" is True for any non-empty name, and a Nothing string compares as empty in VB, so a
    ''' missing name shows "---" in both labels.
    ''' </summary>
    Private Sub CalcFrameCountAndTime(ByVal MyImage As String)
        Dim FrameCountText As String
        Dim AnimateTimeText As String
        If MyImage > "" Then
            If Not MyAnimatePanelObject Is Nothing Then
                MyAnimatePanelObject.MyFrames = MyAnimatePanelObject.SeparateGif(MyImage)
                FrameCountText = "Antal 'Frames' i animeringen " & Str(MyGrafikAnimateObjekt.FrameCount)
                AnimateTimeText = "Tid för animeringen [mS] " & Str(MyGrafikAnimateObjekt.ClipAnimateTime)
            Else
                ' TempAnimering is a throwaway object used only to read FrameCount and
                ' ClipAnimateTime after the split.
                Dim TempAnimering As New ClassGrafikAnimering
                TempAnimering.MyFrames = TempAnimering.SeparateGif(MyImage)
                FrameCountText = "Antal 'Frames' i animeringen " & Str(TempAnimering.FrameCount)
                AnimateTimeText = "Tid för animeringen [mS] " & Str(TempAnimering.ClipAnimateTime)
            End If
        Else
            FrameCountText = "---"
            AnimateTimeText = "---"

        End If
        FrameCountLabel.Text = FrameCountText
        AnimationTimeLabel.Text = AnimateTimeText
    End Sub
    ''' <summary>
    ''' Checks the model, not the text boxes, so a rejected entry that never reached the object does
    ''' not count. The position must lie inside BasicInfo.WorkArea, edges included, and a file name
    ''' must be set. When Repeat is off, the chosen time must be above 0, the timer interval at
    ''' least 0.1 and the start value above 0. The result enables Verkställ and is kept in
    ''' Objectvalidated.
    ''' </summary>
    Private Sub ValidationCheck()
        Dim InParameter As Boolean

        InParameter = True
        If IsNothing(MyGrafikAnimateObjekt) Then
            Exit Sub
        End If
        ' These colours come from the model value, so they replace whatever colour the Apply
        ' routines set on the text box a moment earlier.
        If MyGrafikAnimateObjekt.XposP < BasicInfo.WorkArea.Left Or MyGrafikAnimateObjekt.XposP > BasicInfo.WorkArea.Right Then
            InParameter = False
            XPosTextBox.BackColor = Color.Red
        Else
            XPosTextBox.BackColor = Color.White
        End If
        If MyGrafikAnimateObjekt.YposP < BasicInfo.WorkArea.Top Or MyGrafikAnimateObjekt.YposP > BasicInfo.WorkArea.Bottom Then
            InParameter = False
            YPosTextBox.BackColor = Color.Red
        Else
            YPosTextBox.BackColor = Color.White
        End If
        If MyGrafikAnimateObjekt.PictureFileName = "" Then
            InParameter = False
            FileTextBox.BackColor = Color.Red
        Else
            FileTextBox.BackColor = Color.White
        End If
        ' ChoosenAnimateTime is checked whenever Repeat is off, whether or not UseChoosenTime is
        ' ticked.
        If Not MyGrafikAnimateObjekt.Repeat And MyGrafikAnimateObjekt.ChoosenAnimateTime <= 0 Then
            InParameter = False
        End If
        If Not MyGrafikAnimateObjekt.Repeat And MyGrafikAnimateObjekt.TimerInterval < 0.1 Then
            InParameter = False
        End If

        ' BTextBox_LostFocus accepts 0, but 0 fails here while Repeat is off.
        If Not MyGrafikAnimateObjekt.Repeat And MyGrafikAnimateObjekt.BStartIndex <= 0 Then
            InParameter = False
        End If

        Me.ApplyButton.Enabled = InParameter
        Me.Objectvalidated = InParameter
    End Sub
    ''' <summary>
    ''' Writes position, size and B values back into the text boxes. This fires their TextChanged
    ''' handlers and so resets their colour to white. With Always, the B boxes are disabled and show
    ''' "--".
    ''' </summary>
    Public Sub PopulatePosTextBoxes()

        XPosTextBox.Text = MyGrafikAnimateObjekt.XposP
        YPosTextBox.Text = MyGrafikAnimateObjekt.YposP
        BreddTextBox.Text = MyGrafikAnimateObjekt.BreddP
        LängdTextBox.Text = MyGrafikAnimateObjekt.LängdP

        If MyGrafikAnimateObjekt.Always = False Then
            BTextBox.Text = MyGrafikAnimateObjekt.BStartIndex
            BStopTextBox.Text = MyGrafikAnimateObjekt.BStopIndex
            ' Focus goes back to the hidden TextBox1, so the arrow keys keep moving the preview.
            TextBox1.Select()
        Else
            BTextBox.Enabled = False
            BStopTextBox.Enabled = False
            BTextBox.Text = "--"
            BStopTextBox.Text = "--"
            TextBox1.Select()
        End If
    End Sub
    ''' <summary>
    ''' SetToolTip replaces any earlier text for a control, so calling this from both Load and
    ''' PopulateForm is harmless.
    ''' </summary>
    Private Sub SetToolTips() ' Set Tool Tips
        ToolTip1.SetToolTip(RepeatCheckBox, "När uppspelningen har startats, repetera den tills det kommer en stoppsignal")
        ToolTip1.SetToolTip(AlwaysCheckBox, "Starta uppspelningen direkt, utan någon startsignal")
        ToolTip1.SetToolTip(Label5, "Info-text som visas när man för musmarkören över objektet")
        ToolTip1.SetToolTip(ToolTipTextBox, "Info-text som visas när man för musmarkören över objektet")
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för animeringen skall vara standardvärdet eget val. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub

    Private Sub BValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then ValidationCheck()
    End Sub
    ''' <summary>
    ''' Enter only re-runs ValidationCheck; the value itself is checked on LostFocus.
    ''' </summary>
    Private Sub LValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then ValidationCheck()
    End Sub

    ''' <summary>
    ''' Accepts whole numbers from 1 to 10 and rewrites them through Str, so "3.6" becomes " 4";
    ''' anything else turns the box red. The value is not stored in the object.
    ''' </summary>
    Private Sub LValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.LostFocus
        Dim CurrentLine As String
        Dim H As Integer
        CurrentLine = LValueTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CLng(CurrentLine)
            If H > 0 And H < 11 Then
                LValueTextBox.Text = Str(H)
            Else
                LValueTextBox.BackColor = Color.Red
            End If
        Else
            LValueTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    ''' <summary>
    ''' Any edit clears the red mark; every TextChanged handler below follows the same pattern.
    ''' </summary>
    Private Sub LValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LValueTextBox.TextChanged
        LValueTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Draws the group frame by hand, leaving a gap in the top line from x 10 to 50 for the
    ''' caption. Coordinates come from the group box's client rectangle.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox1.Paint
        Dim g As Graphics = e.Graphics
        Dim Rita As New Pen(Color.Black, 1)
        g.DrawLine(Rita, 0, 5, 0, GroupBox1.ClientRectangle.Height - 2)
        g.DrawLine(Rita, 0, 5, 10, 5)
        g.DrawLine(Rita, 50, 5, GroupBox1.ClientRectangle.Width - 2, 5)
        g.DrawLine(Rita, GroupBox1.ClientRectangle.Width - 2, 5, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2)
        g.DrawLine(Rita, GroupBox1.ClientRectangle.Width - 2, GroupBox1.ClientRectangle.Height - 2, 0, GroupBox1.ClientRectangle.Height - 2)
    End Sub


    ''' <summary>
    ''' Handled and SuppressKeyPress stop the Enter key from reaching the text box, so no beep or
    ''' further key handling follows.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If
    End Sub
    ''' <summary>
    ''' Same check as LValueTextBox, with the range 1 to 499.
    ''' </summary>
    Private Sub AValueTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.LostFocus
        Dim CurrentLine As String
        Dim H As Integer

        CurrentLine = AValueTextBox.Text

        If IsNumeric(CurrentLine) Then
            H = CLng(CurrentLine)
            If H > 0 And H < 500 Then
                AValueTextBox.Text = Str(H)
            Else
                AValueTextBox.BackColor = Color.Red
            End If
        Else
            AValueTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub AValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueTextBox.TextChanged
        AValueTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Same frame as GroupBox1, with a wider caption gap from x 10 to 102.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GroupBox2.Paint
        Dim g As Graphics = e.Graphics
        Dim Rita As New Pen(Color.Black, 1)
        g.DrawLine(Rita, 0, 5, 0, GroupBox2.ClientRectangle.Height - 2)
        g.DrawLine(Rita, 0, 5, 10, 5)
        g.DrawLine(Rita, 102, 5, GroupBox2.ClientRectangle.Width - 2, 5)
        g.DrawLine(Rita, GroupBox2.ClientRectangle.Width - 2, 5, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2)
        g.DrawLine(Rita, GroupBox2.ClientRectangle.Width - 2, GroupBox2.ClientRectangle.Height - 2, 0, GroupBox2.ClientRectangle.Height - 2)

    End Sub
    Private Sub GroupBox3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim Rita As New Pen(Color.Black, 1)
        g.DrawLine(Rita, 0, 5, 0, e.ClipRectangle.Height - 2)
        g.DrawLine(Rita, 0, 5, 5, 5)
        g.DrawLine(Rita, 55, 5, e.ClipRectangle.Width - 2, 5)
        g.DrawLine(Rita, e.ClipRectangle.Width - 2, 5, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2)
        g.DrawLine(Rita, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2, 0, e.ClipRectangle.Height - 2)

    End Sub
    ''' <summary>
    ''' Moving the dialog repaints both hand-drawn group frames and sets TopMost again.
    ''' </summary>
    Private Sub GrafikAnimateFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GroupBox1.Refresh()
        GroupBox2.Refresh()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' SuppressKeyPress keeps the Enter key out of the text box. The preview panel moves only when
    ''' the whole object passes ValidationCheck, not just the X value.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Call Me.ApplyXPos()
            If Me.Objectvalidated Then
                Call Me.PopulatePosTextBoxes()
                MyGrafikAnimateObjekt.AnimatePanel.Left = MyGrafikAnimateObjekt.XposP
            End If
        End If
    End Sub

    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        Call Me.ApplyXPos()

    End Sub
    ''' <summary>
    ''' Parses XPosTextBox. A number inside WorkArea.Left..Right, edges included, is rewritten
    ''' through Str and stored in XposP; anything else leaves XposP unchanged and marks the box red.
    ''' CInt rounds a half to the even neighbour, so "12.5" stores 12 and "13.5" stores 14.
    ''' </summary>
    Private Sub ApplyXPos()
        Dim CurrentLine As String
        Dim H As Integer

        CurrentLine = XPosTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CInt(CurrentLine)
            If H >= BasicInfo.WorkArea.Left And H <= BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(H)
                MyGrafikAnimateObjekt.XposP = CInt(CurrentLine)
            Else
                XPosTextBox.BackColor = Color.Red
            End If
        Else
            XPosTextBox.BackColor = Color.Red
        End If

        ValidationCheck()
    End Sub
    Private Sub XPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.TextChanged
        XPosTextBox.BackColor = Color.White

    End Sub
    ''' <summary>
    ''' The button is enabled only after a passing ValidationCheck. InitiateAnimatePanel builds the
    ''' preview panel from the object and the panel is added to the main form. OK becomes available
    ''' and focus goes to TextBox1 for arrow-key placement.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ValidationCheck()

        MyGrafikAnimateObjekt.InitiateAnimatePanel()
        HuvudFormulär.Controls.Add(MyGrafikAnimateObjekt.AnimatePanel)
        BlinkTimer.Enabled = True
        OKButton.Enabled = True
        InfoPlaceLabel.Visible = True
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' Flips BlinkStatus on each 500 ms tick while the preview is being placed; OK stops the timer.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        BlinkStatus = Not BlinkStatus
        If BlinkStatus Then
        End If
    End Sub

    ''' <summary>
    ''' Each arrow key press moves the object one pixel, and PlaceAnimatePanel moves the preview to
    ''' match; for example, Left at XposP 100 gives 99. Every key, arrow or not, refreshes the text
    ''' boxes and keeps focus on TextBox1.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Dim widthchanged As Boolean = False

        Select Case e.KeyCode

            Case Keys.Right
                MyGrafikAnimateObjekt.XposP = MyGrafikAnimateObjekt.XposP + 1
                MyGrafikAnimateObjekt.PlaceAnimatePanel(MyGrafikAnimateObjekt.XposP, MyGrafikAnimateObjekt.YposP)
                e.Handled = True

            Case Keys.Left
                MyGrafikAnimateObjekt.XposP = MyGrafikAnimateObjekt.XposP - 1
                MyGrafikAnimateObjekt.PlaceAnimatePanel(MyGrafikAnimateObjekt.XposP, MyGrafikAnimateObjekt.YposP)
                e.Handled = True

            Case Keys.Up
                MyGrafikAnimateObjekt.YposP = MyGrafikAnimateObjekt.YposP - 1
                MyGrafikAnimateObjekt.PlaceAnimatePanel(MyGrafikAnimateObjekt.XposP, MyGrafikAnimateObjekt.YposP)
                e.Handled = True

            Case Keys.Down
                MyGrafikAnimateObjekt.YposP = MyGrafikAnimateObjekt.YposP + 1
                MyGrafikAnimateObjekt.PlaceAnimatePanel(MyGrafikAnimateObjekt.XposP, MyGrafikAnimateObjekt.YposP)
                e.Handled = True

        End Select
        PopulatePosTextBoxes()

        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Same as XPosTextBox_KeyDown, for the top edge.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Call Me.ApplyYPos()
            If Me.Objectvalidated Then
                Call Me.PopulatePosTextBoxes()
                MyGrafikAnimateObjekt.AnimatePanel.Top = MyGrafikAnimateObjekt.YposP
            End If
        End If
    End Sub

    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        Call Me.ApplyYPos()

    End Sub
    ''' <summary>
    ''' Same as ApplyXPos, with the range WorkArea.Top..Bottom.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim CurrentLine As String

        Dim H As Integer
        CurrentLine = YPosTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CInt(CurrentLine)
            If H >= BasicInfo.WorkArea.Top And H <= BasicInfo.WorkArea.Bottom Then
                YPosTextBox.Text = Str(H)
                MyGrafikAnimateObjekt.YposP = CInt(CurrentLine)
            Else
                YPosTextBox.BackColor = Color.Red
            End If
        Else
            YPosTextBox.BackColor = Color.Red
        End If

        ValidationCheck()
    End Sub
    Private Sub YPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.TextChanged
        YPosTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Commits the edit. An existing object (ObjectTag 0 or more) is first deleted from the current
    ''' page's list, then the edited object is added and the preview panel is removed. The entry at
    ''' Count - 1 of that list is then handed to CreateAndPlaceAnimatePanel to place its panel.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim MyObjectIndex As Integer
        BlinkTimer.Enabled = False
        If ObjectTag >= 0 Then Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
        Grafik.AddAnimateObjectToList(MyGrafikAnimateObjekt, BasicInfo.VBild)
        HuvudFormulär.Controls.Remove(MyGrafikAnimateObjekt.AnimatePanel)
        MyObjectIndex = Grafik.Grafiklista(BasicInfo.VBild).Count
        Grafik.CreateAndPlaceAnimatePanel(Grafik.Grafiklista(BasicInfo.VBild)(MyObjectIndex - 1))


        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Enter applies the width and, when the object validates, sets the preview panel's Width
    ''' directly.
    ''' </summary>
    Private Sub BreddTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Call Me.ApplyBredd()
            If Me.Objectvalidated Then
                Call Me.PopulatePosTextBoxes()
                MyGrafikAnimateObjekt.AnimatePanel.Width = MyGrafikAnimateObjekt.BreddP
            End If
        End If
    End Sub
    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        Call Me.ApplyBredd()
    End Sub
    ''' <summary>
    ''' Accepts any whole number of 0 or more, so a zero width is allowed, unlike ApplyLängd, which
    ''' needs at least 1.
    ''' </summary>
    Private Sub ApplyBredd()
        Dim CurrentLine As String
        Dim H As Integer

        CurrentLine = BreddTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CInt(CurrentLine)
            If H >= 0 Then
                BreddTextBox.Text = Str(H)
                MyGrafikAnimateObjekt.BreddP = CInt(CurrentLine)
            Else
                BreddTextBox.BackColor = Color.Red
            End If
        Else
            BreddTextBox.BackColor = Color.Red
        End If

        ValidationCheck()
    End Sub
    Private Sub BreddTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.TextChanged
        BreddTextBox.BackColor = Color.White
    End Sub

    Private Sub LängdTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Call Me.ApplyLängd()
            If Me.Objectvalidated Then
                Call Me.PopulatePosTextBoxes()
                MyGrafikAnimateObjekt.AnimatePanel.Height = MyGrafikAnimateObjekt.LängdP
            End If
        End If
    End Sub

    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        Call Me.ApplyLängd()
    End Sub
    ''' <summary>
    ''' Accepts a height of 1 or more; 0 or a negative value marks the box red and keeps the old
    ''' height.
    ''' </summary>
    Private Sub ApplyLängd()
        Dim CurrentLine As String
        Dim H As Integer
        CurrentLine = LängdTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CInt(CurrentLine)
            If H > 0 Then
                LängdTextBox.Text = Str(H)
                MyGrafikAnimateObjekt.LängdP = CInt(CurrentLine)
            Else
                LängdTextBox.BackColor = Color.Red
            End If
        Else
            LängdTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub LängdTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.TextChanged
        LängdTextBox.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Grows the height by one only while it is above 0, then resizes the preview through
    ''' SizeAnimatePanel, which receives the object itself.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        If MyGrafikAnimateObjekt.LängdP > 0 Then
            MyGrafikAnimateObjekt.LängdP = MyGrafikAnimateObjekt.LängdP + 1
            MyGrafikAnimateObjekt.SizeAnimatePanel(MyGrafikAnimateObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Shrinks the height by one on each click while it is above 1 and resizes the preview.
    ''' </summary>
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        If MyGrafikAnimateObjekt.LängdP > 1 Then
        MyGrafikAnimateObjekt.LängdP = MyGrafikAnimateObjekt.LängdP - 1
        MyGrafikAnimateObjekt.SizeAnimatePanel(MyGrafikAnimateObjekt)

        PopulatePosTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Stored at once; there is no PopulateForm call because no other control depends on it.
    ''' </summary>
    Private Sub RamCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RamCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.Border = RamCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Accepts 0 to 499 as the start value; ValidationCheck applies a stricter rule when Repeat is
    ''' off.
    ''' </summary>
    Private Sub BTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTextBox.LostFocus
        Dim CurrentLine As String
        Dim H As Integer
        CurrentLine = BTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CInt(CurrentLine)
            If H >= 0 And H < 500 Then
                BTextBox.Text = Str(H)
                MyGrafikAnimateObjekt.BStartIndex = CInt(CurrentLine)
            Else
                BTextBox.BackColor = Color.Red
            End If
        Else
            BTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub BTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTextBox.TextChanged
        BTextBox.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Clicking the file box opens the dialog in the program's image folder. On OK the picked full
    ''' path goes to NewPictureFileName, and PopulateImageBox loads it and copies it into
    ''' PictureFileName on success. PictureDifferentPath records whether the file came from outside
    ''' the image folder.
    ''' </summary>
    Private Sub FileTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileTextBox.Click
        Dim BasePath As String

        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Filter = "Bildfiler (*.gif,*.apng)|*.gif;*.apng|Alla Filer (*.*)|*.*"
        OpenFileDialog1.InitialDirectory = BasicInfo.ProgramDatafolder & Grafik.ImageFolder
        ' GetDirectoryName returns a folder without a trailing backslash, so the start folder is
        ' trimmed the same way before the two strings are compared.
        BasePath = BasicMethod.RemoveTrailingBackslash(OpenFileDialog1.InitialDirectory)
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then

            FileCancelled = True
        Else
            FileCancelled = False
            MyGrafikAnimateObjekt.NewPictureFileName = OpenFileDialog1.FileName
        End If

        If Not FileCancelled Then
            PopulateImageBox(MyGrafikAnimateObjekt.NewPictureFileName)
            Dim NewBasePath As String
            NewBasePath = System.IO.Path.GetDirectoryName(MyGrafikAnimateObjekt.NewPictureFileName)
            If BasePath = NewBasePath Then
                MyGrafikAnimateObjekt.PictureDifferentPath = False
            Else

                MyGrafikAnimateObjekt.PictureDifferentPath = True
            End If
            ' The labels use the new name even if loading failed, while PictureFileName keeps the
            ' old one.
            CalcFrameCountAndTime(MyGrafikAnimateObjekt.NewPictureFileName)

        End If
        ValidationCheck()
    End Sub
    Private Sub StretchCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StretchCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.Stretch = StretchCheckBox.Checked
    End Sub
    ''' <summary>
    ''' Ends a timed test play. With Repeat, the timer just stops and the picture keeps animating.
    ''' Otherwise, once the tick count passes StartTime plus the play length, disabling PictureBox1
    ''' halts the GIF animation and the timer stops. Example: StartTime 10000 with
    ''' ChoosenAnimateTime 2 gives 12000; a tick at 12016 stops play, while a tick landing exactly
    ''' at 12000 waits one more interval.
    ''' </summary>
    Private Sub FrameTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameTimer.Tick
        If MyGrafikAnimateObjekt.Repeat Then
            FrameTimer.Enabled = False
            Exit Sub
        End If
        TimeNow = GetTickCount
        If MyGrafikAnimateObjekt.UseChoosenTime Then
            If ((TimeNow - MyGrafikAnimateObjekt.StartTime + &H100000000L) And &HFFFFFFFFL) > MyGrafikAnimateObjekt.ChoosenAnimateTime * 1000 Then
                PictureBox1.Enabled = False
                FrameTimer.Stop()

            End If
        Else
            If ((TimeNow - MyGrafikAnimateObjekt.StartTime + &H100000000L) And &HFFFFFFFFL) > MyGrafikAnimateObjekt.ClipAnimateTime Then
                PictureBox1.Enabled = False
                FrameTimer.Stop()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replays the clip for testing, and beeps and does nothing when no file is set or either time
    ''' is 0. Reloading the file gives PictureBox1 a new image, so the animation starts from its
    ''' first frame; StartTime and the timer are then set as in Load.
    ''' </summary>
    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        If MyGrafikAnimateObjekt.PictureFileName = "" Or MyGrafikAnimateObjekt.ChoosenAnimateTime = 0 Or MyGrafikAnimateObjekt.ClipAnimateTime = 0 Then
            Beep()
            Exit Sub
        End If

        PopulateImageBox(MyGrafikAnimateObjekt.PictureFileName)
        PictureBox1.Enabled = True
        MyGrafikAnimateObjekt.StartTime = GetTickCount
        If MyGrafikAnimateObjekt.UseChoosenTime Then
            FrameTimer.Interval = CInt(MyGrafikAnimateObjekt.ChoosenAnimateTime * 1000)
        Else
            FrameTimer.Interval = CInt(MyGrafikAnimateObjekt.ClipAnimateTime)
        End If
        FrameTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Stores Repeat and works out again which timing controls are enabled.
    ''' </summary>
    Private Sub ContinuosCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepeatCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.Repeat = RepeatCheckBox.Checked
        PopulateForm()


    End Sub

    ''' <summary>
    ''' Accepts any positive time in seconds, such as 1.5. CStr writes it back in the current
    ''' culture's format, the same format CSng read it in.
    ''' </summary>
    Private Sub AnimateTimeTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnimateTimeTextBox.LostFocus
        Dim CurrentLine As String
        Dim H As Single
        CurrentLine = AnimateTimeTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CSng(CurrentLine)
            If H > 0 Then
                AnimateTimeTextBox.Text = CStr(H)
                MyGrafikAnimateObjekt.ChoosenAnimateTime = H
            Else
                AnimateTimeTextBox.BackColor = Color.Red
            End If
        Else
            AnimateTimeTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub AnimateTimeTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnimateTimeTextBox.TextChanged
        AnimateTimeTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Stores Invisible and refreshes the form.
    ''' </summary>
    Private Sub InvisbleCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InvisbleCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.Invisible = InvisbleCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' Needs at least 0.1, the same floor ValidationCheck applies when Repeat is off.
    ''' </summary>
    Private Sub TimerIntervalTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerIntervalTextBox.LostFocus
        Dim CurrentLine As String
        Dim H As Single
        CurrentLine = TimerIntervalTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CSng(CurrentLine)
            If H >= 0.1 Then
                TimerIntervalTextBox.Text = Str(H)
                MyGrafikAnimateObjekt.TimerInterval = H
            Else
                TimerIntervalTextBox.BackColor = Color.Red
            End If
        Else
            TimerIntervalTextBox.BackColor = Color.Red
        End If
        ValidationCheck()

    End Sub

    Private Sub TimerIntervalTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerIntervalTextBox.TextChanged
        TimerIntervalTextBox.BackColor = Color.White
    End Sub

    Private Sub FileTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileTextBox.TextChanged

    End Sub

    ''' <summary>
    ''' Always disables the start and stop values and the timing fields through PopulateForm.
    ''' </summary>
    Private Sub AlwaysCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlwaysCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.Always = AlwaysCheckBox.Checked
        PopulateForm()

    End Sub

    ''' <summary>
    ''' Accepts 0 to 499 as the stop value; ValidationCheck does not test it.
    ''' </summary>
    Private Sub BStopTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStopTextBox.LostFocus
        Dim CurrentLine As String
        Dim H As Integer
        CurrentLine = BStopTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CInt(CurrentLine)
            If H >= 0 And H < 500 Then
                BStopTextBox.Text = Str(H)
                MyGrafikAnimateObjekt.BStopIndex = H
            Else
                BStopTextBox.BackColor = Color.Red
            End If
        Else
            BStopTextBox.BackColor = Color.Red
        End If
        ValidationCheck()

    End Sub

    Private Sub BStopTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStopTextBox.TextChanged
        BStopTextBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Copies the comment on every keystroke. Unlike ToolTipTextBox_TextChanged it has no Nothing
    ''' guard; the designer sets no Text on CommentTextBox, so it does not fire before the object
    ''' exists.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        MyGrafikAnimateObjekt.Comment = CommentTextBox.Text

    End Sub

    ''' <summary>
    ''' This choice decides, in Load, StartButton_Click and FrameTimer_Tick, whether
    ''' ChoosenAnimateTime or ClipAnimateTime gives the play length.
    ''' </summary>
    Private Sub UseChoosenTimeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UseChoosenTimeCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.UseChoosenTime = UseChoosenTimeCheckBox.Checked
        PopulateForm()


    End Sub

    Private Sub ResetStartCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetStartCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.ResetStart = ResetStartCheckBox.Checked


    End Sub

    ''' <summary>
    ''' Narrows by one only while the width is above 0, so this button never takes it below 0.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        If MyGrafikAnimateObjekt.BreddP > 0 Then
            MyGrafikAnimateObjekt.BreddP = MyGrafikAnimateObjekt.BreddP - 1
            MyGrafikAnimateObjekt.SizeAnimatePanel(MyGrafikAnimateObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Widens by one with no upper limit.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikAnimateObjekt.BreddP = MyGrafikAnimateObjekt.BreddP + 1
        MyGrafikAnimateObjekt.SizeAnimatePanel(MyGrafikAnimateObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' The designer sets this box's Text inside InitializeComponent, before the constructor has
    ''' stored the object, so the guard skips that first event.
    ''' </summary>
    Private Sub ToolTipTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolTipTextBox.TextChanged
        If Not IsNothing(MyGrafikAnimateObjekt) Then
            MyGrafikAnimateObjekt.ToolTipText = ToolTipTextBox.Text
        End If
    End Sub
    ''' <summary>
    ''' Accepts any positive rate; for example, 2.5 is rewritten as "2.5" by CStr.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim CurrentLine As String
        Dim H As Single
        CurrentLine = UpdateRateTextBox.Text
        If IsNumeric(CurrentLine) Then
            H = CSng(CurrentLine)
            If H > 0 Then
                UpdateRateTextBox.Text = CStr(H)
                MyGrafikAnimateObjekt.UpdateRate = H
            Else
                UpdateRateTextBox.BackColor = Color.Red
            End If
        Else
            UpdateRateTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub UpdateRateTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.TextChanged
        UpdateRateTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' OwnTimerUsed enables UpdateRateTextBox through PopulateForm.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikAnimateObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()

    End Sub
End Class
