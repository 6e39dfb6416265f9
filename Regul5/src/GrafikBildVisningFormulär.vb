''' <summary>
''' Dialog that edits one ClassGrafikBildVisning object directly. It tracks a 1-based SelectedIndex
''' into the object's image list and into its three per-image flag lists (border, stretch, center).
''' It previews the element as a panel on HuvudFormulär, and on OK it replaces the stored object on
''' the current page.
''' </summary>
Public Class GrafikBildVisningFormulär
#Region "Deklarationer"
    Private Declare Function GetTickCount Lib "kernel32" () As Long

    Private ValueRadioButton() As RadioButton     ' Skapar en samling radioknappar
    Private RegRadioButton() As RadioButton     ' Skapar en samling radioknappar
    Private RiktningRadioButton() As RadioButton     ' Skapar en samling radioknappar

    ''' <summary>
    ''' Page number passed to the constructor; it is used only to build the window caption with that
    ''' page's heading.
    ''' </summary>
    Private ValdBild As Integer
    ''' <summary>
    ''' The element being edited. Every handler reads and writes this object directly. It is Nothing
    ''' only between construction and Load when the caller passed no object.
    ''' </summary>
    Private MyGrafikBildVisningObjekt As ClassGrafikBildVisning
    ''' <summary>
    ''' Result of the last ValidationCheck. The Enter handlers for position and size rebuild the
    ''' preview panel only when it is True.
    ''' </summary>
    Private Objectvalidated As Boolean = False
    Private BlinkStatus As Boolean = False
    ''' <summary>
    ''' Tag of the stored object being edited, or -1 for a new element. OKButton_Click deletes the
    ''' old entry only when it is 0 or more.
    ''' </summary>
    Private ObjectTag As Integer = -1
    ''' <summary>
    ''' Set from the file dialog result in FileTextBox_Click; when True, no file is loaded.
    ''' </summary>
    Private FileCancelled As Boolean = False
    Private PathAndFileName As String = ""
    Private x As System.Drawing.Imaging.FrameDimension
    Private y As System.Guid = Nothing
    Private FrameCount As Integer
    Private TimeNow As Long

#End Region
#Region "Initiering med värden"
    ''' <summary>
    ''' Holding slot for the swap in FileUpButton_Click and FileDownButton_Click.
    ''' </summary>
    Private TempImage As Image
    ''' <summary>
    ''' 1-based position of the shown and selected image, so the list position is SelectedIndex - 1.
    ''' SetListProperties sets it to -1 when the list is empty, and SetCheckBoxes and the move
    ''' buttons then stop early.
    ''' </summary>
    Private SelectedIndex As Integer = 1
    ' Initiering med värden
    Private Sub GrafikBildVisningFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the position saved by the Disposed handler, so the dialog reopens where it was
        ' last closed.
        Me.Location = RegModul.Grafik.EditFormPos
        InfoPlaceLabel.Text = "Dra bilden till önskad position." + ControlChars.Lf + ControlChars.Cr + "Dra i nedre högra hörnet för att justera storlek" + ControlChars.Lf + ControlChars.Cr + "Finjustera med piltangenterna." + ControlChars.Lf + ControlChars.Cr + "Klicka på OK"
        ' Om grafikobjektet inte tidigare finns så skall ett skapas
        If IsNothing(MyGrafikBildVisningObjekt) Then
            ' With no object from the caller, a fresh one is built here. ObjectTag then stays -1,
            ' so OK adds it as a new element instead of replacing one.
            MyGrafikBildVisningObjekt = New ClassGrafikBildVisning(0)
        End If
        ' Str$ puts a leading space before a positive number, so page 3 gives two spaces between
        ' "Grafikbild" and "3" in the caption.
        Me.Text = "Bildvisning på Grafikbild " + Str$(ValdBild) + " " + RegModul.BildEgenskaper(ValdBild).ÖverskriftText
        ' PopulateForm runs before SetListProperties so the list view already holds one row per
        ' image when SetListProperties selects row 0.
        PopulateForm()      ' Fyll formuläret med värden från grafikobjektet
        ' OK stays disabled until Apply has put a preview panel on the main form.
        OKButton.Enabled = False
        BlinkTimer.Enabled = False
        InfoPlaceLabel.Visible = False
        ' TextBox1 is a 1-pixel-wide box at y -4. Hiding its border and matching its colour to the
        ' form keeps it invisible while it can still take keyboard focus for the arrow-key nudging
        ' in TextBox1_KeyDown.
        TextBox1.BorderStyle = BorderStyle.None
        TextBox1.BackColor = Me.BackColor
        SetListProperties()
        ValidationCheck()       ' Väl värden som är lagliga
        'Detta för att en eventuell filselektor inte skall hamna alldeles för långt ner
        GrafikListaFormulär.Dispose()
        ' Kept above other windows so the dialog stays visible while the user drags the preview
        ' panel on the main form.
        Me.TopMost = True
        Me.Activate()
        ' Cleared again by the Disposed handler, so it is True exactly while this dialog exists.
        RegModul.Grafik.EditFormOpen = True
        ' ------------Initiering--------
        CommentTextBox.Text = MyGrafikBildVisningObjekt.Comment
        ' Runs after SetListProperties, so it overwrites the "Bild Nr 1" text that call has just
        ' written through ShowImage.
        ImageIndexLabel.Text = "----"

    End Sub

    ''' <summary>
    ''' Brings every list-dependent control in line with the image count, and is rerun after every
    ''' add and delete. With images, it selects and shows image 1 and enables the border and stretch
    ''' boxes. With none, it sets SelectedIndex to -1 and disables the list, the check boxes and the
    ''' move and delete buttons.
    ''' </summary>
    Private Sub SetListProperties()

        If MyGrafikBildVisningObjekt.NumberOfImages > 0 Then
            SelectedIndex = 1           ' Populate picturebox of first image
            ' Converts to a 0-based row and last row for SetUpDownArrows. With 4 images that is
            ' (0, 3), which disables up and enables down.
            SetUpDownArrows(SelectedIndex - 1, MyGrafikBildVisningObjekt.NumberOfImages - 1) ' Up/down arrows
            ShowImage(SelectedIndex, True)   ' Show image
            ListView1.Enabled = True
            ListView1.Select()
            ' Selecting row 0 can raise SelectedIndexChanged, which reruns ShowImage,
            ' SetUpDownArrows and SetCheckBoxes for that row.
            ListView1.Items(0).Selected = True
            RamCheckBox.Enabled = True
            StretchCheckBox.Enabled = True
            SetCheckBoxes()     ' Checkboxes
            If MyGrafikBildVisningObjekt.NumberOfImages > 0 Then
                ' With a single image, SelectedIndex 1 is not below 1, so this disables the delete
                ' button; with 2 or more images it is enabled.
                If SelectedIndex < MyGrafikBildVisningObjekt.NumberOfImages Then
                    DeleteImageButton.Enabled = True
                Else
                    DeleteImageButton.Enabled = False
                End If
            End If

        Else
            SelectedIndex = -1
            ' With -1 the call passes (-2, -1). No branch in SetUpDownArrows matches that, which
            ' is why both move buttons are disabled explicitly a few lines below.
            SetUpDownArrows(SelectedIndex - 1, MyGrafikBildVisningObjekt.NumberOfImages - 1) ' Up/down arrows
            ' ShowImage(-1) fails its range check and does nothing, so PictureBox1 keeps whatever
            ' it showed before.
            ShowImage(SelectedIndex, True)   ' Show image
            ListView1.Enabled = False
            RamCheckBox.Enabled = False
            StretchCheckBox.Enabled = False
            CenterCheckBox.Enabled = False
            ' SetCheckBoxes returns at once for SelectedIndex -1, so the check boxes keep their
            ' previous ticks while disabled.
            SetCheckBoxes()     ' Checkboxes
            FileUpButton.Enabled = False
            FileDownButton.Enabled = False
            DeleteImageButton.Enabled = False
        End If
        Label8.AutoSize = True

        ' An empty list turns the file caption into a red prompt to click the file box, which is
        ' the way a first image gets loaded.
        If MyGrafikBildVisningObjekt.NumberOfImages = 0 Then
            Label8.Text = "Klicka i fältet nedan för att välja en ny bild"
            Label8.ForeColor = Color.Red
        Else
            Label8.Text = "Bildfil"
            Label8.ForeColor = Color.Black
        End If
        Label8.Refresh()
    End Sub

    ''' <summary>
    ''' Cancel removes the preview panel, then clears and redraws every graphic object of the
    ''' current page (VBild) from the stored list before closing the form.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        ' Any exception from removing the preview panel is swallowed so that the page redraw below
        ' still runs.
        Try
            HuvudFormulär.Controls.Remove(MyGrafikBildVisningObjekt.BildVisningPanel)
        Catch ex As Exception
        End Try
        RegModul.Grafik.RemoveAllGraphicObjectsOnScreen(RegModul.BasicInfo.VBild)
        RegModul.Grafik.CreateAndDrawAllObjects(RegModul.BasicInfo.VBild)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shows image Index (1-based) in PictureBox1 and updates the number label; the file name comes
    ''' from the image's Tag. For example, Index 3 reads MyImageList(2), while with only 2 images
    ''' the call does nothing. AddPath is passed on to LoadImage.
    ''' </summary>
    Public Sub ShowImage(ByVal Index As Integer, ByVal AddPath As Boolean)
        Dim myIndex As Integer
        Dim numberOfImages As Integer

        myIndex = Index - 1
        ' The bound is taken from the list itself rather than from NumberOfImages.
        numberOfImages = MyGrafikBildVisningObjekt.MyImageList.Count
        If myIndex >= 0 And myIndex < numberOfImages Then
            PopulateImageBox(MyGrafikBildVisningObjekt.MyImageList(myIndex).Tag, AddPath)
            UpdateImageIndexLabel(Index)
        End If

    End Sub

    ''' <summary>
    ''' Loads a file into the preview through LoadImage and turns its status into messages. On
    ''' success it shows the bare file name in FileTextBox, stores the name in NewPictureFileName
    ''' and returns True. Because ShowImage also runs through here, NewPictureFileName ends up
    ''' holding the Tag of the last image shown, and AddImageButton_Click adds whatever it holds.
    ''' </summary>
    Public Function PopulateImageBox(ByVal ImageFileName As String, ByVal AddPath As Boolean) As Boolean
        ' Populate picturebox of first image when formular is beeing opened
        Dim returnValue As Boolean = False
        Dim LoadImageStatus As Integer
        LoadImageStatus = LoadImage(ImageFileName, AddPath)

        Select Case LoadImageStatus
            Case 0 ' Image loaded correctly
                FileTextBox.Text = IO.Path.GetFileName(ImageFileName)
                MyGrafikBildVisningObjekt.NewPictureFileName = ImageFileName
                returnValue = True
            Case 1 ' File name string missing
                ' FirstTime silences the missing-name message on the first call for this object
                ' only, since the line near the end of this function clears it after every call.
                If MyGrafikBildVisningObjekt.FirstTime = False Then
                    MsgBox("Namn på bildfil saknas !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
                End If

            ' No message here: status 2 falls through to the retry below.
            Case 2 ' The file could not be found in intended path

            Case 3 ' File may have been corrypted 
                MsgBox("Bildfilen " + ImageFileName + " gick inte att ladda !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
        End Select
        ' The imagefile could not be found, and so we look for it locally
        ' This can happen if the program is moved to a different computer
        ' The exeption will the first time the form is run on a new format version

        If LoadImageStatus = 2 Then
            ' The file could not be found in intended path
            LoadImageStatus = LoadImage(ImageFileName, False)
            ' The second attempt uses the name exactly as stored. Tags added by
            ' AddImageButton_Click hold the full path from the file dialog, so with AddPath True
            ' the folder prefix yields a path that does not exist; the first attempt returns 2 and
            ' this retry loads the file. When the first call already had AddPath False, the retry
            ' repeats the same path and reports the file as not found.
            Select Case LoadImageStatus
                Case 0 ' Image loaded correctly
                    FileTextBox.Text = IO.Path.GetFileName(ImageFileName)
                    MyGrafikBildVisningObjekt.NewPictureFileName = ImageFileName
                    returnValue = True
                Case 1 ' File name string missing
                    MsgBox("Namn på bildfil saknas !")
                Case 2 'The file could not be found in intended path or in Executable path
                    MsgBox("Bildfilen " + ImageFileName + " gick inte att hitta !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
                Case 3 ' File may have been corrypted 
                    MsgBox("Bildfilen " + ImageFileName + " gick inte att ladda !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
            End Select

        End If

        ' Cleared after every call, whatever the outcome.
        MyGrafikBildVisningObjekt.FirstTime = False

        Return returnValue

    End Function

    ''' <summary>
    ''' Returns 0 when the image is loaded into PictureBox1, 1 for an empty name, 2 when the file
    ''' does not exist, and 3 when the file can't be read as an image. With AddPath True the
    ''' name is appended to ProgramDatafolder and ImageFolder by plain concatenation with no
    ''' separator inserted, so a bare file name resolves only if ImageFolder ends with one. The
    ''' RemoveTrailingBackslash call in FileTextBox_Click assumes that trailing separator.
    ''' </summary>
    Public Function LoadImage(ByVal ImageName As String, ByVal AddPath As Boolean) As Integer
        '  Laddar och visar bilden som ligger i filnamn.
        '  I laddningen av bilden tas även ut höjd och bredd
        Dim MyImagePathAndName As String
        Dim BildStorlekX As Integer
        Dim BildStorlekY As Integer
        Dim BildRatio As Single = 0

        Dim ObjektSorteringsIndex As Integer = 0

        If AddPath Then
            MyImagePathAndName = RegModul.BasicInfo.ProgramDatafolder + RegModul.Grafik.ImageFolder + ImageName
        Else
            MyImagePathAndName = ImageName
        End If
        If ImageName = "" Then
            Return 1    ' File name string missing
        End If
        PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
        If IO.File.Exists(MyImagePathAndName) Then
            ' Width and height are read from the displayed image once it is loaded.
            Dim OldBild As System.Drawing.Image = PictureBox1.Image
            Try
                PictureBox1.Image = System.Drawing.Image.FromFile(MyImagePathAndName)
            Catch ex As Exception
                Return 3    ' Image could not be loaded, the file may have been corrupted
            End Try
            BildStorlekX = PictureBox1.Image.Width   '  Bildens bredd
            BildStorlekY = PictureBox1.Image.Height    '  Bildens höjd
            If Not IsNothing(OldBild) Then
                OldBild.Dispose()
            End If
        Else
            Return 2    ' The file could not be found in intended path
        End If

        ' Guards the height-to-width ratio: a 200 by 100 image gives 0.5, and a width of 0 falls
        ' back to 1.
        If BildStorlekX > 0 Then
            BildRatio = BildStorlekY / BildStorlekX   '  Bildens höjd och bredd kvot
        Else
            BildRatio = 1
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Sets the label to "Bild Nr" plus Str of the index, then right-aligns it 3 pixels left of
    ''' PictureBox1. The label auto-sizes, so its width is known only after the text is set: width
    ''' 90 and PictureBox1.Left 323 give Left 230.
    ''' </summary>
    Private Sub UpdateImageIndexLabel(ByVal Index As Integer)
        ' The label above the picturebox is placed
        ImageIndexLabel.Text = "Bild Nr " + Str(Index)
        ImageIndexLabel.Left = PictureBox1.Left - ImageIndexLabel.Width - 3
    End Sub

    ''' <summary>
    ''' Copies the object's values into the form: first file name, position and size boxes, tool
    ''' tips, list rows, A index, tooltip text and own-timer settings.
    ''' OwnTimerUsedCheckBox_CheckedChanged calls it again after the own-timer choice changes.
    ''' </summary>
    Public Sub PopulateForm()

        ' Fyll formuläret med värden från grafikobjektet
        ' Populate first item in image collection list on form
        If MyGrafikBildVisningObjekt.MyImageList.Count > 0 Then
            ' Shows the stored Tag as it is, which can be a full path, while PopulateImageBox
            ' later shows only the file name.
            FileTextBox.Text = MyGrafikBildVisningObjekt.MyImageList(0).Tag
        End If

        ' Fyll formuläret med startpositionen
        PopulatePosTextBoxes()
        ' Kontrollera värden
        ValidationCheck()

        SetToolTips()

        PopulateListView()

        ' Publicerar A-värdet
        AValueTextBox.Text = Str(MyGrafikBildVisningObjekt.AIndex)
        ToolTipTextBox.Text = MyGrafikBildVisningObjekt.ToolTipText

        ' When this changes the tick, it raises OwnTimerUsedCheckBox_CheckedChanged, which calls
        ' PopulateForm again. In that nested call the tick already matches, no event fires, and
        ' the recursion stops after one level.
        OwnTimerUsedCheckBox.Checked = MyGrafikBildVisningObjekt.OwnTimerUsed


        ' Rounded to 2 decimals for display only; the stored rate keeps its full value until
        ' UpdateRateTextBox loses focus.
        UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikBildVisningObjekt.UpdateRate, 2))
        ' The rate box is editable only while the element uses its own timer.
        If MyGrafikBildVisningObjekt.OwnTimerUsed Then
            OwnTimerUsedCheckBox.Checked = True
            UpdateRateTextBox.Enabled = True
        Else
            OwnTimerUsedCheckBox.Checked = False
            UpdateRateTextBox.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Validates the stored position only: X must lie within WorkArea Left..Right and Y within
    ''' Top..Bottom, both inclusive. Width, height, A index and rate are checked by their own
    ''' handlers and do not affect the result. For example, Left 0, Right 1200 and XposP 1250 give a
    ''' red X box and a disabled Apply button.
    ''' </summary>
    Private Sub ValidationCheck()
        ' Kontrollerar om en objekt har korrekt värden
        ' Om en värde inte stämmer markeras fältet med rött
        ' Om aktivera-knappen är tillgänglig avgörs av godkännandet ett objekt har
        Dim IsValid As Boolean = True
        If IsNothing(MyGrafikBildVisningObjekt) Then
            Exit Sub
        End If
        If MyGrafikBildVisningObjekt.XposP < RegModul.BasicInfo.WorkArea.Left Or MyGrafikBildVisningObjekt.XposP > RegModul.BasicInfo.WorkArea.Right Then
            IsValid = False
            XPosTextBox.BackColor = Color.Red
        Else
            XPosTextBox.BackColor = Color.White
        End If
        If MyGrafikBildVisningObjekt.YposP < RegModul.BasicInfo.WorkArea.Top Or MyGrafikBildVisningObjekt.YposP > RegModul.BasicInfo.WorkArea.Bottom Then
            IsValid = False
            YPosTextBox.BackColor = Color.Red
        Else
            YPosTextBox.BackColor = Color.White
        End If
        ' ApplyButton follows the result, so Apply can be clicked only after a passing check.
        ApplyButton.Enabled = IsValid
        Objectvalidated = IsValid
    End Sub

    ''' <summary>
    ''' Writes position and size from the object into the four boxes. Each write raises that box's
    ''' TextChanged, which resets its colour to white.
    ''' </summary>
    Public Sub PopulatePosTextBoxes()
        XPosTextBox.Text = MyGrafikBildVisningObjekt.XposP
        YPosTextBox.Text = MyGrafikBildVisningObjekt.YposP
        BreddTextBox.Text = MyGrafikBildVisningObjekt.BreddP
        LängdTextBox.Text = MyGrafikBildVisningObjekt.LängdP
    End Sub

    Private Sub SetToolTips()
        ' Skapar info-texterna som visas när man för muspekaren över ett värde
        ToolTip1.SetToolTip(FileTextBox, "Klicka för att välja ny fil.")
        ToolTip1.SetToolTip(AddImageButton, "Lägg till ny bild i listan.")
        ToolTip1.SetToolTip(DeleteImageButton, "Ta bort bild i listan.")
        ToolTip1.SetToolTip(FileUpButton, "Flytta bilden uppåt i listan.")
        ToolTip1.SetToolTip(FileDownButton, "Flytta bilden nedåt i listan.")
        ToolTip1.SetToolTip(Label5, "Info-text som visas när man för musmarkören över värdet")
        ToolTip1.SetToolTip(ToolTipTextBox, "Info-text som visas när man för musmarkören över värdet")
        ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
        ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för animeringen skall vara tandardvärdet eget val. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    End Sub

