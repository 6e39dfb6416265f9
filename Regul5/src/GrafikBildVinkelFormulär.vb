Imports System.IO

''' <summary>
''' Edits one ClassGrafikBildVinkel object, an image that can be scaled and rotated, for the
''' graphics page chosen when the dialog opened. Load creates a default object if none was passed,
''' tries to load its image file, sets the two scroll bars and calls PopulateForm, which copies the
''' object's values into the controls and redraws both the visible PictureBox1 and the object's own
''' BildVinkelPictureBox. Each text box writes back to the object when it loses focus (X, Y, width
''' and height also on Enter) and then calls ValidationCheck, which colours bad positions red,
''' enables Verkställ and recalculates the slope/offset pairs. Verkställ puts a blinking panel on
''' HuvudFormulär that the arrow keys move through the hidden TextBox1. OK replaces the old list
''' entry when ObjectTag is 0 or more, appends the object and draws it; Avbryt removes the panel and
''' redraws the page. Both dispose the form, and the Disposed handler stores its position and clears
''' Grafik.EditFormOpen.
''' </summary>
Public Class GrafikBildVinkelFormulär
  Dim ValueRadioButton() As RadioButton
  Dim RegRadioButton() As RadioButton
  Dim RiktningRadioButton() As RadioButton
  ''' <summary>
  ''' Page number shown only in the window title; the list and redraw calls use BasicInfo.VBild
  ''' instead.
  ''' </summary>
  Dim ValdBild As Integer                      'Vald bild när programfunktionen startades
  ''' <summary>
  ''' Set by New or, when none was passed, by Load; ValidationCheck and ToolTipTextBox_TextChanged
  ''' check it for Nothing, while every other handler uses it directly.
  ''' </summary>
  Dim MyGrafikBildVinkelObjekt As ClassGrafikBildVinkel
  ''' <summary>
  ''' Result of the last ValidationCheck; the Enter handlers for position and size touch the page
  ''' panel only while it is True.
  ''' </summary>
  Dim Objectvalidated As Boolean = False
  ''' <summary>
  ''' Flipped on every BlinkTimer tick (500 ms), so the panel's ForeColor changes twice a second.
  ''' </summary>
  Dim BlinkStatus As Boolean = False
  ''' <summary>
  ''' List tag of the entry being edited; -1 means a new object, and OK deletes an old entry only
  ''' when this is 0 or more.
  ''' </summary>
  Dim ObjectTag As Integer = -1                'Denna används för att identifiera ärendet i editmode
  ''' <summary>
  ''' Set by FileTextBox_Click; True after the file dialog was cancelled, which skips the
  ''' PictureDifferentPath update.
  ''' </summary>
  Dim FileCancelled As Boolean = False
  Dim PathAndFileName As String = ""
  Dim x As System.Drawing.Imaging.FrameDimension 'Gif animation
  Dim y As System.Guid = Nothing                 'Gif animation
  Dim TimeNow As Long                            'Gif Animation
  Dim TempImage As Image                         'Gif Animation

  Private Declare Function GetTickCount Lib "kernel32" () As Long

#Region "Bild och filhantering"

  ''' <summary>
  ''' Cancels the edit: removes the preview panel, then clears and redraws every graphic object of
  ''' the page. Any exception from Remove is ignored, so cancelling always goes on to redraw and
  ''' dispose.
  ''' </summary>
  Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
    Try
      HuvudFormulär.Controls.Remove(MyGrafikBildVinkelObjekt.BildVinkelPanel)
    Catch ex As Exception
    End Try
    ' Clearing first and then redrawing from the page's objects makes the preview disappear and
    ' the stored objects reappear.
    Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
    Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
    Me.Dispose()
  End Sub

  ''' <summary>
  ''' Resolves a file name and loads it into PictureBox1, returning True only when LoadImage reports
  ''' 0. The name is tried first as given, then under BasicInfo.ProgramDatafolder &amp;
  ''' Grafik.ImageFolder, so a bare name such as pump.png stored in the object is found in the
  ''' program's image folder. On success the found full path goes to ImageNameValidated, which
  ''' ValidationCheck requires before Verkställ is enabled. ShowErrorMessage controls only the
  ''' message boxes; the return value is the same either way.
  ''' </summary>
  Function TryPopulateImageBox(ByVal ImageFileName As String, ByVal ShowErrorMessage As Boolean) As Boolean
    'Det finns två BildVinkel picturboxar. En synlig, en osynlig 
    'PictureBox1 som är synlig på formuläret
    'MygrafikBildVinkelObjekt.BildVinkelPictureBox som används för beräkningarbaserat på BlockListan utan att blinka på Bildvinkel
    Dim LoadResult As Integer
    TryPopulateImageBox = False
    Dim ImageFileNameFound As String = ""
    ' An empty name fails before any file lookup.
    If ImageFileName = "" Then
      If ShowErrorMessage Then MsgBox("Namn på bildfil saknas !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
      Return False
    End If

    ' A path that exists as given wins over the image folder.
    If File.Exists(ImageFileName) Then 'Complete
      ImageFileNameFound = ImageFileName
    ElseIf File.Exists(BasicInfo.ProgramDatafolder & Grafik.ImageFolder & ImageFileName) Then  'File in Local path
      ImageFileNameFound = BasicInfo.ProgramDatafolder & Grafik.ImageFolder & ImageFileName
    End If
    If ImageFileNameFound = "" Then
      If ShowErrorMessage Then MsgBox("Bildfilen " & ImageFileName & " gick inte att hitta !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
      Return False
    End If

    ' LoadImage codes: 0 loaded, 1 empty name, 2 file missing, 3 file not readable. Only 0
    ' and 3 are handled here; for 1 or 2 the function returns its initial False without a message.
    LoadResult = LoadImage(ImageFileNameFound)
    If LoadResult = 3 Then
      If ShowErrorMessage Then MsgBox("Bildfilen " & ImageFileNameFound & " gick inte att ladda !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
      Return False
    ElseIf LoadResult = 0 Then
      ' These three fields mark the object as having a usable image; FirstTime is cleared only on
      ' success.
      MyGrafikBildVinkelObjekt.ImageNameValidated = ImageFileNameFound
      MyGrafikBildVinkelObjekt.ImageValid = True
      MyGrafikBildVinkelObjekt.FirstTime = False
      TryPopulateImageBox = True
    End If
  End Function

  ''' <summary>
  ''' Loads the file into PictureBox1 and returns a status code that TryPopulateImageBox turns into
  ''' a message: 0 loaded, 1 empty name, 2 file not found, 3 file not readable as an image.
  ''' </summary>
  Function LoadImage(ByVal ImageName As String) As Integer
    Dim ImageHeight As Integer
    Dim ImageWidth As Integer
    Dim ImageSlope As Single = 0.0
    LoadImage = 0
    If ImageName = "" Then Return 1

    If File.Exists(ImageName) Then
      Try
        Using Loaded As Image = Image.FromFile(ImageName)
          PictureBox1.Image = New Bitmap(Loaded)
        End Using
      Catch ex As Exception
        Return 3
      End Try
      ImageWidth = PictureBox1.Image.Width
      ImageHeight = PictureBox1.Image.Height
    Else
      Return 2
    End If

    ' Height over width; a 200 wide, 100 high image gives 0.5. A zero width gives 1, so the
    ' division never runs on zero.
    If ImageWidth > 0 Then
      ImageSlope = CSng(ImageHeight / ImageWidth)
    Else
      ImageSlope = 1
    End If
    Return 0   'noErr
  End Function

  ''' <summary>
  ''' Copies every setting of the object into the controls and redraws the preview. Load calls it,
  ''' and so do the transparency, colour and own-timer handlers, so their changes show at once.
  ''' ValidationCheck runs before the labels are filled, so the slope and offset used for ScaleLabel
  ''' and RotationLabel are current.
  ''' </summary>
  Sub PopulateForm()
    'Sub för att fylla i inställningarna för bildvisningen
    PopulatePosTextBoxes()
    ValidationCheck()
    Call SetToolTips()

    ' A validated path, once set, is shown in preference to NewImageFileName.
    If MyGrafikBildVinkelObjekt.ImageNameValidated > "" Then
      FileTextBox.Text = MyGrafikBildVinkelObjekt.ImageNameValidated
    Else
      FileTextBox.Text = MyGrafikBildVinkelObjekt.NewImageFileName
    End If

    ' Str puts a leading space before non-negative numbers, so these boxes show text like " 12";
    ' the LostFocus handlers parse it back with IsNumeric and CInt, which accept the space.
    AValueSkalningTextBox.Text = Str(MyGrafikBildVinkelObjekt.AScaleIndex)
    AValueRotationTextBox.Text = Str(MyGrafikBildVinkelObjekt.ARotationIndex)
    ConstantScaleTextBox.Text = Str(MyGrafikBildVinkelObjekt.ConstantScaleValue) 'fast skalning
    ConstantAngleTextBox.Text = Str(MyGrafikBildVinkelObjekt.ConstantRotationValue)  'fast vinkel
    ToolTipTextBox.Text = MyGrafikBildVinkelObjekt.ToolTipText

    ' With transparency on, the preview gets Color.Transparent, while the colour button below
    ' still shows the stored BGColor.
    If MyGrafikBildVinkelObjekt.BGTransparent Then
      PictureBox1.BackColor = Color.Transparent
    Else
      PictureBox1.BackColor = MyGrafikBildVinkelObjekt.BGColor
    End If

    BGColorButton.BackColor = MyGrafikBildVinkelObjekt.BGColor

    BValueSynligTextBox.Text = CStr(MyGrafikBildVinkelObjekt.BValueSynlig)
    MinSkalningTextBox.Text = CStr(MyGrafikBildVinkelObjekt.ScaleMin)
    MaxSkalningTextBox.Text = CStr(MyGrafikBildVinkelObjekt.ScaleMax)
    MinVinkelTextBox.Text = CStr(MyGrafikBildVinkelObjekt.RotationMin)
    MaxVinkelTextBox.Text = CStr(MyGrafikBildVinkelObjekt.RotationMax)

    'Aktuella värden på displayen till höger
    ScaleLabel.Text = CStr(Math.Round((1000 - ScaleFactorScrollBar.Value) * 0.1 * MyGrafikBildVinkelObjekt.ScaleSlope + MyGrafikBildVinkelObjekt.ScaleOffset, 3))
    ' The bar position 0..1000 is inverted and divided by 10 into a 0..100 percent, then mapped
    ' through the object's slope and offset. A value of 500 gives (1000 - 500) * 0.1 = 50 percent;
    ' with a slope of 3.6 and an offset of 0 the label would show 180. The scale label above uses
    ' the same formula, rounded to three decimals.
    RotationLabel.Text = CStr(Math.Round((1000 - RotationScrollBar.Value) * 0.1 * MyGrafikBildVinkelObjekt.RotationSlope + MyGrafikBildVinkelObjekt.RotationOffset, 1))

    ' Setting Checked raises CheckedChanged only on a real change. The handler then stores the
    ' same value and calls PopulateForm once more; that nested run finds the box unchanged, so the
    ' recursion stops after one level.
    OwnTimerUsedCheckBox.Checked = MyGrafikBildVinkelObjekt.OwnTimerUsed
    UpdateRateTextBox.Text = CStr(Math.Round(MyGrafikBildVinkelObjekt.UpdateRate, 2))
    ' The rate box is editable only when the object uses its own timer.
    If MyGrafikBildVinkelObjekt.OwnTimerUsed Then
      OwnTimerUsedCheckBox.Checked = True
      UpdateRateTextBox.Enabled = True
    Else
      OwnTimerUsedCheckBox.Checked = False
      UpdateRateTextBox.Enabled = False
    End If

    ' Both picture boxes are redrawn with the current Rotation and ScaleValue, so the dialog
    ' preview and the object's own picture box stay in step.
    If MyGrafikBildVinkelObjekt.ImageValid Then
      'Bild och bakgrund
      MyGrafikBildVinkelObjekt.DrawImage(MyGrafikBildVinkelObjekt.MyImage, PictureBox1, MyGrafikBildVinkelObjekt.Rotation, MyGrafikBildVinkelObjekt.ScaleValue, True, True)
      MyGrafikBildVinkelObjekt.DrawImage(MyGrafikBildVinkelObjekt.MyImage, MyGrafikBildVinkelObjekt.BildVinkelPictureBox, MyGrafikBildVinkelObjekt.Rotation, MyGrafikBildVinkelObjekt.ScaleValue, True, True)
    End If
  End Sub

  ''' <summary>
  ''' Checks the object's stored position against BasicInfo.WorkArea and requires a validated image
  ''' name; the result enables Verkställ and is kept in Objectvalidated. It reads the object, not
  ''' the text boxes, so a typed value counts only after an Apply routine has written it. It also
  ''' disables the fixed scale or angle box while an A index above 0 drives that value, and ends by
  ''' recalculating both slope/offset pairs.
  ''' </summary>
  Private Sub ValidationCheck()
    Dim Validated As Boolean = True        'Ställ till true så räknas den om till false nedan om det är fel
    'Funktion för att kontrollera inmatade värden
    If IsNothing(MyGrafikBildVinkelObjekt) Then Exit Sub

    ' Bounds are inclusive: with WorkArea.Left 0 and Right 1024, X values 0 through 1024 pass.
    If MyGrafikBildVinkelObjekt.XposP < BasicInfo.WorkArea.Left Or MyGrafikBildVinkelObjekt.XposP > BasicInfo.WorkArea.Right Then
      Validated = False
      XPosTextBox.BackColor = Color.Red
    Else
      XPosTextBox.BackColor = Color.White
    End If

    If MyGrafikBildVinkelObjekt.YposP < BasicInfo.WorkArea.Top Or MyGrafikBildVinkelObjekt.YposP > BasicInfo.WorkArea.Bottom Then
      Validated = False
      YPosTextBox.BackColor = Color.Red
    Else
      YPosTextBox.BackColor = Color.White
    End If

    ' Without an image that loaded, the object cannot be applied even when its position is fine.
    If MyGrafikBildVinkelObjekt.ImageNameValidated = "" Then
      Validated = False
    End If

    ApplyButton.Enabled = Validated
    Objectvalidated = Validated

    If MyGrafikBildVinkelObjekt.BGTransparent = True Then

    Else
      BGColorButton.Enabled = True
    End If

    ' Index 0 means a fixed value, so the constant box is enabled only then.
    If MyGrafikBildVinkelObjekt.ARotationIndex > 0 Then
      ConstantAngleTextBox.Enabled = False
    Else
      ConstantAngleTextBox.Enabled = True
    End If

    If MyGrafikBildVinkelObjekt.AScaleIndex > 0 Then
      ConstantScaleTextBox.Enabled = False
    Else
      ConstantScaleTextBox.Enabled = True
    End If

    ' Runs on every check, so a changed min or max takes effect before the next label update or
    ' redraw.
    MyGrafikBildVinkelObjekt.CalculateRotationSlopeAndOffset()
    MyGrafikBildVinkelObjekt.CalculateScaleSlopeAndOffset()

  End Sub

  ''' <summary>
  ''' Writes the object's position and size back into the four boxes after arrow-key moves and
  ''' button resizes. Setting Text raises TextChanged, which resets each box to white.
  ''' </summary>
  Sub PopulatePosTextBoxes()
    XPosTextBox.Text = CStr(MyGrafikBildVinkelObjekt.XposP)
    YPosTextBox.Text = CStr(MyGrafikBildVinkelObjekt.YposP)
    BreddTextBox.Text = CStr(MyGrafikBildVinkelObjekt.BreddP)
    LängdTextBox.Text = CStr(MyGrafikBildVinkelObjekt.LängdP)
  End Sub

  ''' <summary>
  ''' Attaches the hover texts. It runs on every PopulateForm, and SetToolTip replaces the text
  ''' already set for a control, so repeats add nothing.
  ''' </summary>
  Private Sub SetToolTips()
    ToolTip1.SetToolTip(ScaleFactorScrollBar, "Skalning av storlek för bilden. 1 = bildens verkliga storlek")
    ToolTip1.SetToolTip(Label3, "Skalning av storlek för bilden. 1 = bildens verkliga storlek")
    ToolTip1.SetToolTip(RotationScrollBar, "Vridning av bilden. 100% är 360 grader")
    ToolTip1.SetToolTip(Label1, "Vridning av bilden. 100% är 360 grader")
    ToolTip1.SetToolTip(VinkelLabel, "A(..)-värde i blocklistan, som styr vinkeln. 0 - 100 % motsvarar området man ställt in för vinkeln. A(0) innebär fast vinkel.")
    ToolTip1.SetToolTip(AValueRotationTextBox, "A(..)-värde i blocklistan, som styr vinkeln. 0 - 100 % motsvarar 0 till 360 grader . A(0) innebär fast vinkel.")
    ToolTip1.SetToolTip(SkalningLabel, "A(..)-värde i blocklistan, som styr storleken. 0 - 100 % motsvarar området man ställt in för skalningene. A(0) innebär fast skalfaktor.")
    ToolTip1.SetToolTip(AValueSkalningTextBox, "A(..)-värde i blocklistan, som styr storleken. 0 - 100 % motsvarar området man ställt in för skalningene. A(0) innebär fast skalfaktor.")
    ToolTip1.SetToolTip(ConstantAngleTextBox, "Fast värde för vinkel")
    ToolTip1.SetToolTip(ConstantScaleTextBox, "Fast värde för skalning av storlek.")
    ToolTip1.SetToolTip(FileTextBox, "Klicka för att välja ny fil.")
    ToolTip1.SetToolTip(BValueSynligTextBox, "B(..)-värde i blocklistan, som styr om bilden är synlig eller inte. 0 innebär att bilden alltid är synlig.")
    ToolTip1.SetToolTip(SynligLabel, "B(..)-värde i blocklistan, som styr om bilden är synlig eller inte. 0 innebär att bilden alltid är synlig.")
    ToolTip1.SetToolTip(Label5, "Info-text som visas när man för musmarkören över värdet")
    ToolTip1.SetToolTip(ToolTipTextBox, "Info-text som visas när man för musmarkören över värdet")
    ToolTip1.SetToolTip(SkalMinLabel, "Minvärde för skalning. Motsvarar 0 %)")
    ToolTip1.SetToolTip(SkalMaxLabel, "Maxvärde för skalning. Motsvarar 100 %)")
    ToolTip1.SetToolTip(Label9, "Minvärde för vinkel. Motsvarar 0 %)")
    ToolTip1.SetToolTip(Label7, "Maxvärde för vinkel. Motsvarar 100 %)")
    ToolTip1.SetToolTip(MinSkalningTextBox, "Minvärde för skalning. Motsvarar 0 %)")
    ToolTip1.SetToolTip(MaxSkalningTextBox, "Maxvärde för skalning. Motsvarar 100 %)")
    ToolTip1.SetToolTip(MinVinkelTextBox, "Minvärde för vinkel. Motsvarar 0 %)")
    ToolTip1.SetToolTip(MaxVinkelTextBox, "Maxvärde för vinkel. Motsvarar 100 %)")
    ToolTip1.SetToolTip(UpdateRateTextBox, "Updateringshastighet [ggr/Sek] som används i stället för standardvärdet för sidan. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
    ToolTip1.SetToolTip(OwnTimerUsedCheckBox, "Val om uppdateringstiden för grafikobjektet skall vara standardvärdet eget val av uppdateringstid. (Standardtid ställs in under huvudmeny-inställningar-Tider)")
  End Sub

  ''' <summary>
  ''' Stores the page number, the object and its list tag. When no object is passed it returns
  ''' before storing the tag, so ObjectTag stays -1 and OK later adds a new entry; Load then creates
  ''' a default object.
  ''' </summary>
  Public Sub New(ByVal ThisBild As Integer, ByRef ThisGrafikBildVinkelObjekt As ClassGrafikBildVinkel, ByVal ThisObjectTag As Integer)
    InitializeComponent()
    ValdBild = ThisBild
    If IsNothing(ThisGrafikBildVinkelObjekt) Then Exit Sub
    MyGrafikBildVinkelObjekt = ThisGrafikBildVinkelObjekt
    ObjectTag = ThisObjectTag
  End Sub

#End Region

#Region "Men Alla övriga rutiner ej sorterade"

  Private Sub BValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If e.KeyCode = System.Windows.Forms.Keys.Enter Then
      ValidationCheck()
    End If
  End Sub

  Private Sub LValueTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    If e.KeyCode = System.Windows.Forms.Keys.Enter Then
      ValidationCheck()
    End If
  End Sub

  ''' <summary>
  ''' On Enter, applies the typed X. If the object still validates, the handler walks
  ''' HuvudFormulär's panels for a BildVinkelPanel whose Tag matches this object. A found panel is
  ''' moved to XposP; otherwise a new panel is built from the validated image and added. The Y,
  ''' width and height handlers follow the same pattern.
  ''' </summary>
  Private Sub XPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XPosTextBox.KeyDown
    Dim ObjectfindInList As Boolean = False
    ' The object's Tag is what its panel on HuvudFormulär carries, so it identifies the matching
    ' panel in the loop below.
    Dim ThisTag As Integer = MyGrafikBildVinkelObjekt.Tag
    If e.KeyCode = System.Windows.Forms.Keys.Enter Then
      e.SuppressKeyPress = True     'TROTS att detta är satt av KeyPress... spelas ljudet upp
      ApplyXpos()

      ' ApplyXpos has just refreshed this flag through ValidationCheck.
      If Objectvalidated Then
        Call PopulatePosTextBoxes()
        'Den skall placeras så de hamnar ovanför det gamala objektet
        'Find the panel that represents this object
        For Each C As Control In HuvudFormulär.Controls
          If C.GetType Is GetType(Panel) Then
            If C.Name = "BildVinkelPanel" Then   'Find the existing image in the form
              'Om det finns att samma block redan ritats ut
              If C.Tag = ThisTag Then
                ObjectfindInList = True
              End If
            End If
          End If
        Next
        If ObjectfindInList = False Then
          MyGrafikBildVinkelObjekt.InitiateBildVinkelPanel(MyGrafikBildVinkelObjekt.ImageNameValidated)
          HuvudFormulär.Controls.Add(MyGrafikBildVinkelObjekt.BildVinkelPanel)
        Else
          'Det finns ett block då flyttas detta
          MyGrafikBildVinkelObjekt.BildVinkelPanel.Left = MyGrafikBildVinkelObjekt.XposP
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Tabbing away writes the value to the object just as Enter does, but leaves the page panel
  ''' alone.
  ''' </summary>
  Private Sub XPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.LostFocus
    ApplyXpos()
  End Sub

  ''' <summary>
  ''' Only a number inside WorkArea's left to right range is written to XposP and shown again
  ''' through Str; anything else marks the box red and leaves XposP as it was. CInt rounds half to
  ''' even, so 12.5 becomes 12 and 13.5 becomes 14.
  ''' </summary>
  Private Sub ApplyXpos()
    Dim XPosValue As Integer
    Dim s As String = XPosTextBox.Text
    If IsNumeric(s) Then
      XPosValue = CInt(s)
      If XPosValue >= BasicInfo.WorkArea.Left And XPosValue <= BasicInfo.WorkArea.Right Then
        XPosTextBox.Text = Str((XPosValue))
        MyGrafikBildVinkelObjekt.XposP = XPosValue
      Else
        XPosTextBox.BackColor = Color.Red
      End If
    Else
      XPosTextBox.BackColor = Color.Red
    End If
    ValidationCheck()
  End Sub

  ''' <summary>
  ''' Any edit clears the error colour until the value is applied again.
  ''' </summary>
  Private Sub XPosTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XPosTextBox.TextChanged
    XPosTextBox.BackColor = Color.White
  End Sub

#End Region

#Region "Kommandoknappar och flytt av bild"

  ''' <summary>
  ''' Builds the object's panel on HuvudFormulär from the validated image and enters placement mode:
  ''' blinking starts, OK becomes available and the hint label is shown. OK is disabled in Load, so
  ''' this button must be pressed before the object can be saved.
  ''' </summary>
  Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
    Call ValidationCheck()
    MyGrafikBildVinkelObjekt.InitiateBildVinkelPanel(MyGrafikBildVinkelObjekt.ImageNameValidated)
    HuvudFormulär.Controls.Add(MyGrafikBildVinkelObjekt.BildVinkelPanel)
    BlinkTimer.Enabled = True
    OKButton.Enabled = True
    InfoPlaceLabel.Visible = True
    InfoPlaceLabel.BringToFront()
    ' TextBox1 is one pixel wide and borderless, so focusing it sends the arrow keys to
    ' TextBox1_KeyDown without any visible control.
    TextBox1.Select()
  End Sub

  ''' <summary>
  ''' Alternates the panel's ForeColor between Transparent and Red to mark the object being placed;
  ''' it does nothing while the panel is Nothing.
  ''' </summary>
  Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
    If IsNothing(MyGrafikBildVinkelObjekt.BildVinkelPanel) Then
      Exit Sub
    End If
    BlinkStatus = Not BlinkStatus
    If BlinkStatus = True Then
      MyGrafikBildVinkelObjekt.BildVinkelPanel.ForeColor = Color.Transparent
    Else
      MyGrafikBildVinkelObjekt.BildVinkelPanel.ForeColor = Color.Red
    End If
  End Sub

  ''' <summary>
  ''' Each arrow key moves the object one pixel and repositions the panel at once; Up lowers Y
  ''' because screen Y grows downwards. e.Handled keeps the text box from acting on the arrow
  ''' itself. For every key the boxes are refreshed and focus returns to TextBox1, so the next key
  ''' lands here too.
  ''' </summary>
  Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
    Dim ObjectfindInList As Boolean = False
    Select Case e.KeyCode
      Case Keys.Right
        MyGrafikBildVinkelObjekt.XposP = MyGrafikBildVinkelObjekt.XposP + 1
        MyGrafikBildVinkelObjekt.PlaceBildVinkelPanel(MyGrafikBildVinkelObjekt.XposP, MyGrafikBildVinkelObjekt.YposP)
        e.Handled = True
      Case Keys.Left
        MyGrafikBildVinkelObjekt.XposP = MyGrafikBildVinkelObjekt.XposP - 1
        MyGrafikBildVinkelObjekt.PlaceBildVinkelPanel(MyGrafikBildVinkelObjekt.XposP, MyGrafikBildVinkelObjekt.YposP)
        e.Handled = True
      Case Keys.Up
        MyGrafikBildVinkelObjekt.YposP = MyGrafikBildVinkelObjekt.YposP - 1
        MyGrafikBildVinkelObjekt.PlaceBildVinkelPanel(MyGrafikBildVinkelObjekt.XposP, MyGrafikBildVinkelObjekt.YposP)
        e.Handled = True
      Case Keys.Down
        MyGrafikBildVinkelObjekt.YposP = MyGrafikBildVinkelObjekt.YposP + 1
        MyGrafikBildVinkelObjekt.PlaceBildVinkelPanel(MyGrafikBildVinkelObjekt.XposP, MyGrafikBildVinkelObjekt.YposP)
        e.Handled = True
    End Select
    PopulatePosTextBoxes()
    TextBox1.Select()
  End Sub

  ''' <summary>
  ''' Y counterpart of the X handler: apply, then either set the found panel's Top or build and add
  ''' a new panel.
  ''' </summary>
  Private Sub YPosTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YPosTextBox.KeyDown
    Dim ObjectfindInList As Boolean = False
    Dim ThisTag As Integer = MyGrafikBildVinkelObjekt.Tag

    If e.KeyCode = System.Windows.Forms.Keys.Enter Then
      e.SuppressKeyPress = True     'TROTS att detta är satt av KeyPress... spelas ljudet upp
      ApplyYPos()

      If Objectvalidated Then
        Call PopulatePosTextBoxes()
        'Den skall placeras så de hamnar ovanför det gamala objektet
        'Find the panel that represents this object
        For Each C As Control In HuvudFormulär.Controls
          If C.GetType Is GetType(Panel) Then
            If C.Name = "BildVinkelPanel" Then   'Find the existing image in the form
              'Om det finns att samma block redan ritats ut
              If C.Tag = ThisTag Then
                ObjectfindInList = True
              End If
            End If
          End If
        Next
        If ObjectfindInList = False Then
          MyGrafikBildVinkelObjekt.InitiateBildVinkelPanel(MyGrafikBildVinkelObjekt.ImageNameValidated)
          HuvudFormulär.Controls.Add(MyGrafikBildVinkelObjekt.BildVinkelPanel)
        Else
          'Det finns ett block då flyttas detta
          MyGrafikBildVinkelObjekt.BildVinkelPanel.Top = MyGrafikBildVinkelObjekt.YposP
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Tabbing away applies Y the same way as Enter, without touching the page panel.
  ''' </summary>
  Private Sub YPosTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles YPosTextBox.LostFocus
    ApplyYPos()
  End Sub

  ''' <summary>
  ''' Accepts only numbers from WorkArea.Top to WorkArea.Bottom inclusive; otherwise it marks the
  ''' box red. Parsing works as in ApplyXpos.
  ''' </summary>
  Private Sub ApplyYPos()
    Dim YPosValue As Integer
    Dim s As String = YPosTextBox.Text
    If IsNumeric(s) Then
      YPosValue = CInt(s)
      If YPosValue >= BasicInfo.WorkArea.Top And YPosValue <= BasicInfo.WorkArea.Bottom Then
        YPosTextBox.Text = Str((YPosValue))
        MyGrafikBildVinkelObjekt.YposP = YPosValue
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
  ''' Commits the edit: stops blinking, deletes the old entry when an existing object is being
  ''' edited, appends the object to the page's list, removes the temporary panel and creates the
  ''' real panel from the last list item. With 5 entries after the add, Count gives 5 and Item(4) is
  ''' used.
  ''' </summary>
  Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
    Dim Index As Integer = 0
    BlinkTimer.Enabled = False
    'Flytta om EN befintlig bild 
    If ObjectTag >= 0 Then  'MOVE THE OBJECT 
      ' Only an existing object (ObjectTag 0 or more) has an entry to delete; a new object goes
      ' straight to the add.
      Grafik.DeleteGraphicObject(BasicInfo.VBild, ObjectTag)
    End If
    Grafik.AddBildVinkelObjectToList(MyGrafikBildVinkelObjekt, BasicInfo.VBild)
    HuvudFormulär.Controls.Remove(MyGrafikBildVinkelObjekt.BildVinkelPanel)
    Index = Grafik.Grafiklista(BasicInfo.VBild).Count
    Grafik.CreateAndPlaceBildVinkelPanel(Grafik.Grafiklista(BasicInfo.VBild).Item(Index - 1))

    ' Dispose raises Disposed, which saves the form position and clears EditFormOpen.
    Me.Dispose()
  End Sub

#End Region

#Region "Storlek och bildfil"

  ''' <summary>
  ''' Width counterpart of the position handlers; a found panel gets its Width from BreddP.
  ''' </summary>
  Private Sub BreddTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BreddTextBox.KeyDown
    Dim ObjectfindInList As Boolean = False
    Dim ThisTag As Integer = MyGrafikBildVinkelObjekt.Tag

    If e.KeyCode = System.Windows.Forms.Keys.Enter Then
      e.SuppressKeyPress = True     'TROTS att detta är satt av KeyPress... spelas ljudet upp
      ApplyBredd()

      If Objectvalidated Then
        Call PopulatePosTextBoxes()
        'Den skall placeras så de hamnar ovanför det gamala objektet
        'Find the panel that represents this object
        For Each C As Control In HuvudFormulär.Controls
          If C.GetType Is GetType(Panel) Then
            If C.Name = "BildVinkelPanel" Then   'Find the existing image in the form
              'Om det finns att samma block redan ritats ut
              If C.Tag = ThisTag Then
                ObjectfindInList = True
              End If
            End If
          End If
        Next
        If ObjectfindInList = False Then
          MyGrafikBildVinkelObjekt.InitiateBildVinkelPanel(MyGrafikBildVinkelObjekt.ImageNameValidated)
          HuvudFormulär.Controls.Add(MyGrafikBildVinkelObjekt.BildVinkelPanel)
        Else
          'Det finns ett block då flyttas detta
          MyGrafikBildVinkelObjekt.BildVinkelPanel.Width = MyGrafikBildVinkelObjekt.BreddP
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Tabbing away applies the width without touching the page panel.
  ''' </summary>
  Private Sub BreddTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BreddTextBox.LostFocus
    ApplyBredd()
  End Sub

  ''' <summary>
  ''' Width accepts any whole number of 0 or more; negatives and non-numbers mark the box red.
  ''' </summary>
  Private Sub ApplyBredd()
    Dim BreddValue As Integer
    Dim s As String = BreddTextBox.Text
    If IsNumeric(s) Then
      BreddValue = CInt(s)
      If BreddValue >= 0 Then
        BreddTextBox.Text = Str((BreddValue))
        MyGrafikBildVinkelObjekt.BreddP = BreddValue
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

  ''' <summary>
  ''' Height counterpart driven by HöjdApply; a found panel gets its Height from LängdP.
  ''' </summary>
  Private Sub LängdTextBox_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LängdTextBox.KeyDown
    Dim ObjectfindInList As Boolean = False
    Dim ThisTag As Integer = MyGrafikBildVinkelObjekt.Tag

    If e.KeyCode = System.Windows.Forms.Keys.Enter Then
      e.SuppressKeyPress = True     'TROTS att detta är satt av KeyPress... spelas ljudet upp
      HöjdApply()

      If Objectvalidated Then
        Call PopulatePosTextBoxes()
        'Den skall placeras så de hamnar ovanför det gamala objektet
        'Find the panel that represents this object
        For Each C As Control In HuvudFormulär.Controls
          If C.GetType Is GetType(Panel) Then
            If C.Name = "BildVinkelPanel" Then   'Find the existing image in the form
              'Om det finns att samma block redan ritats ut
              If C.Tag = ThisTag Then
                ObjectfindInList = True
              End If
            End If
          End If
        Next
        If ObjectfindInList = False Then
          MyGrafikBildVinkelObjekt.InitiateBildVinkelPanel(MyGrafikBildVinkelObjekt.ImageNameValidated)
          HuvudFormulär.Controls.Add(MyGrafikBildVinkelObjekt.BildVinkelPanel)
        Else
          'Det finns ett block då flyttas detta
          MyGrafikBildVinkelObjekt.BildVinkelPanel.Height = MyGrafikBildVinkelObjekt.LängdP
        End If
      End If
    End If
  End Sub

  Private Sub LängdTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LängdTextBox.LostFocus
    HöjdApply()
  End Sub

  ''' <summary>
  ''' Height must be above 0, unlike width, which also accepts 0; entering 0 marks the box red.
  ''' </summary>
  Private Sub HöjdApply()
    Dim HöjdValue As Integer
    Dim s As String = LängdTextBox.Text
    If IsNumeric(s) Then
      HöjdValue = CInt(s)
      If HöjdValue > 0 Then
        LängdTextBox.Text = Str((HöjdValue))
        MyGrafikBildVinkelObjekt.LängdP = HöjdValue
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
  ''' Stores the frame choice at once; the box is enabled only after an image has loaded (see
  ''' SetCheckBoxes).
  ''' </summary>
  Private Sub RamCheckBox_checkedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RamCheckBox.CheckedChanged
    MyGrafikBildVinkelObjekt.FrameUsed = RamCheckBox.Checked
  End Sub

  ''' <summary>
  ''' Opens a file dialog in the program's image folder. A chosen file becomes NewImageFileName and
  ''' is loaded, and success enables the frame, centre and stretch boxes. PictureDifferentPath
  ''' records whether the file lies outside that folder: its directory is compared as text with
  ''' InitialPath, both without a trailing backslash, so a folder given with a final backslash still
  ''' matches a file inside it.
  ''' </summary>
  Private Sub FileTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileTextBox.Click
    Dim InitialPath As String
    Dim SelectedPath As String
    OpenFileDialog1.RestoreDirectory = True
    OpenFileDialog1.Filter = "Bildfiler (*.jpg;*.bmp;*.gif;*.png)|*.jpg;*.bmp;*.gif;*.png|Alla Filer (*.*)|*.*"
    OpenFileDialog1.InitialDirectory = BasicInfo.ProgramDatafolder & Grafik.ImageFolder
    InitialPath = BasicMethod.RemoveTrailingBackslash(OpenFileDialog1.InitialDirectory)
    OpenFileDialog1.FilterIndex = 1
    OpenFileDialog1.FileName = ""
    ' Cancel leaves the object's file name and image unchanged.
    If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
      FileCancelled = True
    Else
      FileCancelled = False
      MyGrafikBildVinkelObjekt.NewImageFileName = OpenFileDialog1.FileName
      If TryPopulateImageBox(MyGrafikBildVinkelObjekt.NewImageFileName, True) Then
        SetCheckBoxes(True)
      Else
        SetCheckBoxes(False)
      End If
    End If

    If FileCancelled = False Then
      SelectedPath = System.IO.Path.GetDirectoryName(MyGrafikBildVinkelObjekt.NewImageFileName)
      If InitialPath = SelectedPath Then
        MyGrafikBildVinkelObjekt.PictureDifferentPath = False
      Else
        MyGrafikBildVinkelObjekt.PictureDifferentPath = True
      End If
    End If
    ' Runs again so Verkställ becomes available once a file has validated.
    ValidationCheck()
  End Sub

  ''' <summary>
  ''' Enables or disables the frame, centre and stretch boxes, then copies the object's flags into
  ''' them. Setting Checked raises their CheckedChanged handlers, which store the same values back
  ''' in the object.
  ''' </summary>
  Private Sub SetCheckBoxes(ByVal Status As Boolean)
    'Sub för att aktivera eller de-aktivera alla checkboxar
    If Status = False Then
      RamCheckBox.Enabled = False
      CenterCheckBox.Enabled = False
      StretchCheckBox.Enabled = False
    Else    'status True
      RamCheckBox.Enabled = True
      CenterCheckBox.Enabled = True
      StretchCheckBox.Enabled = True
    End If
    BGTransparentCheckBox.Checked = MyGrafikBildVinkelObjekt.BGTransparent
    RamCheckBox.Checked = MyGrafikBildVinkelObjekt.FrameUsed
    StretchCheckBox.Checked = MyGrafikBildVinkelObjekt.Stretch
    CenterCheckBox.Checked = MyGrafikBildVinkelObjekt.Center
    ' Stretch and Center exclude each other: with Stretch on, Center is cleared in the object and
    ' its box stays disabled even when Status is True. StretchCheckBox_CheckedChanged calls back
    ' here after storing Stretch, so the Checked set above already matches and no further event
    ' fires.
    If MyGrafikBildVinkelObjekt.Stretch = True Then
      CenterCheckBox.Enabled = False
      MyGrafikBildVinkelObjekt.Center = False
      CenterCheckBox.Checked = False
    Else
      CenterCheckBox.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Every keystroke in the comment box is stored in the object's Comment.
  ''' </summary>
  Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
    MyGrafikBildVinkelObjekt.Comment = CommentTextBox.Text
  End Sub

  ''' <summary>
  ''' Narrows the object by one pixel while its width is above 0, then resizes the panel and
  ''' refreshes the boxes.
  ''' </summary>
  Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
    If MyGrafikBildVinkelObjekt.BreddP > 0 Then
      MyGrafikBildVinkelObjekt.BreddP -= 1
      MyGrafikBildVinkelObjekt.SizeBildVinkelPanel(MyGrafikBildVinkelObjekt)
      Call PopulatePosTextBoxes()
    End If
  End Sub

  ''' <summary>
  ''' Widens the object by one pixel, resizes the panel and refreshes the boxes.
  ''' </summary>
  Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click
    MyGrafikBildVinkelObjekt.BreddP += 1
    MyGrafikBildVinkelObjekt.SizeBildVinkelPanel(MyGrafikBildVinkelObjekt)
    Call PopulatePosTextBoxes()
  End Sub

  ''' <summary>
  ''' Stores the centring choice straight in the object.
  ''' </summary>
  Private Sub CenterCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CenterCheckBox.CheckedChanged
    MyGrafikBildVinkelObjekt.Center = CenterCheckBox.Checked
  End Sub

  ''' <summary>
  ''' The check matters because InitializeComponent sets ToolTipTextBox.Text, which raises this
  ''' event before New has stored the object.
  ''' </summary>
  Private Sub ToolTipTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolTipTextBox.TextChanged
    If Not IsNothing(MyGrafikBildVinkelObjekt) Then
      MyGrafikBildVinkelObjekt.ToolTipText = ToolTipTextBox.Text
    End If
  End Sub

#End Region

#Region "Formulärvalidering Raderade förut"

  ''' <summary>
  ''' Runs whichever button closed the form, since OK and Avbryt both call Dispose: it stores the
  ''' location for the next edit dialog and clears the open flag set in Load.
  ''' </summary>
  Private Sub GrafikBildVinkelFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    Grafik.EditFormOpen = False
    Grafik.EditFormPos = Me.Location        '2011-04-16
  End Sub

  ''' <summary>
  ''' Order matters: the object is created if needed, the image is loaded so ImageValid is known,
  ''' and ValidationCheck sets slope and offset before the scroll bars and PopulateForm use them.
  ''' The scale bar starts at 500 (50 percent) and the rotation bar at 1000 (0 percent); Rotation
  ''' and ScaleValue are recomputed from them only when an image has loaded.
  ''' </summary>
  Private Sub GrafikBildVinkelFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Me.Location = Grafik.EditFormPos        '2011-04-16

    ' Each vbLf followed by Chr(13) breaks the label text onto a new line.
    InfoPlaceLabel.Text = "Dra bilden till önskad position." & vbLf & Chr(13) & _
      "Dra i nedre högra hörnet för att justera storlek" & vbLf & Chr(13) & _
      "Finjustera med piltangenterna." & vbLf & Chr(13) & "Klicka på OK"

    If IsNothing(MyGrafikBildVinkelObjekt) Then
      MyGrafikBildVinkelObjekt = New ClassGrafikBildVinkel
    End If
    ' ImageValid ends up matching the load result, False for a missing or unreadable file.
    If TryPopulateImageBox(MyGrafikBildVinkelObjekt.NewImageFileName, True) = False Then
      MyGrafikBildVinkelObjekt.ImageValid = False
    Else
      MyGrafikBildVinkelObjekt.ImageValid = True
    End If

    Me.Text = "Visning av bild som kan skalas och vridas. På Grafikbild " & Str(ValdBild) & " " & _
     BildEgenskaper(ValdBild).ÖverskriftText

    ' OK stays disabled until Verkställ has placed the panel.
    OKButton.Enabled = False
    BlinkTimer.Enabled = False
    InfoPlaceLabel.Visible = False
    TextBox1.BorderStyle = BorderStyle.None
    TextBox1.BackColor = BackColor

    ValidationCheck()
    GrafikListaFormulär.Dispose()

    ' Setting Value in code does not raise Scroll, so the update routines are called explicitly.
    ScaleFactorScrollBar.Value = 500
    If MyGrafikBildVinkelObjekt.ImageValid Then
      Call UpdateScaleFactorValue()
      ' 1000 maps to (1000 - 1000) / 10 = 0 percent rotation.
      RotationScrollBar.Value = 1000
      Call UpdateRotationValue()
    End If

    Call PopulateForm()
    Me.TopMost = True
    Me.Activate()
    Grafik.EditFormOpen = True
    ' Setting the comment raises TextChanged, which writes the same text back to the object.
    CommentTextBox.Text = MyGrafikBildVinkelObjekt.Comment
    ' Runs last, so the check boxes reflect the object's flags and whether its image loaded.
    Call SetCheckBoxes(MyGrafikBildVinkelObjekt.ImageValid)

  End Sub

  Private Sub GrafikBildVinkelFormulär_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
    ' TopMost is set again after every move so the dialog stays in front.
    Me.TopMost = True
  End Sub

  Private Sub RotationScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles RotationScrollBar.Scroll
    UpdateRotationValue()
  End Sub
  ''' <summary>
  ''' Turns the bar position into Rotation as a percent, inverted so the top of the bar gives the
  ''' largest value: 250 gives (1000 - 250) / 10 = 75. The label shows that percent through
  ''' RotationSlope and RotationOffset, rounded to one decimal, and both picture boxes are redrawn
  ''' with the new angle.
  ''' </summary>
  Private Sub UpdateRotationValue()
    MyGrafikBildVinkelObjekt.Rotation = CSng((1000 - RotationScrollBar.Value) / 10)
    RotationLabel.Text = CStr(Math.Round(MyGrafikBildVinkelObjekt.Rotation * MyGrafikBildVinkelObjekt.RotationSlope + MyGrafikBildVinkelObjekt.RotationOffset, 1))
    MyGrafikBildVinkelObjekt.DrawImage(MyGrafikBildVinkelObjekt.MyImage, PictureBox1, MyGrafikBildVinkelObjekt.Rotation, MyGrafikBildVinkelObjekt.ScaleValue, True, True)
    MyGrafikBildVinkelObjekt.DrawImage(MyGrafikBildVinkelObjekt.MyImage, MyGrafikBildVinkelObjekt.BildVinkelPictureBox, MyGrafikBildVinkelObjekt.Rotation, MyGrafikBildVinkelObjekt.ScaleValue, True, True)
  End Sub

  Private Sub ScaleFactorScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles ScaleFactorScrollBar.Scroll
    UpdateScaleFactorValue()
  End Sub
  ''' <summary>
  ''' Same mapping for ScaleValue: 500 gives 50. The label is rounded to three decimals, then both
  ''' previews are redrawn.
  ''' </summary>
  Private Sub UpdateScaleFactorValue()
    MyGrafikBildVinkelObjekt.ScaleValue = CSng((1000 - ScaleFactorScrollBar.Value) * 0.1)
    ScaleLabel.Text = CStr(Math.Round(MyGrafikBildVinkelObjekt.ScaleValue * MyGrafikBildVinkelObjekt.ScaleSlope + MyGrafikBildVinkelObjekt.ScaleOffset, 3))
    MyGrafikBildVinkelObjekt.DrawImage(MyGrafikBildVinkelObjekt.MyImage, PictureBox1, MyGrafikBildVinkelObjekt.Rotation, MyGrafikBildVinkelObjekt.ScaleValue, True, True)
    MyGrafikBildVinkelObjekt.DrawImage(MyGrafikBildVinkelObjekt.MyImage, MyGrafikBildVinkelObjekt.BildVinkelPictureBox, MyGrafikBildVinkelObjekt.Rotation, MyGrafikBildVinkelObjekt.ScaleValue, True, True)
  End Sub

  ''' <summary>
  ''' Stores the flag and refreshes the whole form, so PictureBox1's back colour switches between
  ''' Transparent and BGColor.
  ''' </summary>
  Private Sub BGTransparentCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGTransparentCheckBox.CheckedChanged
    MyGrafikBildVinkelObjekt.BGTransparent = BGTransparentCheckBox.Checked
    If MyGrafikBildVinkelObjekt.BGTransparent = True Then

    Else
      BGColorButton.Enabled = True
    End If
    Call PopulateForm()
  End Sub

#End Region

#Region "Bakgrundsfärg"

  ''' <summary>
  ''' Opens the colour dialog at the current BGColor; OK stores the new colour and paints the
  ''' preview, Cancel changes nothing. PopulateForm then recolours the button and redraws.
  ''' </summary>
  Private Sub BGColorButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BGColorButton.Click
    ColorDialog1.Color = MyGrafikBildVinkelObjekt.BGColor
    If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      MyGrafikBildVinkelObjekt.BGColor = ColorDialog1.Color
      PictureBox1.BackColor = ColorDialog1.Color
    End If
    Call PopulateForm()
  End Sub

#End Region

#Region "ScaleFactor och Rotation"

  ''' <summary>
  ''' Accepts whole numbers 0 to 500 as the A index that drives scale. CInt rounds, so 2.6 becomes
  ''' A(3). Index 0 selects the fixed value, and ValidationCheck enables ConstantScaleTextBox
  ''' accordingly.
  ''' </summary>
  Private Sub AValueSkalningTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueSkalningTextBox.LostFocus
    Dim ThisAValue As Integer
    Dim s As String = AValueSkalningTextBox.Text
    If IsNumeric(s) Then
      ThisAValue = CInt(s)
      If ThisAValue >= 0 And ThisAValue <= 500 Then
        AValueSkalningTextBox.Text = Str((ThisAValue))
        MyGrafikBildVinkelObjekt.AScaleIndex = ThisAValue
      Else
        AValueSkalningTextBox.BackColor = Color.Red
      End If
    Else
      AValueSkalningTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub AValueSkalningTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueSkalningTextBox.TextChanged
    AValueSkalningTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' Same rules for the A index that drives the angle; index 0 enables ConstantAngleTextBox.
  ''' </summary>
  Private Sub AValueRotationTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueRotationTextBox.LostFocus
    Dim ThisAValue As Integer
    Dim s As String = AValueRotationTextBox.Text
    If IsNumeric(s) Then
      ThisAValue = CInt(s)
      If ThisAValue >= 0 And ThisAValue <= 500 Then
        AValueRotationTextBox.Text = Str((ThisAValue))
        MyGrafikBildVinkelObjekt.ARotationIndex = ThisAValue
      Else
        AValueRotationTextBox.BackColor = Color.Red
      End If
    Else
      AValueRotationTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub AValueRotationTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AValueRotationTextBox.TextChanged
    AValueRotationTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' Fixed scale must be above 0 and at most 100; unlike the fixed angle, 0 is refused.
  ''' </summary>
  Private Sub ConstantScaleTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConstantScaleTextBox.LostFocus
    Dim ThisValue As Single
    Dim s As String = ConstantScaleTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CSng(s)
      If ThisValue > 0 And ThisValue <= 100 Then
        ConstantScaleTextBox.Text = Str((ThisValue))
        MyGrafikBildVinkelObjekt.ConstantScaleValue = ThisValue
      Else
        ConstantScaleTextBox.BackColor = Color.Red
      End If
    Else
      ConstantScaleTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub ConstantScaleTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConstantScaleTextBox.TextChanged
    ConstantScaleTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' Fixed angle from 0 to 100, on the same percent scale as the rotation bar, whose tooltip gives
  ''' 100 percent as 360 degrees.
  ''' </summary>
  Private Sub ConstantAngleTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConstantAngleTextBox.LostFocus
    Dim ThisValue As Single
    Dim s As String = ConstantAngleTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CSng(s)
      If ThisValue >= 0 And ThisValue <= 100 Then
        ConstantAngleTextBox.Text = Str((ThisValue))
        MyGrafikBildVinkelObjekt.ConstantRotationValue = ThisValue
      Else
        ConstantAngleTextBox.BackColor = Color.Red
      End If
    Else
      ConstantAngleTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub ConstantAngleTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConstantAngleTextBox.TextChanged
    ConstantAngleTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' Adds one pixel of height while the height is above 0, then resizes the panel and refreshes the
  ''' boxes.
  ''' </summary>
  Private Sub UpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpButton.Click
    If MyGrafikBildVinkelObjekt.LängdP > 0 Then
      MyGrafikBildVinkelObjekt.LängdP += 1
      MyGrafikBildVinkelObjekt.SizeBildVinkelPanel(MyGrafikBildVinkelObjekt)
      Call PopulatePosTextBoxes()
    End If
  End Sub

  ''' <summary>
  ''' Removes one pixel of height, then resizes the panel and refreshes the boxes.
  ''' </summary>
  Private Sub DownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownButton.Click
    If MyGrafikBildVinkelObjekt.LängdP > 1 Then
      MyGrafikBildVinkelObjekt.LängdP -= 1
      MyGrafikBildVinkelObjekt.SizeBildVinkelPanel(MyGrafikBildVinkelObjekt)
      Call PopulatePosTextBoxes()
    End If
  End Sub

  ''' <summary>
  ''' Stores Stretch and re-runs SetCheckBoxes, which clears and disables Center while Stretch is
  ''' on.
  ''' </summary>
  Private Sub StretchCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StretchCheckBox.CheckedChanged
    MyGrafikBildVinkelObjekt.Stretch = StretchCheckBox.Checked
    If MyGrafikBildVinkelObjekt.ImageValid Then
      Call SetCheckBoxes(True)
    Else
      Call SetCheckBoxes(False)
    End If
  End Sub

  ''' <summary>
  ''' Accepts a B index from 0 to 500 that controls visibility; according to the tooltip, 0 keeps
  ''' the image always visible.
  ''' </summary>
  Private Sub BValueSynligTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BValueSynligTextBox.LostFocus
    Dim ThisValue As Integer
    Dim s As String = BValueSynligTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CInt(s)
      If ThisValue >= 0 And ThisValue <= 500 Then
        BValueSynligTextBox.Text = Str((ThisValue))
        MyGrafikBildVinkelObjekt.BValueSynlig = ThisValue
      Else
        BValueSynligTextBox.BackColor = Color.Red
      End If
    Else
      BValueSynligTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub BValueSynligTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BValueSynligTextBox.TextChanged
    BValueSynligTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' The scale minimum only has to be above 0; ValidationCheck then recomputes ScaleSlope and
  ''' ScaleOffset from it.
  ''' </summary>
  Private Sub MinSkalningTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinSkalningTextBox.LostFocus
    Dim ThisValue As Single
    Dim s As String = MinSkalningTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CSng(s)
      If ThisValue > 0 Then
        MinSkalningTextBox.Text = Str((ThisValue))
        MyGrafikBildVinkelObjekt.ScaleMin = ThisValue
      Else
        MinSkalningTextBox.BackColor = Color.Red
      End If
    Else
      MinSkalningTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub MinSkalningTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinSkalningTextBox.TextChanged
    MinSkalningTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' The scale maximum only has to be above 0; the following ValidationCheck recomputes the scale
  ''' mapping.
  ''' </summary>
  Private Sub MaxSkalningTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxSkalningTextBox.LostFocus
    Dim ThisValue As Single
    Dim s As String = MaxSkalningTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CSng(s)
      If ThisValue > 0 Then
        MaxSkalningTextBox.Text = Str((ThisValue))
        MyGrafikBildVinkelObjekt.ScaleMax = ThisValue
      Else
        MaxSkalningTextBox.BackColor = Color.Red
      End If
    Else
      MaxSkalningTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub MaxSkalningTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxSkalningTextBox.TextChanged
    MaxSkalningTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' The angle minimum has only a lower bound of -360 and the maximum only an upper bound of 360,
  ''' so a range such as -90 to 90 passes both.
  ''' </summary>
  Private Sub MinVinkelTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinVinkelTextBox.LostFocus
    Dim ThisValue As Single
    Dim s As String = MinVinkelTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CSng(s)
      If ThisValue >= -360 Then
        MinVinkelTextBox.Text = Str((ThisValue))
        MyGrafikBildVinkelObjekt.RotationMin = ThisValue
      Else
        MinVinkelTextBox.BackColor = Color.Red
      End If
    Else
      MinVinkelTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub MinVinkelTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinVinkelTextBox.TextChanged
    MinVinkelTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' The angle maximum must be at most 360; ValidationCheck then recomputes RotationSlope and
  ''' RotationOffset.
  ''' </summary>
  Private Sub MaxVinkelTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxVinkelTextBox.LostFocus
    Dim ThisValue As Single
    Dim s As String = MaxVinkelTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CSng(s)
      If ThisValue <= 360 Then
        MaxVinkelTextBox.Text = Str((ThisValue))
        MyGrafikBildVinkelObjekt.RotationMax = ThisValue
      Else
        MaxVinkelTextBox.BackColor = Color.Red
      End If
    Else
      MaxVinkelTextBox.BackColor = Color.Red
    End If
    Call ValidationCheck()
  End Sub

  Private Sub MaxVinkelTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxVinkelTextBox.TextChanged
    MaxVinkelTextBox.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' Stores the choice and refreshes, so UpdateRateTextBox is enabled only with an own timer.
  ''' </summary>
  Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
    MyGrafikBildVinkelObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
    PopulateForm()
  End Sub

  ''' <summary>
  ''' The rate must be above 0. It is stored as entered and shown rounded to two decimals on the
  ''' next PopulateForm, so 1.256 appears as 1.26.
  ''' </summary>
  Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.LostFocus
    Dim ThisValue As Single
    Dim s As String = UpdateRateTextBox.Text
    If IsNumeric(s) Then
      ThisValue = CSng(s)
      If ThisValue > 0 Then
        UpdateRateTextBox.Text = CStr(ThisValue)
        MyGrafikBildVinkelObjekt.UpdateRate = ThisValue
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

#End Region

End Class
