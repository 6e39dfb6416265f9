''' <summary>
''' Lays out and runs the full-screen start screen. Load sizes the form to the primary screen's
''' working area and, if a startup image file sits beside the executable, stretches that image
''' behind everything. Each Resize then repositions every label, button and frame shape as fractions
''' of the client size, storing that size in FormWidth and FormHeight first so the later Place
''' methods can read it. A row of initially hidden buttons flips module-level compatibility flags
''' and shows each flag's state by colour. A three-digit counter-code entered with Enter goes to
''' CheckMotkod, which either accepts it or spends one of the remaining tries; Start opens HMeny and
''' the close button ends the application.
''' </summary>
Public Class StartBild
    ''' <summary>
    ''' Width divided by height of the whole form, taken once in Load after the form is sized; for
    ''' example, 1920 by 1040 gives about 1.846.
    ''' </summary>
    Public FormAspect As Single

    ''' <summary>
    ''' Client-area size cached by PlaceKundNamnLabel at the start of every Resize; every other
    ''' Place method divides these, so they are only current after that call.
    ''' </summary>
    Public FormHeight As Integer
    Public FormWidth As Integer

    ''' <summary>
    ''' Primary screen working area captured in Load; PlaceShape3 and PlaceShape4 size from its
    ''' width rather than from the client width.
    ''' </summary>
    Public WorkingRectangle As Rectangle
    ''' <summary>
    ''' Client centre, written by PlaceShape3 and then reused by PlaceShape4, so PlaceShape3 must
    ''' run first.
    ''' </summary>
    Public WorkingRectangleCenter As Point

    Private Sub StartBild_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' VariabelInit runs before any layout or size change in this handler.
        VariabelInit()

        PictureBox2.Visible = False
        CloseButton.Visible = False

        CCLabel3.Visible = False
        CCHelpLabel.Visible = False
        Softgroup.NetResize.License.LicenseName = "Anna Exempel"
        Softgroup.NetResize.License.LicenseUser = "licens@foretag.example"
        Softgroup.NetResize.License.LicenseKey = "YOUR_NETRESIZE_LICENSE_KEY"

        ' Changing Me.Size here raises the Resize handler, which lays everything out for the new
        ' size.
        WorkingRectangle = Screen.PrimaryScreen.WorkingArea
        Me.Size = WorkingRectangle.Size
        Me.Top = WorkingRectangle.Top
        Me.Left = 0

        FormAspect = Me.Width / Me.Height

        Dim Pah As String

        ' The image is looked up in the application's own folder, not in the current directory.
        Pah = My.Application.Info.DirectoryPath & "\"
        If (System.IO.File.Exists(Pah & "Uppstartsbild.jpg")) Then
            ' The picture box covers the whole form, and SendToBack keeps it behind the labels and
            ' buttons, so the image acts as a backdrop.
            PictureBox1.Left = 0
            PictureBox1.Top = 0
            PictureBox1.Width = Me.Width
            PictureBox1.Height = Me.Height
            PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
            PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(Pah & "uppstartsbild.jpg")
            PictureBox1.BackColor = Color.Transparent
            PictureBox1.Visible = True
            PictureBox1.SendToBack()

        End If
    End Sub
    Private Sub PlaceKundNamnLabel()
        ' Hämta_kryptfil is called before BasicInfo.Kundstring is read, and it runs again on every
        ' resize because this method runs on every resize.
        Hämta_kryptfil()
        KundnamnLabel.Text = BasicInfo.Kundstring
        ' Caching the client size here is why this method must stay first in StartBild_Resize.
        FormHeight = Me.ClientRectangle.Height
        FormWidth = Me.ClientRectangle.Width
        ' The label auto-sizes, so its Width already fits the new text when it is centred; at
        ' FormHeight 1040 its centre sits about 87 pixels down (1040 / 12).
        KundnamnLabel.Left = FormWidth / 2 - KundnamnLabel.Width / 2
        KundnamnLabel.Top = FormHeight / 12 - KundnamnLabel.Height / 2

    End Sub
    Private Sub PlaceStopSign()
        Dim AspectRatio As Single, ImageWidth, ImageHeight As Integer

        ImageWidth = My.Resources.Stopgen.Width
        ImageHeight = My.Resources.Stopgen.Height

        AspectRatio = ImageWidth / ImageHeight

        ' The picture box is square, one eighth of the client width: at 1920 by 1040 it is 240 by
        ' 240, with Left 840 and Top 1040 / 2.9 - 120 ≈ 239.
        PictureBoxStop.Width = FormWidth / 8
        PictureBoxStop.Height = PictureBoxStop.Width
        PictureBoxStop.Left = FormWidth / 2 - PictureBoxStop.Width / 2
        PictureBoxStop.Top = FormHeight / 2.9 - PictureBoxStop.Height / 2
    End Sub
    Private Sub PlaceShape1()
        ' Shape1 and Shape2 share the same centre at height / 2.7, and Shape2 is slightly smaller,
        ' so together they draw a double frame.
        Shape1.Width = FormWidth / 1.7
        Shape1.Height = FormHeight / 2.1
        Shape1.Left = FormWidth / 2 - Shape1.Width / 2
        Shape1.Top = FormHeight / 2.7 - Shape1.Height / 2
    End Sub
    Private Sub PlaceShape2()
        Shape2.Width = FormWidth / 1.8
        Shape2.Height = FormHeight / 2.3
        Shape2.Left = FormWidth / 2 - Shape2.Width / 2
        Shape2.Top = FormHeight / 2.7 - Shape2.Height / 2
    End Sub
    Private Sub PlaceShape3()
        WorkingRectangleCenter.X = FormWidth / 2
        WorkingRectangleCenter.Y = FormHeight / 2

        ' The height comes from RectangleShapeLeft, so PlaceRectangleShapeLeft must run before
        ' this. For example, a working-area width of 1920 gives 1920 / 1.021 ≈ 1881, and a
        ' left-bar height of 1040 gives about 1019.
        Shape3.Width = WorkingRectangle.Width / 1.021

        Shape3.Height = RectangleShapeLeft.Height / 1.021

        Shape3.Left = WorkingRectangleCenter.X - Shape3.Width / 2
        Shape3.Top = WorkingRectangleCenter.Y - Shape3.Height / 2
    End Sub
    Private Sub PlaceShape4()
        ' Shape4 uses slightly larger divisors than Shape3, so it sits just inside Shape3 around
        ' the same centre.
        Shape4.Width = WorkingRectangle.Width / 1.035

        Shape4.Height = RectangleShapeLeft.Height / 1.04

        Shape4.Left = WorkingRectangleCenter.X - Shape4.Width / 2
        Shape4.Top = WorkingRectangleCenter.Y - Shape4.Height / 2
    End Sub
    Private Sub PlaceProgramTypeLabel()
        Dim LabelText As String

        ' One of two title strings is chosen by the BasicInfo flag, and BasicInfo.Program_Version
        ' is appended to either one.
        If BasicInfo.JALVELIN_PC Then
            LabelText = "NIVEMATIK PC " & BasicInfo.Program_Version
        Else
            LabelText = "PC REGLERSIMULERING " & BasicInfo.Program_Version
        End If


        ' Text must be set before centring, because the auto-sized label's Width changes with its
        ' text.
        ProgramTypeLabel.Text = LabelText
        ProgramTypeLabel.Left = FormWidth / 2 - ProgramTypeLabel.Width / 2
        ProgramTypeLabel.Top = FormHeight / 5.4 - ProgramTypeLabel.Height / 2
    End Sub
    Private Sub PlaceCopyRight1Label1()
        CopyRightLabel1.Text = "All kopiering förbjuden"
        CopyRightLabel1.Left = FormWidth / 2 - CopyRightLabel1.Width / 2
        CopyRightLabel1.Top = FormHeight / 2 - CopyRightLabel1.Height / 2
    End Sub
    Private Sub PlaceCopyRight1Label2()
        CopyRightLabel2.Text = "© Jalvelin Automation HB"
        CopyRightLabel2.Left = FormWidth / 2 - CopyRightLabel2.Width / 2
        ' The address, start and counter-code rows below follow at fixed fractions of the height;
        ' for example, at 1040 pixels AdressLabel3 centres at 1040 / 1.3 = 800.
        CopyRightLabel2.Top = FormHeight / 1.8 - CopyRightLabel2.Height / 2
    End Sub
    Private Sub PlaceAdressLabel1()
        AdressLabel1.Text = "Försäljning och distribution:"
        AdressLabel1.Left = FormWidth / 2 - AdressLabel1.Width / 2
        AdressLabel1.Top = FormHeight / 1.5 - AdressLabel1.Height / 2
    End Sub
    Private Sub PlaceAdressLabel2()
        AdressLabel2.Text = "JALVELIN AUTOMATION HB  Exempelvägen 1  12345 Exempelstad"
        AdressLabel2.Left = FormWidth / 2 - AdressLabel2.Width / 2
        AdressLabel2.Top = FormHeight / 1.4 - AdressLabel2.Height / 2
    End Sub
    Private Sub PlaceAdressLabel3()
        AdressLabel3.Text = "WWW.JALVELIN.EXAMPLE  Tfn: 000 0000000"
        AdressLabel3.Left = FormWidth / 2 - AdressLabel3.Width / 2
        AdressLabel3.Top = FormHeight / 1.3 - AdressLabel3.Height / 2
    End Sub
    Private Sub PlaceAdressLabel4()

    End Sub
    Private Sub PlaceStartButton()
        ' At 1920 by 1040 the button is 240 by 69 and centres at 1040 / 1.2 ≈ 867, giving Top 832.
        StartButton.Width = FormWidth / 8
        StartButton.Height = FormHeight / 15

        StartButton.Left = FormWidth / 2 - StartButton.Width / 2
        StartButton.Top = FormHeight / 1.2 - StartButton.Height / 2
    End Sub
    Public Sub PlaceCloseButton()
        CloseButton.Width = FormWidth / 8
        CloseButton.Height = FormHeight / 15

        CloseButton.Left = FormWidth / 2 - CloseButton.Width / 2
        ' This reads StartButton's position, so PlaceStartButton must already have run.
        CloseButton.Top = StartButton.Top

        ' This final Left puts the close button just left of Start with a 5-pixel gap; at width
        ' 1920 that is 840 - 240 - 5 = 595.
        CloseButton.Left = StartButton.Left - CloseButton.Width - 5
    End Sub
    Public Sub PlaceCCLabel1()

        CCLabel1.Left = FormWidth / 2 - CCLabel1.Width / 2
        CCLabel1.Top = FormHeight / 1.09 - CCLabel1.Height / 2

        ' The counter-code box is kept on CCLabel1's row, 3 pixels to its right, so it follows the
        ' label whenever the layout changes.
        MotKodTextBox.Top = CCLabel1.Top
        MotKodTextBox.Left = CCLabel1.Right + 3
        MotKodTextBox.Height = CCLabel1.Height
    End Sub
    Public Sub PlaceCCLabel2()

        CCLabel2.Left = FormWidth / 2 - CCLabel2.Width / 2
        CCLabel2.Top = FormHeight / 1.054 - CCLabel2.Height / 2
    End Sub
    Public Sub PlaceCCLabel3()
        ' This method also makes CCLabel3 visible, and CheckMotkod relies on that to reveal it
        ' after a code is accepted.
        CCLabel3.Visible = True
        CCLabel3.Left = FormWidth / 2 - CCLabel3.Width / 2
        CCLabel3.Top = FormHeight / 1.13 - CCLabel3.Height / 2
    End Sub
    Private Sub PlaceRectangleShapeLeft()
        ' The bar is 1/55 of the client width (35 pixels at 1920). The right, bottom and top bars
        ' all copy this thickness, so it must be placed first.
        RectangleShapeLeft.Width = FormWidth / 55
        RectangleShapeLeft.Height = FormHeight

        RectangleShapeLeft.Left = 0
        RectangleShapeLeft.Top = 0
    End Sub
    Private Sub PlaceRectangleShapeRight()
        ' Copying Size ties the right bar to the left one; Left = 1920 - 35 = 1885 puts it flush
        ' against the right edge.
        RectangleShapeRight.Size = RectangleShapeLeft.Size
        RectangleShapeRight.Left = FormWidth - RectangleShapeRight.Width
        RectangleShapeRight.Top = 0
    End Sub
    Private Sub PlaceRectangleShapeBottom()
        RectangleShapeBottom.Width = FormWidth
        RectangleShapeBottom.Height = RectangleShapeLeft.Width

        RectangleShapeBottom.Left = 0
        RectangleShapeBottom.Top = FormHeight - RectangleShapeBottom.Height
    End Sub
    Private Sub PlaceRectangleShapeTop()
        ' The top bar copies the bottom bar, which must be placed first.
        RectangleShapeTop.Size = RectangleShapeBottom.Size
        RectangleShapeTop.Left = 0
        RectangleShapeTop.Top = 0
    End Sub
    ''' <summary>
    ''' Call order matters: PlaceKundNamnLabel caches the client size first, and the frame bars run
    ''' left, right, bottom, top because each copies an earlier one. PlaceShape3 and PlaceShape4
    ''' come last because they read the left bar's height and the centre point.
    ''' </summary>
    Private Sub StartBild_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        PlaceKundNamnLabel()
        PlaceStopSign()
        PlaceShape1()
        PlaceShape2()
        PlaceProgramTypeLabel()
        PlaceCopyRight1Label1()
        PlaceCopyRight1Label2()
        PlaceAdressLabel1()
        PlaceAdressLabel2()
        PlaceAdressLabel3()
        PlaceAdressLabel4()
        PlaceStartButton()
        PlaceCCLabel1()
        PlaceCCLabel2()

        PlaceRectangleShapeLeft()
        PlaceRectangleShapeRight()

        PlaceRectangleShapeBottom()
        PlaceRectangleShapeTop()

        PlaceShape3()
        PlaceShape4()
    End Sub
    Private Sub StartBild_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The counter-code labels stay hidden once the form is first shown, even though the layout
        ' places them.
        CCLabel1.Visible = False
        CCLabel2.Visible = False
        ' The copy-protection check runs once the screen is laid out and shown.
        CC_RaspKoll()

    End Sub
    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        ' Show is modeless and this form is neither hidden nor closed, so the start screen stays
        ' open behind the menu.
        HMeny.Show()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' Each of these hidden buttons flips one module-level flag. Red means the flag is now True
        ' and light grey means False, and the colour is the only on-screen sign of the state.
        GammalKFGFil = Not GammalKFGFil
        If GammalKFGFil Then
            Button1.BackColor = Color.Red
        Else

            Button1.BackColor = Color.LightGray
        End If
    End Sub
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        GammalArduinoServo = Not GammalArduinoServo
        If GammalArduinoServo Then
            Button8.BackColor = Color.Red
        Else

            Button8.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        GammalArduinoVinklar = Not GammalArduinoVinklar
        If GammalArduinoVinklar Then
            Button9.BackColor = Color.Red
        Else

            Button9.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button10.Click
        GammalIOCommandComSpeedIndex = Not GammalIOCommandComSpeedIndex
        If GammalIOCommandComSpeedIndex Then
            Button10.BackColor = Color.Red
        Else

            Button10.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        GammalUppstartsBild = Not GammalUppstartsBild
        If GammalUppstartsBild Then
            Button11.BackColor = Color.Red
        Else

            Button11.BackColor = Color.LightGray

        End If
    End Sub

    Private Sub Button13_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button13.Click
        GammalGrafikOwnTimer = Not GammalGrafikOwnTimer
        If GammalGrafikOwnTimer Then
            Button13.BackColor = Color.Red
        Else
            Button13.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button14.Click
        GammalBlockListaABinitCount = Not GammalBlockListaABinitCount
        If GammalBlockListaABinitCount Then
            Button14.BackColor = Color.Red
        Else
            Button14.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button15_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button15.Click
        GammalIOCommandManualComPortName = Not GammalIOCommandManualComPortName
        If GammalIOCommandManualComPortName Then
            Button15.BackColor = Color.Red
        Else
            Button15.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button16.Click
        GammalArduinoSendPID = Not GammalArduinoSendPID
        If GammalArduinoSendPID Then
            Button16.BackColor = Color.Red
        Else
            Button16.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        GammalLinTabell = Not GammalLinTabell
        If GammalLinTabell Then
            Button2.BackColor = Color.Red
        Else
            Button2.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        GammalTrendOnOff_grafikOnOff = Not GammalTrendOnOff_grafikOnOff
        If GammalTrendOnOff_grafikOnOff Then
            Button3.BackColor = Color.Red
        Else
            Button3.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        GammalRegulator_Tooltipknappar = Not GammalRegulator_Tooltipknappar
        If GammalRegulator_Tooltipknappar Then
            Button4.BackColor = Color.Red
        Else
            Button4.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        GammalGrafikTootip = Not GammalGrafikTootip
        If GammalGrafikTootip Then
            Button5.BackColor = Color.Red
        Else
            Button5.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        GammalGrafikTooltipUpdatetime = Not GammalGrafikTooltipUpdatetime
        If GammalGrafikTooltipUpdatetime Then
            Button12.BackColor = Color.Red
        Else
            Button12.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        GammalLintabellEU = Not GammalLintabellEU
        If GammalLintabellEU Then
            Button6.BackColor = Color.Red
        Else
            Button6.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        GammalLintabellDecimalsAndMinScrollbars = Not GammalLintabellDecimalsAndMinScrollbars
        If GammalLintabellDecimalsAndMinScrollbars Then
            Button7.BackColor = Color.Red
        Else
            Button7.BackColor = Color.LightGray
        End If
    End Sub

    Public Sub CheckMotkod(ScrambledMotKod As String)
        Dim IdCodeText, Val_2Id, ComputerEmSek, SifferEmSek As String

        SifferEmSek = ScrambledMotKod
        ' Only what is left after BasicInfo.nonNumericCharacters is removed is unscrambled and
        ' later handed to SetIDCodeAcp.
        IdCodeText = BasicInfo.nonNumericCharacters.Replace(SifferEmSek, String.Empty)
        ComputerEmSek = KeyWorker.UnScrambleemSek(IdCodeText)
        ' The expected value is rebuilt from the stored ID code in KeyWorker.Value_2_Value, and
        ' the two sides are compared with surrounding spaces trimmed.
        Val_2Id = KeyWorker.RestoreIdCode(KeyWorker.Value_2_Value)
        Dim StoredEmSek As String = KeyWorker.GetemSekFromIDCode(Val_2Id)
        If Trim(StoredEmSek) = Trim(ComputerEmSek) Then
            ' A matching code changes the screen only when SetIDCodeAcp also returns True; in that
            ' case CC_RaspKoll runs and CCLabel3 is shown in blue.
            If (KeyWorker.SetIDCodeAcp(IdCodeText)) = True Then
                CC_RaspKoll()
                PlaceCCLabel3()
                CCLabel3.BackColor = System.Drawing.Color.Blue

            End If
        Else
            ' A wrong code spends one try before the remaining count in KeyWorker.Value_6_Value is
            ' shown.
            KeyWorker.DecreaseNoTriesCount()
            MsgBox("Motkoden stämmer inte !", MsgBoxStyle.OkOnly, "Felaktig motkod")
            CCLabel1.Text = "Du har " & Trim(CStr(KeyWorker.Value_6_Value)) & " försök kvar."
            MotKodTextBox.Clear()
            ' At zero or fewer tries the box shows "-" and is disabled, so no further codes can be
            ' entered from it.
            If KeyWorker.Value_6_Value <= 0 Then
                MotKodTextBox.Text = "-"
                MotKodTextBox.Enabled = False
                Return


            End If

        End If


    End Sub

    Private Sub PictureBoxStop_Click(sender As Object, e As EventArgs) Handles PictureBoxStop.Click
        ' Clicking the stop sign shows the delete box next to Start, vertically centred on it; for
        ' example, a Start Top of 832 with height 69 and a box height of 26 gives 832 + 21.5,
        ' rounded to 854.
        DeleteTextBox.Left = StartButton.Right + 5
        DeleteTextBox.Top = StartButton.Top + (StartButton.Height - DeleteTextBox.Height) / 2
        DeleteTextBox.Text = ""
        DeleteTextBox.Visible = True
        DeleteTextBox.Select()

    End Sub

    Private Sub DeleteTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles DeleteTextBox.KeyDown
        ' Enter hands the typed text (today's date as yyyymmdd, or "n") to the key reset.
        If e.KeyCode = Keys.Return Then
            DeleteRaspKeys(DeleteTextBox.Text)
        End If
    End Sub

    Private Sub MotKodTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles MotKodTextBox.KeyDown
        Dim IdCodeText, SifferEmSek As String

        ' Only Enter triggers a check; other keys just edit the text.
        If e.KeyCode = Keys.Return Then
            SifferEmSek = MotKodTextBox.Text
            IdCodeText = BasicInfo.nonNumericCharacters.Replace(SifferEmSek, String.Empty)
            ' A wrong length is rejected here, before CheckMotkod runs, so it costs no tries;
            ' CheckMotkod itself does not check the length.
            If Len(IdCodeText) <> 3 Then
                Dim Svar As MsgBoxResult
                Svar = MsgBox("Motkoden skall ha tre siffror !", MsgBoxStyle.OkOnly, "Felaktig motkod")
                Return
            End If
            CheckMotkod(MotKodTextBox.Text)


        End If

    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        ' This ends the whole application, not just this form.
        Application.Exit()

    End Sub

    Private Sub MotKodTextBox_TextChanged(sender As Object, e As EventArgs) Handles MotKodTextBox.TextChanged

    End Sub

End Class