#End Region
#Region "Procedurer för att manipulera formulärets komponenter"
    ' Procedurer för forumlärets komponenter

    Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikBildVisningObjekt As ClassGrafikBildVisning, ByVal ThisObjectTag As Integer)
        ' Anropas med aktuell bild som  parameter vid anropet från användaren

        InitializeComponent() '  Behövs för Forms
        '  Initierar parameterna till formuläret
        ValdBild = ThisBild  ' Bildnummer
        ' Object and tag are kept together. With Nothing, the tag stays -1 and Load creates a new
        ' object.
        If Not IsNothing(ThisGrafikBildVisningObjekt) Then
            MyGrafikBildVisningObjekt = ThisGrafikBildVisningObjekt
            ObjectTag = ThisObjectTag
        End If


    End Sub

    ' Tangent nedtryckning i BValueTextBox
    Private Sub BValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ' Tangent nedtryckning i LValueTextBox
    Private Sub LValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Draws a 1-pixel frame sized from the clip rectangle, with the top edge split to leave a gap
    ''' from x 10 to 50 for a caption. A 200 by 100 clip puts the right edge at x 198 and the bottom
    ''' at y 98.
    ''' </summary>
    Private Sub GroupBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Ritar en ram runt GroupBox3
        Dim g As Graphics = e.Graphics
        Dim p As Pen = New Pen(Color.Black, 1)

        g.DrawLine(p, 0, 5, 0, e.ClipRectangle.Height - 2)
        g.DrawLine(p, 0, 5, 10, 5)
        g.DrawLine(p, 50, 5, e.ClipRectangle.Width - 2, 5)
        g.DrawLine(p, e.ClipRectangle.Width - 2, 5, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2)
        g.DrawLine(p, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2, 0, e.ClipRectangle.Height - 2)
    End Sub

    ''' <summary>
    ''' Enter is consumed, so the single-line box does not beep or pass it on, and it triggers
    ''' ValidationCheck.
    ''' </summary>
    Private Sub AValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AValueTextBox.KeyDown
        ' Tangent nedtryckning i BlockNrTextBox

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ValidationCheck()
        End If
    End Sub

    ''' <summary>
    ''' Accepts whole numbers 1 to 499 as the A index, stores them in the object and rewrites the
    ''' text with Str. Typing "5" becomes " 5", which raises this handler once more; Str(5) then
    ''' gives the same text, so no further event follows. Out-of-range or non-numeric input only
    ''' turns the box red, and AIndex keeps its last accepted value.
    ''' </summary>
    Private Sub AValueTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AValueTextBox.TextChanged
        ' Kontrollerar A-värdet vid inmatning i aktuell TextBox. Vid parameterfel sätts bakgrund röd. 
        Dim pValue As String
        Dim nValue As Integer

        pValue = AValueTextBox.Text
        If IsNumeric(pValue) Then
            ' Numbers too large for nValue are not converted, so nValue stays 0 and the box turns red.
            If Math.Abs(CDbl(pValue)) < Integer.MaxValue Then
                nValue = CLng(pValue)
            End If
            If nValue > 0 And nValue < 500 Then
                AValueTextBox.Text = Str(nValue)
                MyGrafikBildVisningObjekt.AIndex = nValue
                AValueTextBox.BackColor = Color.White
            Else
                AValueTextBox.BackColor = Color.Red
            End If
        Else
            AValueTextBox.BackColor = Color.Red
        End If
        ValidationCheck()

    End Sub
    ''' <summary>
    ''' Same frame as GroupBox1_Paint, with the caption gap from x 10 to 102.
    ''' </summary>
    Private Sub GroupBox2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Ritar en ram runt GroupBox2
        Dim g As Graphics = e.Graphics
        Dim p As Pen = New Pen(Color.Black, 1)

        g.DrawLine(p, 0, 5, 0, e.ClipRectangle.Height - 2)
        g.DrawLine(p, 0, 5, 10, 5)
        g.DrawLine(p, 102, 5, e.ClipRectangle.Width - 2, 5)
        g.DrawLine(p, e.ClipRectangle.Width - 2, 5, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2)
        g.DrawLine(p, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2, 0, e.ClipRectangle.Height - 2)

    End Sub
    ''' <summary>
    ''' Same frame again, with the caption gap from x 5 to 55.
    ''' </summary>
    Private Sub GroupBox3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Ritar en ram runt GroupBox3
        Dim g As Graphics = e.Graphics
        Dim p As Pen = New Pen(Color.Black, 1)

        g.DrawLine(p, 0, 5, 0, e.ClipRectangle.Height - 2)
        g.DrawLine(p, 0, 5, 5, 5)
        g.DrawLine(p, 55, 5, e.ClipRectangle.Width - 2, 5)
        g.DrawLine(p, e.ClipRectangle.Width - 2, 5, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2)
        g.DrawLine(p, e.ClipRectangle.Width - 2, e.ClipRectangle.Height - 2, 0, e.ClipRectangle.Height - 2)
    End Sub

    Private Sub GrafikBildVisningFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

        Me.TopMost = True

    End Sub


    ''' <summary>
    ''' Enter commits X through ApplyXpos and, when the position is valid, rebuilds the preview. It
    ''' walks the main form's Panel controls, notes whether one named "BildvisningPanel" carries
    ''' this object's Tag. Then it either builds and adds a new preview panel, when none matched,
    ''' or sets the object's panel Left to XposP. The Y, width and height handlers
    ''' follow the same pattern.
    ''' </summary>
    Private Sub XPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
        ' Tangent nedtryckning i BlockNrTextBox
        Dim ObjektFinnsRedan As Boolean = False
        Dim ImageBox As Control
        ' Read before the key test, so the object must exist for every key press, not just Enter.
        Dim MyTag As Integer = MyGrafikBildVisningObjekt.Tag
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            ApplyXpos()
            If Objectvalidated Then
                PopulatePosTextBoxes()

                ' Remove the Grafikbild or it`s relocation
                For Each ImageBox In HuvudFormulär.Controls     ' Iterate through each control looking for the pictureboxes
                    If ImageBox.GetType Is GetType(System.Windows.Forms.Panel) Then     'This is to see the object type, Textbox and Pictureboxes are of different type
                        If ImageBox.Name = "BildvisningPanel" Then   ' For pictureboxes this is the Name of all demand picturebox types. To separate between boxtyes 
                            ' Control.Tag is an Object, so this comparison with the Integer tag is
                            ' late-bound.
                            If ImageBox.Tag = MyTag Then    ' we use Tag for choose the clicked picturebox and objekttag 
                                ObjektFinnsRedan = True
                            End If
                        End If
                    End If
                Next

                If Not ObjektFinnsRedan Then
                    ' No matching panel was seen, so a new one is built from the object's current
                    ' values and added to the main form.
                    MyGrafikBildVisningObjekt.InitiateBildVisningPanel()
                    HuvudFormulär.Controls.Add(MyGrafikBildVisningObjekt.BildVisningPanel)
                Else
                    MyGrafikBildVisningObjekt.BildVisningPanel.Left = MyGrafikBildVisningObjekt.XposP
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving the box also commits the typed value to the object, but the preview panel is rebuilt
    ''' only on Enter.
    ''' </summary>
    Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
        ApplyXpos()
    End Sub

    ''' <summary>
    ''' Parses X and writes it to XposP only when it is numeric and within WorkArea Left..Right.
    ''' CInt rounds, so "12.7" is stored as 13 and echoed as " 13". Other input leaves XposP
    ''' unchanged.
    ''' </summary>
    Private Sub ApplyXpos()
        Dim pValue As String
        Dim nValue As Integer
        pValue = XPosTextBox.Text

        If IsNumeric(pValue) Then
            nValue = CInt(pValue)
            If nValue >= RegModul.BasicInfo.WorkArea.Left And nValue <= RegModul.BasicInfo.WorkArea.Right Then
                XPosTextBox.Text = Str(nValue)
                MyGrafikBildVisningObjekt.XposP = nValue
            Else
                XPosTextBox.BackColor = Color.Red
            End If
        Else
            XPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    ''' <summary>
    ''' Every edit clears the red marking until the next ApplyXpos or ValidationCheck.
    ''' </summary>
    Private Sub XPosTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPosTextBox.TextChanged
        XPosTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Apply refuses an empty image list with a warning. Otherwise it builds a preview panel from
    ''' the object, adds it to the main form, starts BlinkTimer, enables OK and shows the placement
    ''' hint. Each click builds and adds a panel again.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' Its result is not consulted here; the check that matters is the one that enabled this
        ' button.
        ValidationCheck()
        If MyGrafikBildVisningObjekt.NumberOfImages = 0 Then
            Beep()
            MessageBox.Show(Me, "Listan med bildfiler är tom !", "Tom bildlista", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        MyGrafikBildVisningObjekt.InitiateBildVisningPanel()
        ' Add BildVisningPanel value to HuvudFormulär
        HuvudFormulär.Controls.Add(MyGrafikBildVisningObjekt.BildVisningPanel)
        BlinkTimer.Enabled = True
        OKButton.Enabled = True
        InfoPlaceLabel.Visible = True
        ' Focus moves to the hidden TextBox1 so that arrow keys reach TextBox1_KeyDown and nudge
        ' the preview panel.
        TextBox1.Select()
    End Sub

    ''' <summary>
    ''' Flips BlinkStatus on each tick, every 500 ms by the designer interval. Apply starts the
    ''' timer and OK stops it.
    ''' </summary>
    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        BlinkStatus = Not BlinkStatus
        If BlinkStatus Then
        End If
    End Sub

    ''' <summary>
    ''' Each arrow key moves the element one pixel and re-places its panel at once; for example,
    ''' XposP 100 and Right give 101. Setting e.Handled stops the textbox from acting on the arrow
    ''' itself. For any key the boxes are refreshed and focus returns to TextBox1, so repeated
    ''' presses keep arriving here.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        Dim ObjektFinnsRedan As Boolean = False
        Select Case e.KeyCode
            Case Keys.Right
                MyGrafikBildVisningObjekt.XposP = MyGrafikBildVisningObjekt.XposP + 1
                MyGrafikBildVisningObjekt.PlaceBildVisningPanel(MyGrafikBildVisningObjekt.XposP, MyGrafikBildVisningObjekt.YposP)
                e.Handled = True
            Case Keys.Left
                MyGrafikBildVisningObjekt.XposP = MyGrafikBildVisningObjekt.XposP - 1
                MyGrafikBildVisningObjekt.PlaceBildVisningPanel(MyGrafikBildVisningObjekt.XposP, MyGrafikBildVisningObjekt.YposP)
                e.Handled = True
            Case Keys.Up
                MyGrafikBildVisningObjekt.YposP = MyGrafikBildVisningObjekt.YposP - 1
                MyGrafikBildVisningObjekt.PlaceBildVisningPanel(MyGrafikBildVisningObjekt.XposP, MyGrafikBildVisningObjekt.YposP)
                e.Handled = True
            Case Keys.Down
                MyGrafikBildVisningObjekt.YposP = MyGrafikBildVisningObjekt.YposP + 1
                MyGrafikBildVisningObjekt.PlaceBildVisningPanel(MyGrafikBildVisningObjekt.XposP, MyGrafikBildVisningObjekt.YposP)
                e.Handled = True
        End Select
        PopulatePosTextBoxes()
        TextBox1.Select()

    End Sub

    ''' <summary>
    ''' Enter commits Y the same way as X in XPosTextBox_KeyDown, setting the matched panel's Top
    ''' instead of Left.
    ''' </summary>
    Private Sub YPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
        ' Tangent nedtryckning
        Dim ObjektFinnsRedan As Boolean = False
        Dim ImageBox As Control
        Dim MyTag As Integer = MyGrafikBildVisningObjekt.Tag
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyYPos()
            If Objectvalidated Then
                PopulatePosTextBoxes()

                ' Remove the Grafikbild or it`s relocation
                For Each ImageBox In HuvudFormulär.Controls     ' Iterate through each control looking for the pictureboxes
                    If ImageBox.GetType Is GetType(System.Windows.Forms.Panel) Then     'This is to see the object type, Textbox and Pictureboxes are of different type
                        If ImageBox.Name = "BildvisningPanel" Then   ' For pictureboxes this is the Name of all demand picturebox types. To separate between boxtyes 
                            If ImageBox.Tag = MyTag Then    ' we use Tag for choose the clicked picturebox and objekttag 
                                ObjektFinnsRedan = True
                            End If

                        End If
                    End If
                Next
                If Not ObjektFinnsRedan Then
                    MyGrafikBildVisningObjekt.InitiateBildVisningPanel()
                    HuvudFormulär.Controls.Add(MyGrafikBildVisningObjekt.BildVisningPanel)
                Else
                    MyGrafikBildVisningObjekt.BildVisningPanel.Top = MyGrafikBildVisningObjekt.YposP
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Leaving the box commits Y to the object without rebuilding the preview.
    ''' </summary>
    Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
        ApplyYPos()
    End Sub

    ''' <summary>
    ''' Parses Y and writes it to YposP only when it is numeric and within WorkArea Top..Bottom
    ''' inclusive; other input leaves YposP unchanged.
    ''' </summary>
    Private Sub ApplyYPos()
        Dim pValue As String
        Dim nValue As Integer

        pValue = YPosTextBox.Text
        If IsNumeric(pValue) Then
            nValue = CInt(pValue)
            If nValue >= RegModul.BasicInfo.WorkArea.Top And nValue <= RegModul.BasicInfo.WorkArea.Bottom Then
                YPosTextBox.Text = Str(nValue)
                MyGrafikBildVisningObjekt.YposP = nValue
            Else
                YPosTextBox.BackColor = Color.Red
            End If
        Else
            YPosTextBox.BackColor = Color.Red
        End If
        ValidationCheck()
    End Sub
    Private Sub YPosTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YPosTextBox.TextChanged

        YPosTextBox.BackColor = Color.White

    End Sub


    ''' <summary>
    ''' For an edited element (ObjectTag 0 or more), OK first deletes the old entry from the current
    ''' page's list, then appends this object. It removes the preview panel, creates the on-screen
    ''' panel from the last entry of the list, and disposes the form, which runs the Disposed
    ''' handler.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Ta bort alla former i grafikobjektet
        BlinkTimer.Enabled = False
        If ObjectTag >= 0 Then
            RegModul.Grafik.DeleteGraphicObject(RegModul.BasicInfo.VBild, ObjectTag)
        End If
        ' Lägg till rader om det är ett nytt objekt
        RegModul.Grafik.AddBildVisningObjectToList(MyGrafikBildVisningObjekt, RegModul.BasicInfo.VBild)
        HuvudFormulär.Controls.Remove(MyGrafikBildVisningObjekt.BildVisningPanel)

        ' Counted after the append, so with 4 entries Item(3), the last one, is placed.
        Dim NumberOfObjectsInList As Integer = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Count
        ' Create BildVisningPanel
        RegModul.Grafik.CreateAndPlaceBildVisningPanel(RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(NumberOfObjectsInList - 1))

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Enter commits the width the same way as X in XPosTextBox_KeyDown, setting the matched
    ''' panel's Width instead of Left.
    ''' </summary>
    Private Sub BreddTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
        ' Tangent nedtryckning ;
        Dim ObjektFinnsRedan As Boolean = False
        Dim ImageBox As Control
        Dim MyTag As Integer = MyGrafikBildVisningObjekt.Tag
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyBredd()
            If Objectvalidated Then
                PopulatePosTextBoxes()

                ' Remove the Grafikbild or it`s relocation
                For Each ImageBox In HuvudFormulär.Controls     ' Iterate through each control looking for the pictureboxes
                    If ImageBox.GetType Is GetType(System.Windows.Forms.Panel) Then     'This is to see the object type, Textbox and Pictureboxes are of different type
                        If ImageBox.Name = "BildvisningPanel" Then   ' For pictureboxes this is the Name of all demand picturebox types. To separate between boxtyes 
                            If ImageBox.Tag = MyTag Then    ' we use Tag for choose the clicked picturebox and objekttag 
                                ObjektFinnsRedan = True
                            End If

                        End If
                    End If
                Next
                If Not ObjektFinnsRedan Then
                    MyGrafikBildVisningObjekt.InitiateBildVisningPanel()
                    HuvudFormulär.Controls.Add(MyGrafikBildVisningObjekt.BildVisningPanel)
                Else
                    MyGrafikBildVisningObjekt.BildVisningPanel.Width = MyGrafikBildVisningObjekt.BreddP
                End If
            End If
        End If

    End Sub

    Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
        ApplyBredd()
    End Sub

    ''' <summary>
    ''' Width accepts 0 and above, unlike height, which needs at least 1: "0" is stored as a width
    ''' but turns the height box red.
    ''' </summary>
    Private Sub ApplyBredd()

        Dim pValue As String
        Dim nValue As Integer

        pValue = BreddTextBox.Text
        If IsNumeric(pValue) Then
            nValue = CInt(pValue)
            If nValue >= 0 Then
                BreddTextBox.Text = Str(nValue)
                MyGrafikBildVisningObjekt.BreddP = nValue
            Else
                BreddTextBox.BackColor = Color.Red
            End If
        Else
            BreddTextBox.BackColor = Color.Red
        End If

        ValidationCheck()

    End Sub
    Private Sub BreddTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BreddTextBox.TextChanged

        BreddTextBox.BackColor = Color.White

    End Sub

    Private Sub LängdTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
        ' Tangent nedtryckning i LängdTextBox
        Dim ObjektFinnsRedan As Boolean = False
        Dim ImageBox As Control
        Dim MyTag As Integer = MyGrafikBildVisningObjekt.Tag

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            HöjdApply()
            If Objectvalidated Then
                PopulatePosTextBoxes()

                ' Remove the Grafikbild or it`s relocation
                For Each ImageBox In HuvudFormulär.Controls     ' Iterate through each control looking for the pictureboxes
                    If ImageBox.GetType Is GetType(System.Windows.Forms.Panel) Then     'This is to see the object type, Textbox and Pictureboxes are of different type
                        If ImageBox.Name = "BildvisningPanel" Then   ' For pictureboxes this is the Name of all demand picturebox types. To separate between boxtyes 
                            If ImageBox.Tag = MyTag Then    ' we use Tag for choose the clicked picturebox and objekttag 
                                ObjektFinnsRedan = True
                            End If

                        End If
                    End If
                Next
                If Not ObjektFinnsRedan Then
                    MyGrafikBildVisningObjekt.InitiateBildVisningPanel()
                    HuvudFormulär.Controls.Add(MyGrafikBildVisningObjekt.BildVisningPanel)
                Else
                    MyGrafikBildVisningObjekt.BildVisningPanel.Height = MyGrafikBildVisningObjekt.LängdP
                End If
            End If
        End If

    End Sub
    Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
        HöjdApply()
    End Sub
    ''' <summary>
    ''' Height accepts whole numbers from 1 up; other input leaves LängdP unchanged and marks the
    ''' box red.
    ''' </summary>
    Private Sub HöjdApply()

        Dim pValue As String
        Dim nValue As Integer

        pValue = LängdTextBox.Text
        If IsNumeric(pValue) Then
            nValue = CInt(pValue)
            If nValue > 0 Then
                LängdTextBox.Text = Str(nValue)
                MyGrafikBildVisningObjekt.LängdP = nValue
            Else
                LängdTextBox.BackColor = Color.Red
            End If
        Else
            LängdTextBox.BackColor = Color.Red
        End If
        ValidationCheck()

    End Sub
    Private Sub LängdTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LängdTextBox.TextChanged
        LängdTextBox.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Grows the height by one pixel, but only while it is already positive. It resizes the preview
    ''' through SizeBildVisningPanel, which receives the object itself, and refreshes the boxes.
    ''' </summary>
    Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
        If MyGrafikBildVisningObjekt.LängdP > 0 Then
            MyGrafikBildVisningObjekt.LängdP = MyGrafikBildVisningObjekt.LängdP + 1
            MyGrafikBildVisningObjekt.SizeBildVisningPanel(MyGrafikBildVisningObjekt)
            PopulatePosTextBoxes()

        End If
    End Sub
    ''' <summary>
    ''' Shrinks the height by one pixel while it is above 1, resizes the preview through
    ''' SizeBildVisningPanel and refreshes the boxes.
    ''' </summary>
    Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
        If MyGrafikBildVisningObjekt.LängdP > 1 Then
            MyGrafikBildVisningObjekt.LängdP = MyGrafikBildVisningObjekt.LängdP - 1
            MyGrafikBildVisningObjekt.SizeBildVisningPanel(MyGrafikBildVisningObjekt)
            PopulatePosTextBoxes()
        End If

    End Sub
    ''' <summary>
    ''' Stores the border flag of the current image. It also fires when SetCheckBoxes sets the box,
    ''' writing back the same value, and it needs SelectedIndex of 1 or more.
    ''' </summary>
    Private Sub RamCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RamCheckBox.CheckedChanged
        MyGrafikBildVisningObjekt.MyBorderList(SelectedIndex - 1) = RamCheckBox.Checked
    End Sub

    Private Sub BTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Lets the user pick an image file starting in the image folder and loads it into the preview
    ''' with AddPath False, because the dialog returns a full path. Add is enabled only when that
    ''' load succeeds. PictureDifferentPath records whether the file lies outside the image folder.
    ''' </summary>
    Private Sub FileTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTextBox.Click
        Dim FilePath As String
        Dim ImageDirectory As String

        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Filter = "Bildfiler (*.jpg;*.bmp;*.gif;*.png)|*.jpg;*.bmp;*.gif;*.png|Alla Filer (*.*)|*.*"
        OpenFileDialog1.InitialDirectory = RegModul.BasicInfo.ProgramDatafolder + RegModul.Grafik.ImageFolder
        ' The folder is passed through RemoveTrailingBackslash so it can be compared with
        ' GetDirectoryName below, which returns a folder without a trailing separator.
        FilePath = RegModul.BasicMethod.RemoveTrailingBackslash(OpenFileDialog1.InitialDirectory)
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        ' Cancel leaves NewPictureFileName, the preview and the Add button as they were.
        If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
            FileCancelled = True
        Else
            FileCancelled = False
            MyGrafikBildVisningObjekt.NewPictureFileName = OpenFileDialog1.FileName
        End If

        If Not FileCancelled Then
            If PopulateImageBox(MyGrafikBildVisningObjekt.NewPictureFileName, False) Then
                AddImageButton.Enabled = True
            Else
                AddImageButton.Enabled = False
            End If

            ImageDirectory = IO.Path.GetDirectoryName(MyGrafikBildVisningObjekt.NewPictureFileName)
            If FilePath = ImageDirectory Then
                MyGrafikBildVisningObjekt.PictureDifferentPath = False
            Else
                MyGrafikBildVisningObjekt.PictureDifferentPath = True

            End If

        End If

        ValidationCheck()

    End Sub

    ''' <summary>
    ''' Loads the three flags of image SelectedIndex into the check boxes. Stretch and center
    ''' exclude each other: with stretch on, center is disabled and its flag cleared in the object.
    ''' The True/True/True flags set by AddImageButton_Click therefore become center False once the
    ''' image is shown here.
    ''' </summary>
    Private Sub SetCheckBoxes()
        If SelectedIndex < 1 Then
            Exit Sub
        End If
        RamCheckBox.Checked = MyGrafikBildVisningObjekt.MyBorderList(SelectedIndex - 1)
        StretchCheckBox.Checked = MyGrafikBildVisningObjekt.MyStretchList(SelectedIndex - 1)
        CenterCheckBox.Checked = MyGrafikBildVisningObjekt.MyCenterList(SelectedIndex - 1)

        If MyGrafikBildVisningObjekt.MyStretchList(SelectedIndex - 1) Then
            CenterCheckBox.Enabled = False
            MyGrafikBildVisningObjekt.MyCenterList(SelectedIndex - 1) = False
            CenterCheckBox.Checked = False
        Else
            CenterCheckBox.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Storing stretch first and then calling SetCheckBoxes makes the center box follow at once.
    ''' Ticking stretch clears and disables center; unticking re-enables it with its flag left
    ''' False.
    ''' </summary>
    Private Sub StretchCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StretchCheckBox.CheckedChanged
        MyGrafikBildVisningObjekt.MyStretchList(SelectedIndex - 1) = StretchCheckBox.Checked
        SetCheckBoxes()
    End Sub

    ''' <summary>
    ''' Comment text is stored in the object on every keystroke.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged

        MyGrafikBildVisningObjekt.Comment = CommentTextBox.Text

    End Sub

    ''' <summary>
    ''' Runs for OK and Cancel alike, since both dispose the form, and saves the position that Load
    ''' restores.
    ''' </summary>
    Private Sub GrafikBildVisningFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RegModul.Grafik.EditFormOpen = False
        RegModul.Grafik.EditFormPos = Me.Location
    End Sub

    ''' <summary>
    ''' Appends the image named by NewPictureFileName and stores its full path in the Tag. It
    ''' updates NumberOfImages and appends True to the border, stretch and center lists so all four
    ''' lists keep the same length. SetListProperties then shows image 1 again rather than the new
    ''' one. With no name set, it just beeps.
    ''' </summary>
    Private Sub AddImageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddImageButton.Click

        Dim newFileName As String
        Dim ListIndex As Integer

        newFileName = MyGrafikBildVisningObjekt.NewPictureFileName
        If Not newFileName Is Nothing Then
            ' Image.FromFile throws for a missing or unreadable file, and nothing here catches it.
            MyGrafikBildVisningObjekt.MyImageList.Add(System.Drawing.Image.FromFile(newFileName))
            ListIndex = MyGrafikBildVisningObjekt.MyImageList.Count - 1
            MyGrafikBildVisningObjekt.MyImageList(ListIndex).Tag = newFileName
            ' NumberOfImages is kept equal to MyImageList.Count by hand here and in
            ' DeleteLastImageInList, and PopulateListView loops on it.
            MyGrafikBildVisningObjekt.NumberOfImages = ListIndex + 1
            PopulateListView()
            MyGrafikBildVisningObjekt.MyBorderList.Add(True)
            MyGrafikBildVisningObjekt.MyStretchList.Add(True)
            MyGrafikBildVisningObjekt.MyCenterList.Add(True)

        Else
            Beep()
        End If
        SetListProperties()
    End Sub

    ''' <summary>
    ''' Rebuilds one row per image, numbered from 1, with the file name part of its Tag, then
    ''' updates the count label. Clearing the items can raise SelectedIndexChanged.
    ''' </summary>
    Public Sub PopulateListView()
        Dim fileName As String = ""
        Dim lvi As ListViewItem
        ListView1.Items.Clear()

        For Count As Integer = 0 To MyGrafikBildVisningObjekt.NumberOfImages - 1
            fileName = IO.Path.GetFileName(MyGrafikBildVisningObjekt.MyImageList(Count).Tag)
            ' The Integer is converted to text for the item, so list position 0 shows as "1".
            lvi = ListView1.Items.Add(Count + 1)
            lvi.SubItems.Add(fileName)

        Next
        NumberOfImagesLabel.Text = "Antal Bilder " + Str(MyGrafikBildVisningObjekt.NumberOfImages)
    End Sub

#End Region
#Region "Procedures for switching images"
    ' Procedures for switching images
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' FocusedItem is Nothing when no row has focus. The resulting exception is swallowed, and
        ' the delete button is still updated with the previous SelectedIndex.
        Try

            Dim FocusedIndex As Integer
            Dim ListIndex As Integer

            FocusedIndex = ListView1.FocusedItem.Index
            ListIndex = FocusedIndex + 1
            SelectedIndex = ListIndex
            ShowImage(ListIndex, True)
            SetUpDownArrows(FocusedIndex, MyGrafikBildVisningObjekt.NumberOfImages - 1)
            SetCheckBoxes()

        Catch ex As Exception
        End Try
        SetDeleteButtonStatus(SelectedIndex)

    End Sub

    ''' <summary>
    ''' Enables the move buttons from a 0-based row and the last row. MaxIndex 0 (one image)
    ''' disables both. On the first row up is off and down is on; on the last row the reverse; rows
    ''' in between get both, so (2, 4) enables both. An Index outside 0..MaxIndex leaves the buttons
    ''' as they were.
    ''' </summary>
    Private Sub SetUpDownArrows(ByVal Index As Integer, ByVal MaxIndex As Integer)

        If MaxIndex = 0 Then
            FileUpButton.Enabled = False
            FileDownButton.Enabled = False
            Exit Sub
        End If

        If Index = 0 Then
            FileUpButton.Enabled = False
            FileDownButton.Enabled = True
        End If
        If Index = MaxIndex Then
            FileUpButton.Enabled = True
            FileDownButton.Enabled = False
        End If

        If Index > 0 And Index < MaxIndex Then
            FileUpButton.Enabled = True
            FileDownButton.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Puts the 1-based index in the caption, such as "Ta bort bild  2", and enables the button
    ''' whenever the list has images.
    ''' </summary>
    Private Sub SetDeleteButtonStatus(ByVal Index As Integer)
        If MyGrafikBildVisningObjekt.MyImageList.Count > 0 Then
            DeleteImageButton.Text = "Ta bort bild " + Str(Index)
            DeleteImageButton.Enabled = True
        Else
            DeleteImageButton.Text = "Ta bort bild"
            DeleteImageButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Narrows the width one pixel while it is positive and resizes the preview.
    ''' </summary>
    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        If MyGrafikBildVisningObjekt.BreddP > 0 Then
            MyGrafikBildVisningObjekt.BreddP = MyGrafikBildVisningObjekt.BreddP - 1
            MyGrafikBildVisningObjekt.SizeBildVisningPanel(MyGrafikBildVisningObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub
    ''' <summary>
    ''' Widens by one pixel; the width box and preview follow at once.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
        MyGrafikBildVisningObjekt.BreddP = MyGrafikBildVisningObjekt.BreddP + 1
        MyGrafikBildVisningObjekt.SizeBildVisningPanel(MyGrafikBildVisningObjekt)
        PopulatePosTextBoxes()
    End Sub


    ''' <summary>
    ''' Swaps the selected image with the one above, moves SelectedIndex up, rebuilds the rows and
    ''' reselects the moved row. SelectedIndex 3 swaps list positions 1 and 2 and becomes 2. It
    ''' relies on FileUpButton being disabled on row 1, where SelectedIndex - 2 would be -1.
    ''' </summary>
    Private Sub FileUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileUpButton.Click
        ' Move image one step up in the list
        If SelectedIndex < 1 Then
            Exit Sub
        End If
        TempImage = MyGrafikBildVisningObjekt.MyImageList(SelectedIndex - 2)
        MyGrafikBildVisningObjekt.MyImageList(SelectedIndex - 2) = MyGrafikBildVisningObjekt.MyImageList(SelectedIndex - 1)
        MyGrafikBildVisningObjekt.MyImageList(SelectedIndex - 1) = TempImage
        SwapFlags(SelectedIndex - 2, SelectedIndex - 1)

        SelectedIndex = SelectedIndex - 1


        PopulateListView()
        'Select the moved item
        ListView1.Items(SelectedIndex - 1).Selected = True


        SetUpDownArrows(SelectedIndex - 1, MyGrafikBildVisningObjekt.NumberOfImages - 1)
        UpdateImageIndexLabel(SelectedIndex)

        SetCheckBoxes()     ' Checkboxes


    End Sub


    ''' <summary>
    ''' Swaps the selected image with the one below and moves SelectedIndex down: SelectedIndex 2
    ''' swaps list positions 2 and 1 and becomes 3. It relies on FileDownButton being disabled on
    ''' the last row, where SelectedIndex would point past the end.
    ''' </summary>
    Private Sub FileDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDownButton.Click
        ' Move image one step down in the list
        If SelectedIndex < 1 Then
            Exit Sub
        End If
        TempImage = MyGrafikBildVisningObjekt.MyImageList(SelectedIndex)
        MyGrafikBildVisningObjekt.MyImageList(SelectedIndex) = MyGrafikBildVisningObjekt.MyImageList(SelectedIndex - 1)
        MyGrafikBildVisningObjekt.MyImageList(SelectedIndex - 1) = TempImage
        SwapFlags(SelectedIndex, SelectedIndex - 1)

        SelectedIndex = SelectedIndex + 1
        PopulateListView()
        'Select the moved item
        ListView1.Items(SelectedIndex - 1).Selected = True
        SetUpDownArrows(SelectedIndex - 1, MyGrafikBildVisningObjekt.NumberOfImages - 1)
        UpdateImageIndexLabel(SelectedIndex)


        SetCheckBoxes()     ' Checkboxes


    End Sub

    ''' <summary>
    ''' Deletes image SelectedIndex by shifting later images up one place and then removing the last
    ''' entry of all four lists through DeleteLastImageInList. With 3 images and SelectedIndex 2,
    ''' position 2 is copied to 1 and then removed, leaving images 1 and 3. Afterwards image 1 is
    ''' shown and SetListProperties resets the controls.
    ''' </summary>
    Private Sub DeleteImageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteImageButton.Click

        Dim NumberOfImages As Integer

        NumberOfImages = MyGrafikBildVisningObjekt.MyImageList.Count
        ' With an empty list, the preview and file box are cleared and nothing is removed.
        If NumberOfImages = 0 Then
            SetUpDownArrows(0, 0)
            SetDeleteButtonStatus(1)
            RamCheckBox.Enabled = False
            StretchCheckBox.Enabled = False
            PictureBox1.Image = Nothing
            FileTextBox.Text = ""
            Exit Sub
        End If

        ' Move all below selected index item up one

        If SelectedIndex = NumberOfImages Then
            SetUpDownArrows(0, 0)
            DeleteLastImageInList(NumberOfImages)
        End If

        If SelectedIndex > 0 And SelectedIndex < NumberOfImages Then

            For Count As Integer = SelectedIndex To NumberOfImages - 1
                MyGrafikBildVisningObjekt.MyImageList(Count - 1) = MyGrafikBildVisningObjekt.MyImageList(Count)
                MyGrafikBildVisningObjekt.MyBorderList(Count - 1) = MyGrafikBildVisningObjekt.MyBorderList(Count)
                MyGrafikBildVisningObjekt.MyStretchList(Count - 1) = MyGrafikBildVisningObjekt.MyStretchList(Count)
                MyGrafikBildVisningObjekt.MyCenterList(Count - 1) = MyGrafikBildVisningObjekt.MyCenterList(Count)
            Next
            SetUpDownArrows(0, 0)
            DeleteLastImageInList(NumberOfImages)
        End If

        PictureBox1.Enabled = True
        NumberOfImages = MyGrafikBildVisningObjekt.MyImageList.Count
        If NumberOfImages > 0 Then
            SelectedIndex = 1
            ShowImage(SelectedIndex, True)
        End If
        ListView1.Focus()
        SetListProperties()

    End Sub


    'Deletion code needed to be separated here due to problems realted to mounting when deleting several
    ' images in a row. 
    Private Sub DeleteLastImageInList(ByVal NumberOfImages As Integer)

        ' Removes list position NumberOfImages - 1 from all four lists, keeps NumberOfImages in
        ' step, rebuilds the rows and selects row 0. NumberOfImages is ByVal, so the decrement
        ' changes only the local copy. ShowImage below does nothing when SelectedIndex now lies
        ' past the shortened list.
        MyGrafikBildVisningObjekt.MyImageList.RemoveAt(NumberOfImages - 1)
        MyGrafikBildVisningObjekt.MyBorderList.RemoveAt(NumberOfImages - 1)
        MyGrafikBildVisningObjekt.MyStretchList.RemoveAt(NumberOfImages - 1)
        MyGrafikBildVisningObjekt.MyCenterList.RemoveAt(NumberOfImages - 1)
        NumberOfImages = NumberOfImages - 1
        MyGrafikBildVisningObjekt.NumberOfImages = NumberOfImages
        PopulateListView()
        If MyGrafikBildVisningObjekt.MyImageList.Count > 0 Then
            ListView1.Items(0).Selected = True
            SetDeleteButtonStatus(1)
            ShowImage(SelectedIndex, True)
        Else
            SetDeleteButtonStatus(1)
            PictureBox1.Image = Nothing
            FileTextBox.Text = ""
        End If
        SetUpDownArrows(0, 0)
    End Sub


    ' Swaps the border, stretch and center flags of two list positions so they follow their images.
    Private Sub SwapFlags(ByVal IndexA As Integer, ByVal IndexB As Integer)
        Dim TempFlag As Boolean
        TempFlag = MyGrafikBildVisningObjekt.MyBorderList(IndexA)
        MyGrafikBildVisningObjekt.MyBorderList(IndexA) = MyGrafikBildVisningObjekt.MyBorderList(IndexB)
        MyGrafikBildVisningObjekt.MyBorderList(IndexB) = TempFlag
        TempFlag = MyGrafikBildVisningObjekt.MyStretchList(IndexA)
        MyGrafikBildVisningObjekt.MyStretchList(IndexA) = MyGrafikBildVisningObjekt.MyStretchList(IndexB)
        MyGrafikBildVisningObjekt.MyStretchList(IndexB) = TempFlag
        TempFlag = MyGrafikBildVisningObjekt.MyCenterList(IndexA)
        MyGrafikBildVisningObjekt.MyCenterList(IndexA) = MyGrafikBildVisningObjekt.MyCenterList(IndexB)
        MyGrafikBildVisningObjekt.MyCenterList(IndexB) = TempFlag
    End Sub

    ''' <summary>
    ''' Stores the center flag of the current image and, like the border handler, needs
    ''' SelectedIndex of 1 or more.
    ''' </summary>
    Private Sub CenterCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterCheckBox.CheckedChanged
        MyGrafikBildVisningObjekt.MyCenterList(SelectedIndex - 1) = CenterCheckBox.Checked
    End Sub

    ''' <summary>
    ''' The designer sets this box's text in InitializeComponent, before the constructor assigns the
    ''' object, so this handler first runs with no object; the Nothing check covers that call.
    ''' </summary>
    Private Sub ToolTipTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolTipTextBox.TextChanged

        If Not IsNothing(MyGrafikBildVisningObjekt) Then
            MyGrafikBildVisningObjekt.ToolTipText = ToolTipTextBox.Text
        End If

    End Sub

    Private Sub FileTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTextBox.TextChanged

    End Sub


    ''' <summary>
    ''' Stores the choice and reruns PopulateForm, which enables or disables the rate box to match
    ''' and refills the rest of the form.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikBildVisningObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    ''' <summary>
    ''' The rate is committed when the box loses focus; any number above 0 is stored and echoed with
    ''' Str, so 2.5 shows as " 2.5". Zero, negative or non-numeric text turns the box red and keeps
    ''' the stored rate.
    ''' </summary>
    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim pValue As String
        Dim fValue As Single

        pValue = UpdateRateTextBox.Text
        If IsNumeric(pValue) Then
            fValue = CSng(pValue)
            If fValue > 0 Then
                UpdateRateTextBox.Text = CStr(fValue)
                MyGrafikBildVisningObjekt.UpdateRate = fValue
            Else
                UpdateRateTextBox.BackColor = Color.Red
            End If
        Else
            UpdateRateTextBox.BackColor = Color.Red

        End If
        ValidationCheck()

    End Sub

    Private Sub UpdateRateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.TextChanged
        UpdateRateTextBox.BackColor = Color.White
    End Sub

#End Region

End Class
