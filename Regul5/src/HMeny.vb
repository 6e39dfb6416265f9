Imports System.IO
Public Class HMeny
    ''' <summary>
    ''' Client-area height and width, cached by PlaceRectangleShapeLeft on each resize. Every other
    ''' Place method reads them, so that method must run first.
    ''' </summary>
    Public FormHeight As Integer
    Public FormWidth As Integer
    ''' <summary>
    ''' The primary screen's working area, captured in Load before the form is resized to it.
    ''' PlaceShape3 and PlaceShape4 take their widths from it rather than from the client area.
    ''' </summary>
    Public WorkingRectangle As Rectangle
    ''' <summary>
    ''' Despite its name, PlaceShape3 sets this to the centre of the client area (FormWidth/2,
    ''' FormHeight/2). PlaceShape4 reuses it, so PlaceShape3 must run before it.
    ''' </summary>
    Public WorkingRectangleCenter As Point
    ''' <summary>
    ''' Button size as fractions of the client area. On a 1392 x 809 client, 0.21 gives 292 px wide
    ''' and 0.08 gives 65 px tall after rounding to Integer.
    ''' </summary>
    Const ButtonWidth As Single = 0.21
    Const ButtonHeight As Single = 0.08

    ''' <summary>
    ''' Resolves and loads the config file, then enables or disables buttons to match. It then sizes
    ''' the form to the working area, and that size change raises Resize, which lays out all shapes
    ''' and buttons.
    ''' </summary>
    Private Sub HMeny_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        StartBild.Visible = False
        RegModul.KonfigFileMethods.Konfig_hamtad = False
        RegModul.BasicInfo.WorkingDirectory = My.Application.Info.DirectoryPath

        ' With no name set yet, it falls back to Default.kfg in ProgramDatafolder. If a name is
        ' already set, the existing ConfigFilenameAndPath is used as it is.
        If RegModul.KonfigFileMethods.ConfigFilename = "" Then
            RegModul.KonfigFileMethods.ConfigFilename = "Default.kfg"
            RegModul.KonfigFileMethods.ConfigFilenameAndPath = RegModul.BasicInfo.ProgramDatafolder & "\" & RegModul.KonfigFileMethods.ConfigFilename
        End If
        ' When the file is missing, it warns and disables every button that needs a loaded
        ' configuration, leaving fetch, settings and quit.
        If Not File.Exists(RegModul.KonfigFileMethods.ConfigFilenameAndPath) Then
            Dim Msg As String = "Konfigureringsfilen " & RegModul.KonfigFileMethods.ConfigFilename & " gick inte att hitta !"
            MsgBox(Msg, MsgBoxStyle.OkOnly, "Problem med konfigureringsfil")
            GetConfigButton.Text = "Hämta Konfigureringsfil" & vbLf & vbCr & "----------"
            StartButton.Enabled = False
            ConfigViewButton.Enabled = False
            ConfigBlockButton.Enabled = False
            PID_Button.Enabled = False
        Else
            ' Konfig_hamtad was cleared at the top of this handler, so this test always passes and
            ' Getkonfig runs every time the file exists.
            If RegModul.KonfigFileMethods.Konfig_hamtad = False Then
                RegModul.KonfigFileMethods.Getkonfig(RegModul.KonfigFileMethods.ConfigFilenameAndPath, False)
            End If
            ' PID-test is enabled only when JALVELIN_PC is false.
            If RegModul.BasicInfo.JALVELIN_PC Then
                PID_Button.Enabled = False
            Else
                PID_Button.Enabled = True
            End If
        End If
        SettingsButton.Text = "Inställningar"
        ' WorkingRectangle must be assigned before Me.Size changes, because the Resize that
        ' follows uses its width for Shape3 and Shape4. Left is pinned to 0 while Top follows the
        ' working area.
        WorkingRectangle = Screen.PrimaryScreen.WorkingArea
        Me.Size = WorkingRectangle.Size
        Me.Top = WorkingRectangle.Top
        Me.Left = 0

    End Sub
    ''' <summary>
    ''' Centres a frame in the client area. Its width is the working-area width divided by 1.021,
    ''' and its height is the left border's height (the client height) divided by 1.021, e.g. 809 /
    ''' 1.021 gives 792.
    ''' </summary>
    Private Sub PlaceShape3()
        WorkingRectangleCenter.X = FormWidth / 2
        WorkingRectangleCenter.Y = FormHeight / 2
        Shape3.Width = WorkingRectangle.Width / 1.021
        Shape3.Height = RectangleShapeLeft.Height / 1.021
        Shape3.Left = WorkingRectangleCenter.X - Shape3.Width / 2
        Shape3.Top = WorkingRectangleCenter.Y - Shape3.Height / 2
    End Sub
    ''' <summary>
    ''' Slightly smaller than Shape3 (divisors 1.035 and 1.04) and placed around the same centre. It
    ''' depends on WorkingRectangleCenter from PlaceShape3.
    ''' </summary>
    Private Sub PlaceShape4()
        Shape4.Width = WorkingRectangle.Width / 1.035
        Shape4.Height = RectangleShapeLeft.Height / 1.04
        Shape4.Left = WorkingRectangleCenter.X - Shape4.Width / 2
        Shape4.Top = WorkingRectangleCenter.Y - Shape4.Height / 2
    End Sub
    ''' <summary>
    ''' Refreshes FormHeight and FormWidth from the client rectangle. It makes the left border 1/55
    ''' of the width and full height, so 1392 / 55 gives 25 px; the other three borders copy this
    ''' thickness.
    ''' </summary>
    Private Sub PlaceRectangleShapeLeft()
        FormHeight = Me.ClientRectangle.Height
        FormWidth = Me.ClientRectangle.Width
        RectangleShapeLeft.Width = (FormWidth / 55)
        RectangleShapeLeft.Height = FormHeight
        RectangleShapeLeft.Left = 0
        RectangleShapeLeft.Top = 0
    End Sub
    Private Sub PlaceRectangleShapeRight()
        RectangleShapeRight.Size = RectangleShapeLeft.Size
        RectangleShapeRight.Left = FormWidth - RectangleShapeRight.Width
        RectangleShapeRight.Top = 0
    End Sub
    Private Sub PlaceRectangleShapeBottom()
        RectangleShapeBottom.Width = FormWidth
        ' The bottom border's thickness equals the left border's width, so the side and bottom
        ' borders match.
        RectangleShapeBottom.Height = RectangleShapeLeft.Width
        RectangleShapeBottom.Left = 0
        RectangleShapeBottom.Top = FormHeight - RectangleShapeBottom.Height
    End Sub
    Private Sub PlaceRectangleShapeTop()
        ' Copies the bottom border's size, so it must run after PlaceRectangleShapeBottom.
        RectangleShapeTop.Size = RectangleShapeBottom.Size
        RectangleShapeTop.Left = 0
        RectangleShapeTop.Top = 0
    End Sub
    Private Sub PlaceWelcomeLabel()
        Dim S As String
        If RegModul.BasicInfo.JALVELIN_PC Then
            S = "NIVEMATIK PC "
        Else
            S = "PC REGLERSIMULERING "
        End If
        ' The text is set before centring because the label is AutoSize, so Width already reflects
        ' the new text.
        WelcomeLabel.Text = "Välkommen till " + S
        WelcomeLabel.Left = FormWidth / 2 - WelcomeLabel.Width / 2
        ' Centred on 1/12 of the height: 809 / 12 = 67.4, minus half of the 55 px label height,
        ' gives Top 40.
        WelcomeLabel.Top = FormHeight / 12 - WelcomeLabel.Height / 2
    End Sub
    Private Sub PlaceVersionLabel()
        VersionLabel.Text = "Version " + RegModul.BasicInfo.Program_Version
        VersionLabel.Left = FormWidth / 2 - VersionLabel.Width / 2
        ' Centred on 1/7 of the height, below the welcome label: 809 / 7 = 115.6, minus 27.5,
        ' gives 88.
        VersionLabel.Top = FormHeight / 7 - VersionLabel.Height / 2
    End Sub
    Private Sub PlaceButtons()
        ' Seven equal buttons form a centred column, each placed ButtonY_size plus Mellansteg
        ' below the previous one, so the Tops must be set in this order. On 1392 x 809 that gives
        ' width 292, height 65, Left 696 - 146 = 550 and gap 16. The first Top is 178, so the Tops
        ' run 178, 259, 340 … and CloseButton ends at 664.
        Dim ButtonX_size As Integer = FormWidth * ButtonWidth
        Dim ButtonY_size As Integer = FormHeight * ButtonHeight
        Dim ButtonX_pos As Integer = FormWidth / 2 - ButtonX_size / 2
        Dim Mellansteg As Integer = FormHeight * 0.02
        ' Hämta Config Knapp
        GetConfigButton.Width = ButtonX_size
        GetConfigButton.Height = ButtonY_size
        GetConfigButton.Left = ButtonX_pos
        GetConfigButton.Top = FormHeight * 0.22
        ' This is rewritten on every resize and replaces whatever Load wrote. The caption shows
        ' the file name only while Konfig_hamtad is true.
        If RegModul.KonfigFileMethods.Konfig_hamtad Then
            GetConfigButton.Text = "Hämta Konfigureringsfil" & vbLf & vbCr & RegModul.KonfigFileMethods.ConfigFilename
        Else
            GetConfigButton.Text = "Hämta Konfigureringsfil" & vbLf & vbCr & "---------------"
        End If
        ' Inställningar Knapp 
        SettingsButton.Width = ButtonX_size
        SettingsButton.Height = ButtonY_size
        SettingsButton.Left = ButtonX_pos
        SettingsButton.Top = GetConfigButton.Top + ButtonY_size + Mellansteg
        ' Starta Programmet Knapp
        StartButton.Text = "Starta Programmet"
        StartButton.Width = ButtonX_size
        StartButton.Height = ButtonY_size
        StartButton.Left = ButtonX_pos
        StartButton.Top = SettingsButton.Top + ButtonY_size + Mellansteg
        ' Konfigurering Knapp
        ConfigViewButton.Text = "Konfigurering Av bilder"
        ConfigViewButton.Width = ButtonX_size
        ConfigViewButton.Height = ButtonY_size
        ConfigViewButton.Left = ButtonX_pos
        ConfigViewButton.Top = StartButton.Top + ButtonY_size + Mellansteg
        'Konfigurering Blocklista Knapp
        ConfigBlockButton.Text = "Konfigurering Av Blocklista"
        ConfigBlockButton.Width = ButtonX_size
        ConfigBlockButton.Height = ButtonY_size
        ConfigBlockButton.Left = ButtonX_pos
        ConfigBlockButton.Top = ConfigViewButton.Top + ButtonY_size + Mellansteg
        'PID-test Knapp
        PID_Button.Text = "PID-test"
        PID_Button.Width = ButtonX_size
        PID_Button.Height = ButtonY_size
        PID_Button.Left = ButtonX_pos
        PID_Button.Top = ConfigBlockButton.Top + ButtonY_size + Mellansteg
        'Avsluta Appliction Knapp
        CloseButton.Text = "Avsluta"
        CloseButton.Width = ButtonX_size
        CloseButton.Height = ButtonY_size
        CloseButton.Left = ButtonX_pos
        CloseButton.Top = PID_Button.Top + ButtonY_size + Mellansteg
    End Sub
    ''' <summary>
    ''' Order matters: PlaceRectangleShapeLeft refreshes the FormWidth and FormHeight that
    ''' everything after it reads. The right border copies the left, the top copies the bottom, and
    ''' PlaceShape4 uses the centre that PlaceShape3 computes.
    ''' </summary>
    Private Sub HMeny_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PlaceRectangleShapeLeft()
        PlaceRectangleShapeRight()
        PlaceRectangleShapeBottom()
        PlaceRectangleShapeTop()
        PlaceShape3()
        PlaceShape4()
        PlaceWelcomeLabel()
        PlaceVersionLabel()
        PlaceButtons()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click


        ' With JALVELIN_PC set and a BGWorkerForm present, output is switched off and the worker is
        ' asked to cancel. The DoEvents loop keeps messages flowing until IsBusy drops. ExitTimer
        ' (5000 ms) is started first, so the application still exits after about five seconds if
        ' the worker keeps running.
        If RegModul.BasicInfo.JALVELIN_PC Then
            If Adda_Globals_Module.BGWorkerForm IsNot Nothing Then
                Adda_Globals_Module.IOCommand.OutputOff = True
                Adda_Globals_Module.BGWorkerForm.BackgroundWorker1.CancelAsync()
                ExitTimer.Enabled = True
                Do Until Adda_Globals_Module.BGWorkerForm.BackgroundWorker1.IsBusy = False
                    Application.DoEvents()
                Loop
            End If
        End If
        Application.Exit()
    End Sub
    Private Sub GetConfigButton_Click(sender As Object, e As EventArgs) Handles GetConfigButton.Click
        RegModul.KonfigFileMethods.Getkonfig("", True)
    End Sub
    Private Sub PID_Button_Click(sender As Object, e As EventArgs) Handles PID_Button.Click

        ' Stops the main form's graphics timer and the graphic timers of pictures 1 to 20 before the modal
        ' PID test opens, and resets VBild to 0. A new PIDTestFormulär is created on every click.
        If IsNothing(HuvudFormulär) = False Then
            HuvudFormulär.GrafikTimer.Enabled = False
        End If
        RegModul.BasicInfo.VBild = 0
        RegModul.PidTestForm = New PIDTestFormulär
        If Not IsNothing(RegModul.Grafik) Then
            For BildNr As Integer = 1 To ClassBasicInfo.AntalBilder
                RegModul.Grafik.StopGrafikTimers(BildNr)
            Next
        End If
        RegModul.PidTestForm.ShowDialog()
        ' A closed modal form is only hidden: disposing it stops its chart and regulator timers.
        RegModul.PidTestForm.Dispose()
    End Sub
    Private Sub ConfigBlockButton_Click(sender As Object, e As EventArgs) Handles ConfigBlockButton.Click
        ' Recomputes the output values of each LinTabell from index 1 to AntalLintabeller before
        ' the block editor opens; when the count is 0 the loop does not run.
        RegModul.BasicInfo.PMode = 3
        For Alfa As Integer = 1 To RegModul.BlockLista.AntalLintabeller
            RegModul.BlockLista.LinTabell(Alfa).CalcLinTableOutValues()
        Next
        BlockForm.ShowDialog()
        ' Runs after the modal BlockForm closes. IO_Korttyp 3 calls K8061.ByggADLista, and
        ' IO_Korttyp 4 clears RegModul.Arduino's Connected and ConfigurationSent flags and
        ' HuvudFormulär.ConfigReceiveInformed.
        If RegModul.BasicInfo.JALVELIN_PC And Adda_Globals_Module.IOCommand.IO_Korttyp = 3 Then
            RegModul.K8061.ByggADLista()
        End If
        If RegModul.BasicInfo.JALVELIN_PC And Adda_Globals_Module.IOCommand.IO_Korttyp = 4 Then
            If Not IsNothing(RegModul.Arduino) Then
                RegModul.Arduino.Connected = False
                RegModul.Arduino.ConfigurationSent = False
            End If
            HuvudFormulär.ConfigReceiveInformed = False
        End If

    End Sub
    Private Sub ConfigViewButton_Click(sender As Object, e As EventArgs) Handles ConfigViewButton.Click
        RegModul.BasicInfo.PMode = ProgramModes.Configuration
        ' VBild 0 is replaced by 1 before the main form is shown, since PID_Button_Click leaves it
        ' at 0.
        If RegModul.BasicInfo.VBild = 0 Then
            RegModul.BasicInfo.VBild = 1
        End If
        HuvudFormulär.ShowDialog()
    End Sub
    Private Sub SettingsButton_Click(sender As Object, e As EventArgs) Handles SettingsButton.Click
        My.Forms.InställningarFormulär.ShowDialog()
    End Sub
    ''' <summary>
    ''' Enables view and block configuration only when Konfig_Enabled and Konfig_OK are both true.
    ''' Nothing in this form calls it; the designer starts both buttons disabled and Load never
    ''' enables them.
    ''' </summary>
    Public Sub SetHMenyButtons()
        If RegModul.BasicInfo.Konfig_Enabled And RegModul.KonfigFileMethods.Konfig_OK Then
            ConfigViewButton.Enabled = True
            ConfigBlockButton.Enabled = True
        Else
            ConfigViewButton.Enabled = False
            ConfigBlockButton.Enabled = False
        End If
    End Sub
    Private Sub StartButton_Click(sender As Object, e As EventArgs) Handles StartButton.Click
        StartButtonInit()
    End Sub
    Private Sub StartButtonInit()
        ' Sets PMode to 1, rebuilds the block list, the block subroutines and the loads in that
        ' order, and zeroes TickStart, ADCounter and GångTid. All of this happens before the main
        ' form opens modally.
        RegModul.BasicInfo.PMode = ProgramModes.Driftläge
        Call RegModul.Blocks.InitBlockList()
        Call RegModul.BlocksSub.InitBlockListSubs()
        Call RegModul.LastInfo.InitLaster()
        RegModul.K8061.TickStart = 0
        RegModul.K8061.ADCounter = 0
        RegModul.BasicInfo.GångTid = 0
        If RegModul.BasicInfo.VBild = 0 Then
            RegModul.BasicInfo.VBild = 1
        End If
        HuvudFormulär.ShowDialog()
    End Sub

    Private Sub ExitTimer_Tick(sender As Object, e As EventArgs) Handles ExitTimer.Tick
        ' Fallback started by CloseButton_Click: it fires 5000 ms after the worker was asked to
        ' stop and exits with a beep, whether or not the worker has finished.
        Beep()
        Application.Exit()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each of these ButtonN handlers flips one RegModul Gammal flag and shows its state: red
        ' when True, light gray when False.
        RegModul.GammalKFGFil = Not RegModul.GammalKFGFil
        If RegModul.GammalKFGFil Then Button1.BackColor = Color.Red Else Button1.BackColor = Color.LightGray
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        RegModul.GammalLinTabell = Not RegModul.GammalLinTabell
        If RegModul.GammalLinTabell Then Button2.BackColor = Color.Red Else Button2.BackColor = Color.LightGray
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        RegModul.GammalTrendOnOff_grafikOnOff = Not RegModul.GammalTrendOnOff_grafikOnOff
        If RegModul.GammalTrendOnOff_grafikOnOff Then Button3.BackColor = Color.Red Else Button3.BackColor = Color.LightGray
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        RegModul.GammalRegulator_Tooltipknappar = Not RegModul.GammalRegulator_Tooltipknappar
        If RegModul.GammalRegulator_Tooltipknappar Then Button4.BackColor = Color.Red Else Button4.BackColor = Color.LightGray
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        RegModul.GammalGrafikTootip = Not RegModul.GammalGrafikTootip
        If RegModul.GammalGrafikTootip Then Button5.BackColor = Color.Red Else Button5.BackColor = Color.LightGray
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        RegModul.GammalArduinoSendPID = Not RegModul.GammalArduinoSendPID
        If RegModul.GammalArduinoSendPID Then Button16.BackColor = Color.Red Else Button16.BackColor = Color.LightGray
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        RegModul.GammalIOCommandManualComPortName = Not RegModul.GammalIOCommandManualComPortName
        If RegModul.GammalIOCommandManualComPortName Then Button15.BackColor = Color.Red Else Button15.BackColor = Color.LightGray
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        RegModul.GammalBlockListaABinitCount = Not RegModul.GammalBlockListaABinitCount
        If RegModul.GammalBlockListaABinitCount Then Button14.BackColor = Color.Red Else Button14.BackColor = Color.LightGray
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' Same toggle pattern; these buttons are invisible in the designer, so the handlers run
        ' only if something makes them Visible.
        RegModul.GammalGrafikOwnTimer = Not RegModul.GammalGrafikOwnTimer
        If RegModul.GammalGrafikOwnTimer Then Button13.BackColor = Color.Red Else Button13.BackColor = Color.LightGray
    End Sub
End Class
