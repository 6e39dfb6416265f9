''' <summary>
''' Lets an operator edit one loop controller's tuning on a working copy and then commit it. On load
''' the form places itself from stored work-area percentages, clones the live regulator into
''' TempRegulator, captions its fields by P-band or gain, Bias or Itid, feedforward and direction,
''' and fills the text boxes. Each box validates into TempRegulator when it loses focus and turns
''' red on bad input, while some key handlers also write straight into the live regulator. Apply and
''' OK copy TempRegulator back over the live regulator and rebuild the D buffer when its size
''' changed; closing saves position and size as percentages.
''' </summary>
Public Class PIDSetFormulär

    ''' <summary>
    ''' Index into RegModul.Reg.Regulator, set by the constructor; every read and write of the live
    ''' regulator on this form goes through it.
    ''' </summary>
    Dim RegNr As Integer
    ''' <summary>
    ''' Client-area size in pixels, captured at the end of PlaceraPIDSetForm; the Placera* control
    ''' methods multiply their fractions by these two fields, so the form must be placed before any
    ''' control is.
    ''' </summary>
    Dim FormulärBredd As Integer ' i pixels
    Dim FormulärHöjd As Integer ' i pixels
    ''' <summary>
    ''' Although the comments say percent, these values are fractions from 0 to 1 multiplied
    ''' directly by the client size; for example, a client width of 466 and VerkställKnapp_x 0.8
    ''' give Left = CInt(372.8) = 373.
    ''' </summary>
    Dim VerkställKnapp_x As Single = 0.8 ' placering i % av formulärets bredd
    Dim VerkställKnapp_y As Single = 0.2 'placering i % of formulärets höjd
    Dim VerkställKnapp_Bredd As Single = 0.1 'Bredd i % of formulärets bredd
    Dim VerkställKnapp_höjd As Single = 0.06 'höjd i % of formulärets höjd

    Dim OKKnapp_x As Single = 0.8 ' placering i % av formulärets bredd
    Dim OKKnapp_y As Single = 0.6 'placering i % of formulärets höjd
    Dim OKKnapp_Bredd As Single = 0.1 'Bredd i % of formulärets bredd
    Dim OKKnapp_höjd As Single = 0.06 'höjd i % of formulärets höjd

    Dim CloseKnapp_x As Single = 0.8 ' placering i % av formulärets bredd
    Dim CloseKnapp_y As Single = 0.4 'placering i % of formulärets höjd
    Dim CloseKnapp_Bredd As Single = 0.1 'Bredd i % of formulärets bredd
    Dim CloseKnapp_höjd As Single = 0.06 'höjd i % of formulärets höjd

    Dim FF_Button_x As Single = 0.1 ' placering i % av formulärets bredd
    Dim FF_Button_y As Single = 0.65  'placering i % of formulärets höjd
    Dim FF_Button_Bredd As Single = 0.1 'Bredd i % of formulärets bredd
    Dim FF_Button_höjd As Single = 0.06 'höjd i % of formulärets höjd

    Dim DirButton_x As Single = 0.5 ' placering i % av formulärets bredd
    Dim DirButton_y As Single = 0.65  'placering i % of formulärets höjd
    Dim DirButton_Bredd As Single = 0.1 'Bredd i % of formulärets bredd
    Dim DirButton_höjd As Single = 0.06 'höjd i % of formulärets höjd

    Dim P_Label_x As Single = 0.1 ' placering i % av formulärets bredd
    Dim P_Label_y As Single = 0.1   'placering i % of formulärets höjd
    Dim P_Label_bredd As Single = 0.33 'Bredd i % of formulärets bredd
    Dim P_Label_höjd As Single = 0.09 'höjd i % of formulärets höjd

    Dim P_text_x As Single = 0.02 ' placering i % av formulärets bredd
    Dim P_text_y As Single = 0.26   'placering i % of formulärets höjd
    Dim P_text_bredd As Single = 0.18 'Bredd i % of formulärets bredd
    Dim P_text_höjd As Single = 0.11 'höjd i % of formulärets höjd

    Dim I_Label_x As Single = 0.31 ' placering i % av formulärets bredd
    Dim I_Label_y As Single = 0.1   'placering i % of formulärets höjd
    Dim I_Label_bredd As Single = 0.33 'Bredd i % of formulärets bredd
    Dim I_Label_höjd As Single = 0.09 'höjd i % of formulärets höjd

    Dim I_text_x As Single = 0.24 ' placering i % av formulärets bredd
    Dim I_text_y As Single = 0.26   'placering i % of formulärets höjd
    Dim I_text_bredd As Single = 0.18 'Bredd i % of formulärets bredd
    Dim I_text_höjd As Single = 0.11 'höjd i % of formulärets höjd

    Dim FF_text_x As Single = 0.21 ' placering i % av formulärets bredd
    Dim FF_text_y As Single = 0.62   'placering i % of formulärets höjd
    Dim FF_text_bredd As Single = 0.18 'Bredd i % of formulärets bredd
    Dim FF_text_höjd As Single = 0.11 'höjd i % of formulärets höjd

    Dim D_Label_x As Single = 0.51 ' placering i % av formulärets bredd
    Dim D_Label_y As Single = 0.1   'placering i % of formulärets höjd
    Dim D_Label_bredd As Single = 0.33 'Bredd i % of formulärets bredd
    Dim D_Label_höjd As Single = 0.09 'höjd i % of formulärets höjd

    Dim D_text_x As Single = 0.48 ' placering i % av formulärets bredd
    Dim D_text_y As Single = 0.26   'placering i % of formulärets höjd
    Dim D_text_bredd As Single = 0.18 'Bredd i % of formulärets bredd
    Dim D_text_höjd As Single = 0.11 'höjd i % of formulärets höjd

    ''' <summary>
    ''' The working copy that every edit on this form changes; the instance built here is replaced
    ''' in SetTempValues during Load, and its values reach the live regulator only through Verkställ
    ''' or the key handlers that copy single fields.
    ''' </summary>
    Dim TempRegulator As New ClassRegulator(0) ' Minnesyta med samma värden som det egentliga regulatorobjektet
    ''' <summary>
    ''' The live DBufferSize as it stood when the form loaded; OK compares it with the value after
    ''' Verkställ to decide whether the D buffer must be recreated.
    ''' </summary>
    Dim InitialDBufferSize As Integer

    ''' <summary>
    ''' Converts the form's pixel position into percent of the work area for the current view VBild;
    ''' for example, Left 480 on a work area 1920 wide stores 25. Width and height are stored only
    ''' when PIDRutaStällbar is set, which matches PlaceraPIDSetForm reading the stored size only in
    ''' that case.
    ''' </summary>
    Private Sub PIDSetForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RegModul.Reg.Regulator(RegModul.ARP).PIDAreaPosandSize.LeftProc(RegModul.BasicInfo.VBild) = CSng(Me.Left / RegModul.BasicInfo.WorkArea.Width * 100) '931fix PIDSetForm
        RegModul.Reg.Regulator(RegModul.ARP).PIDAreaPosandSize.TopProc(RegModul.BasicInfo.VBild) = CSng(Me.Top / RegModul.BasicInfo.WorkArea.Height * 100) '931fix PIDSetForm
        If RegModul.Storlekar.PIDRutaStällbar Then
            RegModul.Reg.Regulator(RegModul.ARP).PIDAreaPosandSize.WidthProc(RegModul.BasicInfo.VBild) = CSng(Me.Width / RegModul.BasicInfo.WorkArea.Width * 100) '931fix PIDSetForm
            RegModul.Reg.Regulator(RegModul.ARP).PIDAreaPosandSize.HeightProc(RegModul.BasicInfo.VBild) = CSng(Me.Height / RegModul.BasicInfo.WorkArea.Height * 100) '931fix PIDSetForm
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The order matters: PlaceraPIDSetForm sets the client size the layout code needs, and
    ''' SetTempValues must come before ShowValues because ShowValues reads TempRegulator.
    ''' PlaceraObjekt reads the live regulator, which at this point holds the same values as the
    ''' copy.
    ''' </summary>
    Private Sub PIDSetForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.BackColor = RegModul.Reg.RegRutEgenskaper.Bg_farg
        PlaceraPIDSetForm()

        ' Only regulator types 2 and 4 get the circuit name in the title; any other type keeps the
        ' designer title.
        If RegModul.Reg.Regulator(RegNr).RegTyp = 2 Or RegModul.Reg.Regulator(RegNr).RegTyp = 4 Then
            Me.Text = RegModul.Reg.Regulator(RegNr).KretsNamn & " - PID-Inställningar"
        End If


        SetTempValues()

        PlaceraObjekt()
        ShowValues()

        ' This overrides the visibility PlaceraObjekt just set from UseOwnDfilter alone, so the
        ' D-filter button appears only when a derivative time above zero is also set.
        If TempRegulator.UseOwnDfilter And TempRegulator.Dtid > 0 Then
            MoreButton.Visible = True
        Else
            MoreButton.Visible = False
        End If

        ' Captured after SetTempValues, so it holds the size the live regulator had before any
        ' edit on this form.
        InitialDBufferSize = RegModul.Reg.Regulator(RegNr).DBufferSize

    End Sub
    ''' <summary>
    ''' Stored values are percentages of the work area for the current view; for example, LeftProc
    ''' 25 on a work area 1920 wide gives Left = 480. Top is then kept below the main menu strip.
    ''' </summary>
    Private Sub PlaceraPIDSetForm()
        Me.Left = CInt(RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.LeftProc(RegModul.BasicInfo.VBild) * RegModul.BasicInfo.WorkArea.Width / 100) '931fix PIDSetForm
        Me.Top = CInt(RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.TopProc(RegModul.BasicInfo.VBild) * RegModul.BasicInfo.WorkArea.Height / 100) '931fix PIDSetForm
        If Me.Top < HuvudFormulär.MenuStrip1.Bottom Then
            '931 i samband med MDI och vissa upplösningar som ej kan uppfattas som standard
            Me.Top = HuvudFormulär.MenuStrip1.Bottom + 3
        End If


        ' A stored width below 20 percent or height below 10 percent is raised in the stored data
        ' itself, with a beep, so the minimum persists; for example, WidthProc 15 becomes 20,
        ' which gives 384 pixels on a work area 1920 wide.
        If RegModul.Storlekar.PIDRutaStällbar Then ' Storlekar.bmp finns och variablerna kan ändras
            If RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.WidthProc(RegModul.BasicInfo.VBild) < 20 Then '931fix PIDSetForm
                RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.WidthProc(RegModul.BasicInfo.VBild) = 20 '931fix PIDSetForm
                Beep()
            End If
            If RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.HeightProc(RegModul.BasicInfo.VBild) < 10 Then '931fix PIDSetForm
                RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.HeightProc(RegModul.BasicInfo.VBild) = 10 '931fix PIDSetForm
                Beep()
            End If
            ' utnyttjar WorkArea, primary eller flera stationer
            Me.Width = CInt(RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.WidthProc(RegModul.BasicInfo.VBild) * RegModul.BasicInfo.WorkArea.Width / 100) '931fix PIDSetForm
            Me.Height = CInt(RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.HeightProc(RegModul.BasicInfo.VBild) * RegModul.BasicInfo.WorkArea.Height / 100) '931fix PIDSetForm

        Else ' Storlekar.bmp saknas, använder standardvärden
            ' utnyttjar WorkArea, primary eller flera stationer
            Me.Width = CInt(RegModul.Storlekar.PIDStdBredd * RegModul.BasicInfo.WorkArea.Width / 100) '931fix PIDSetForm
            Me.Height = CInt(RegModul.Storlekar.PIDStdHöjd * RegModul.BasicInfo.WorkArea.Height / 100) '931fix PIDSetForm
        End If

        ' The client rectangle excludes the border and title bar, so the control fractions are
        ' taken of the usable inner area, not of the outer size just set.
        FormulärBredd = Me.ClientRectangle.Width
        FormulärHöjd = Me.ClientRectangle.Height

    End Sub
    ''' <summary>
    ''' Sets captions and visibility from the live regulator and the shared parameter texts. FF_Text
    ''' is made visible only when feedforward is used and on; when it is used but off, FF_Text keeps
    ''' whatever visibility it already had.
    ''' </summary>
    Private Sub PlaceraObjekt()

        If RegModul.Reg.PBandUsed Then
            P_Label.Text = RegModul.Reg.RegParamText.Pband
        Else
            P_Label.Text = RegModul.Reg.RegParamText.Förstärkning
        End If
        If RegModul.Reg.Regulator(RegNr).BiasStatus Then
            I_Label.Text = RegModul.Reg.RegParamText.Bias        ' Bias / Itid
        Else
            I_Label.Text = RegModul.Reg.RegParamText.Itid
        End If

        D_Label.Text = RegModul.Reg.RegParamText.Dtid
        FF_Button.Text = RegModul.Reg.RegParamText.FF
        If RegModul.Reg.Regulator(RegNr).FF_used Then
            FF_Button.Visible = True
            FF_Label.Visible = True
            If RegModul.Reg.Regulator(RegNr).FF_on Then
                FF_Button.Text = RegModul.Reg.RegParamText.FF & "-på"
                FF_Text.Visible = True
            Else
                FF_Button.Text = RegModul.Reg.RegParamText.FF & "-av"
            End If
        Else
            FF_Button.Visible = False
            FF_Text.Visible = False
            FF_Label.Visible = False
        End If

        ' Only DR_status 1 shows the Dir caption; any other value shows Rev. DirButton_Click
        ' switches between 1 and -1.
        If RegModul.Reg.Regulator(RegNr).DR_status = 1 Then
            DirButton.Text = RegModul.Reg.RegParamText.Dir
        Else
            DirButton.Text = RegModul.Reg.RegParamText.Rev
        End If

        If RegModul.Reg.Regulator(RegNr).UseOwnDfilter Then
            MoreButton.Visible = True
        Else
            MoreButton.Visible = False
        End If


    End Sub


    ''' <summary>
    ''' Only stores the index; nothing reads the regulator until Load runs.
    ''' </summary>
    Public Sub New(ByVal I As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        RegNr = I

    End Sub

    ''' <summary>
    ''' Disposes without calling Verkställ, so edits held only in TempRegulator are dropped. Values
    ''' that the key handlers already wrote into the live regulator stay in effect.
    ''' </summary>
    Private Sub CloseKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseKnapp.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Each Placera* method sets the bounds from its fractions times the client size, then gives
    ''' the control a new bold Arial font whose size in points is the height fraction times the
    ''' client height; for example, 0.06 × 201 gives Top = CInt(0.2 × 201) = 40 and a 12.06 point
    ''' font.
    ''' </summary>
    Private Sub PlaceraVerkställKnapp()

        VerkställKnapp.Top = CInt(VerkställKnapp_y * FormulärHöjd)
        VerkställKnapp.Left = CInt(VerkställKnapp_x * FormulärBredd)
        VerkställKnapp.Width = CInt(VerkställKnapp_Bredd * FormulärBredd)
        VerkställKnapp.Height = CInt(VerkställKnapp_höjd * FormulärHöjd)

        Dim a As Single = VerkställKnapp.Font.Height
        VerkställKnapp.Font = New Font("Arial", VerkställKnapp_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraDirButton()

        DirButton.Top = CInt(DirButton_y * FormulärHöjd)
        DirButton.Left = CInt(DirButton_x * FormulärBredd)
        DirButton.Width = CInt(DirButton_Bredd * FormulärBredd)
        DirButton.Height = CInt(DirButton_höjd * FormulärHöjd)

        Dim a As Single = VerkställKnapp.Font.Height
        DirButton.Font = New Font("Arial", DirButton_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraCloseKnapp()

        CloseKnapp.Top = CInt(CloseKnapp_y * FormulärHöjd)
        CloseKnapp.Left = CInt(CloseKnapp_x * FormulärBredd)
        CloseKnapp.Width = CInt(CloseKnapp_Bredd * FormulärBredd)
        CloseKnapp.Height = CInt(CloseKnapp_höjd * FormulärHöjd)
        CloseKnapp.Text = "  Avbryt  "

        Dim a As Single = CloseKnapp.Font.Height
        CloseKnapp.Font = New Font("Arial", CloseKnapp_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraOKKnapp()

        OKKnapp.Top = CInt(OKKnapp_y * FormulärHöjd)
        OKKnapp.Left = CInt(OKKnapp_x * FormulärBredd)
        OKKnapp.Width = CInt(OKKnapp_Bredd * FormulärBredd)
        OKKnapp.Height = CInt(OKKnapp_höjd * FormulärHöjd)
        OKKnapp.Text = "     OK     "

        Dim a As Single = OKKnapp.Font.Height
        OKKnapp.Font = New Font("Arial", OKKnapp_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraP_Label()

        P_Label.Top = CInt(P_Label_y * FormulärHöjd)
        P_Label.Left = CInt(P_Label_x * FormulärBredd)
        P_Label.Width = CInt(P_Label_bredd * FormulärBredd)
        P_Label.Height = CInt(P_Label_höjd * FormulärHöjd)

        Dim a As Single = P_Label.Font.Height
        P_Label.Font = New Font("Arial", P_Label_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraP_Text()

        P_Text.Top = CInt(P_text_y * FormulärHöjd)
        P_Text.Left = CInt(P_text_x * FormulärBredd)
        P_Text.Width = CInt(P_text_bredd * FormulärBredd)
        P_Text.Height = CInt(P_text_höjd * FormulärHöjd)

        Dim a As Single = P_Text.Font.Height
        P_Text.Font = New Font("Arial", P_text_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraI_Label()

        I_Label.Top = CInt(I_Label_y * FormulärHöjd)
        I_Label.Left = CInt(I_Label_x * FormulärBredd)
        I_Label.Width = CInt(I_Label_bredd * FormulärBredd)
        I_Label.Height = CInt(I_Label_höjd * FormulärHöjd)
        ' The caption follows BiasStatus on the live regulator and uses fixed texts, whereas
        ' PlaceraObjekt and I_Label_Click use RegParamText.
        If RegModul.Reg.Regulator(RegNr).BiasStatus Then
            I_Label.Text = "Bias"
        Else
            I_Label.Text = "I"
        End If

        Dim a As Single = I_Label.Font.Height
        I_Label.Font = New Font("Arial", I_Label_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraI_Text()

        I_Text.Top = CInt(I_text_y * FormulärHöjd)
        I_Text.Left = CInt(I_text_x * FormulärBredd)
        I_Text.Width = CInt(I_text_bredd * FormulärBredd)
        I_Text.Height = CInt(I_text_höjd * FormulärHöjd)

        Dim a As Single = I_Text.Font.Height
        I_Text.Font = New Font("Arial", I_text_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraD_Label()

        D_Label.Top = CInt(D_Label_y * FormulärHöjd)
        D_Label.Left = CInt(D_Label_x * FormulärBredd)
        D_Label.Width = CInt(D_Label_bredd * FormulärBredd)
        D_Label.Height = CInt(D_Label_höjd * FormulärHöjd)

        Dim a As Single = D_Label.Font.Height
        D_Label.Font = New Font("Arial", D_Label_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraD_Text()

        D_Text.Top = CInt(D_text_y * FormulärHöjd)
        D_Text.Left = CInt(D_text_x * FormulärBredd)
        D_Text.Width = CInt(D_text_bredd * FormulärBredd)
        D_Text.Height = CInt(D_text_höjd * FormulärHöjd)

        Dim a As Single = D_Text.Font.Height
        D_Text.Font = New Font("Arial", D_text_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraFF_button()

        FF_Button.Top = CInt(FF_Button_y * FormulärHöjd)
        FF_Button.Left = CInt(FF_Button_x * FormulärBredd)
        FF_Button.Width = CInt(FF_Button_Bredd * FormulärBredd)
        FF_Button.Height = CInt(FF_Button_höjd * FormulärHöjd)

        Dim a As Single = FF_Button.Font.Height
        FF_Button.Font = New Font("Arial", FF_Button_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub
    Private Sub PlaceraFF_Text()

        FF_Text.Top = CInt(FF_text_y * FormulärHöjd)
        FF_Text.Left = CInt(FF_text_x * FormulärBredd)
        FF_Text.Width = CInt(FF_text_bredd * FormulärBredd)
        FF_Text.Height = CInt(FF_text_höjd * FormulärHöjd)

        Dim a As Single = FF_Text.Font.Height
        FF_Text.Font = New Font("Arial", FF_text_höjd * FormulärHöjd, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Selecting everything on click lets a typed value replace the old one instead of being
    ''' inserted into it.
    ''' </summary>
    Private Sub P_Text_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_Text.Click
        P_Text.SelectAll()
    End Sub
    ''' <summary>
    ''' Enter is suppressed so that it does not reach the text box. The value is validated into
    ''' TempRegulator, and then only P-band or gain is written to the live regulator at once, before
    ''' Apply. If validation failed, TempRegulator still holds its earlier value, so that earlier
    ''' value is what gets written.
    ''' </summary>
    Private Sub P_Text_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles P_Text.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            PValidate()
            If RegModul.Reg.PBandUsed Then
                RegModul.Reg.Regulator(RegNr).PBand = CSng(Val(TempRegulator.PBand))
            Else
                RegModul.Reg.Regulator(RegNr).Gain = CSng(Val(TempRegulator.Gain))
            End If
        End If
    End Sub
    Private Sub P_Text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_Text.LostFocus
        PValidate()
    End Sub
    ''' <summary>
    ''' Normalises the decimal separator, checks IsNumeric, then converts. P-band must be above
    ''' zero, while gain may be zero, so "0" is accepted as gain but turns the box red as P-band. On
    ''' any failure TempRegulator keeps its previous value.
    ''' </summary>
    Private Sub PValidate()
        Dim TestString As String
        TestString = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(P_Text.Text)

        ' Kontrollerar data
        If IsNumeric(TestString) Then
            Dim Varde As Single
            Varde = Convert.ToSingle(TestString)
            If RegModul.Reg.PBandUsed Then
                If Varde > 0 Then
                    TempRegulator.PBand = Varde
                Else
                    P_Text.BackColor = Color.Red
                End If
            Else ' Använder förstärkning
                If Varde >= 0 Then
                    TempRegulator.Gain = Varde
                Else
                    P_Text.BackColor = Color.Red
                End If
            End If
        Else
            P_Text.BackColor = Color.Red
        End If
    End Sub
    ''' <summary>
    ''' Any edit clears the red mark, so an error stays visible only until the next keystroke.
    ''' </summary>
    Private Sub P_Text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P_Text.TextChanged
        P_Text.BackColor = Color.White
    End Sub


    ''' <summary>
    ''' Str always writes a period and puts a leading space before non-negative numbers, so Itid
    ''' 12.3456 rounds to 12.35, becomes " 12.35" and is then given the local decimal separator. P
    ''' is rounded to 3 decimals and the others to 2. The FF box is filled only when the live
    ''' regulator uses feedforward.
    ''' </summary>
    Private Sub ShowValues()
        If RegModul.Reg.PBandUsed Then
            P_Text.Text = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(CDbl(TempRegulator.PBand), 3)))
        Else ' Har förstärkning
            P_Text.Text = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(CDbl(TempRegulator.Gain), 3)))
        End If

        ' Itid eller Bias ska visas beroende på
        If TempRegulator.BiasStatus Then
            'Regulatorn visas med Bias
            I_Text.Text = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(CDbl(TempRegulator.Bias), 2)))
        Else
            I_Text.Text = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(CDbl(TempRegulator.Itid), 2)))
        End If
        D_Text.Text = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(CDbl(TempRegulator.Dtid), 2)))

        If RegModul.Reg.Regulator(RegNr).FF_used Then
            FF_Text.Text = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(Str(Math.Round(CDbl(TempRegulator.FFGain), 2)))
        End If


    End Sub

    ''' <summary>
    ''' The global counter is increased before it is checked, so once it passes 5 every later press
    ''' shows the message and returns without applying anything.
    ''' </summary>
    Private Sub VerkställKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerkställKnapp.Click
        Dim RecreateDBufferAfterChange As Boolean = False
        RegModul.BasicInfo.DDummyCounter += 1
        If RegModul.BasicInfo.DDummyCounter > 5 Then ' Demoversionstyrning
            MessageBox.Show("Detta är en demoversion av programmet. Du kan ändra börvärde eller PID-inställning max " & Str(5) & " gånger.", Application.ProductName & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' This must be checked before Verkställ, because Verkställ replaces the live regulator
        ' with a clone of TempRegulator. Afterwards the copied NewDBufferSize is moved into
        ' DBufferSize and the buffer is rebuilt.
        If TempRegulator.NewDBufferSize <> RegModul.Reg.Regulator(RegNr).DBufferSize Then
            RecreateDBufferAfterChange = True
        End If

        Verkställ()

        If RecreateDBufferAfterChange Then
            RegModul.Reg.Regulator(RegNr).DBufferSize = RegModul.Reg.Regulator(RegNr).NewDBufferSize
            RegModul.Reg.Regulator(RegNr).CreateDBuffer(True)
        End If

        If TempRegulator.UseOwnDfilter And TempRegulator.Dtid > 0 Then
            MoreButton.Visible = True
        Else
            MoreButton.Visible = False
        End If

        ' Om MF50 används så ska den uppdateras
        If RegModul.BasicInfo.JALVELIN_PC Then 'EXKLUDERAS INLINE
            If Adda_Globals_Module.IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                If RegModul.Arduino.SendPIDToCard Then '930515
                    RegModul.Arduino.ArduinoBGForm.SendPIDValues(RegNr, True, False, False)
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Switches only the working copy between Bias and Itid. ShowValues then refills every box from
    ''' TempRegulator, so text that was typed but not yet validated in any box is replaced.
    ''' </summary>
    Private Sub I_Label_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles I_Label.Click
        ' Byter mellan I-tid och Bias

        TempRegulator.BiasStatus = Not (TempRegulator.BiasStatus)
        If TempRegulator.BiasStatus Then
            I_Label.Text = RegModul.Reg.RegParamText.Bias
        Else
            I_Label.Text = RegModul.Reg.RegParamText.Itid
        End If
        ShowValues()

    End Sub
    Private Sub I_Text_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles I_Text.Click
        I_Text.SelectAll()
    End Sub
    ''' <summary>
    ''' Enter writes Itid, BiasStatus and Bias to the live regulator together, so a Bias/Itid switch
    ''' made with the label also takes effect here, without Apply.
    ''' </summary>
    Private Sub I_Text_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles I_Text.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            IValidate()
            RegModul.Reg.Regulator(RegNr).Itid = TempRegulator.Itid
            RegModul.Reg.Regulator(RegNr).BiasStatus = TempRegulator.BiasStatus
            RegModul.Reg.Regulator(RegNr).Bias = TempRegulator.Bias
        End If
    End Sub
    Private Sub I_Text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles I_Text.LostFocus
        IValidate()
    End Sub
    ''' <summary>
    ''' Bias accepts any number, including zero and negatives, but Itid must be above zero; "-2" is
    ''' stored as a bias yet turns the box red in Itid mode.
    ''' </summary>
    Private Sub IValidate()

        Dim TestString As String
        TestString = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(I_Text.Text)

        ' Kontrollerar data
        If IsNumeric(TestString) Then
            Dim Varde As Single
            Varde = Convert.ToSingle(TestString)
            If TempRegulator.BiasStatus Then
                ' Ändrar bias värde
                TempRegulator.Bias = Varde
            Else
                ' Ändrar Itid värde
                If Varde > 0 Then
                    TempRegulator.Itid = Varde
                Else
                    I_Text.BackColor = Color.Red
                End If
            End If
        Else
            I_Text.BackColor = Color.Red
        End If

    End Sub
    Private Sub I_Text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_Text.TextChanged
        I_Text.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Until this runs, TempRegulator is the placeholder from the field initialiser; all later
    ''' edits go to the object returned here.
    ''' </summary>
    Private Sub SetTempValues()
        TempRegulator = CType(RegModul.BasicMethod.CloneViaSerialization(RegModul.Reg.Regulator(RegNr)), ClassRegulator)
        ' Säkerställer att båda instanserna det egentliga satta regulatorobjektet Reg.Regulator(RegNr)  och temp objektet
        ' TempRegulator  har samma värden när panelen öppnas

    End Sub

    Private Sub D_Text_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles D_Text.Click
        D_Text.SelectAll()
    End Sub
    ''' <summary>
    ''' Enter is suppressed so that it does not reach the text box. The typed value is validated
    ''' into TempRegulator by DValidate, and Dtid is then written to the live regulator at once,
    ''' before Apply.
    ''' </summary>
    Private Sub D_Text_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles D_Text.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            DValidate()
            RegModul.Reg.Regulator(RegNr).Dtid = TempRegulator.Dtid
            If TempRegulator.UseOwnDfilter And TempRegulator.Dtid > 0 Then
                MoreButton.Visible = True
            Else
                MoreButton.Visible = False
            End If
        End If
    End Sub
    Private Sub D_Text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles D_Text.LostFocus
        DValidate()
    End Sub
    ''' <summary>
    ''' Zero is accepted, and a zero Dtid hides the D-filter button in the handlers that check Dtid
    ''' &gt; 0.
    ''' </summary>
    Private Sub DValidate()

        Dim TestString As String
        TestString = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(D_Text.Text)

        ' Kontrollerar data
        If IsNumeric(TestString) Then
            Dim Varde As Single
            Varde = Convert.ToSingle(TestString)
            If Varde >= 0 Then
                TempRegulator.Dtid = Varde
            Else
                D_Text.BackColor = Color.Red
            End If
        Else
            D_Text.BackColor = Color.Red
        End If

    End Sub
    Private Sub D_Text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D_Text.TextChanged
        D_Text.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Switches feedforward only on the working copy; the FF_Text visibility is not changed here.
    ''' </summary>
    Private Sub FF_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FF_Button.Click
        ' Byter från På till Av & vice versa
        TempRegulator.FF_on = Not (TempRegulator.FF_on)
        If TempRegulator.FF_on Then
            FF_Button.Text = RegModul.Reg.RegParamText.FF & "-på"
        Else
            FF_Button.Text = RegModul.Reg.RegParamText.FF & "-av"
        End If
    End Sub
    ''' <summary>
    ''' Stores position and size, applies the working copy and increases the demo counter without
    ''' checking it. The D buffer is rebuilt when DBufferSize, which the D-filter dialog sets
    ''' together with NewDBufferSize, differs from its value at load. Close then runs FormClosing,
    ''' which saves the position again and disposes the form.
    ''' </summary>
    Private Sub OKKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKKnapp.Click
        RegModul.Reg.Regulator(RegNr).PIDAreaPosandSize.StorePIDRutaPosAndSize(RegModul.BasicInfo.VBild) '931fix PIDSetForm
        Verkställ()
        RegModul.BasicInfo.DDummyCounter += 1
        If InitialDBufferSize <> RegModul.Reg.Regulator(RegNr).DBufferSize Then
            RegModul.Reg.Regulator(RegNr).CreateDBuffer(True)
        End If
        ' Om MF50 används så ska den uppdateras
        If RegModul.BasicInfo.JALVELIN_PC Then 'EXKLUDERAS INLINE
            If Adda_Globals_Module.IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                If RegModul.Arduino.SendPIDToCard Then '930515
                    RegModul.Arduino.ArduinoBGForm.SendPIDValues(RegNr, True, False, False)
                End If
            End If
        End If

        Me.Close()
    End Sub
    Private Sub FF_Text_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FF_Text.Click
        FF_Text.SelectAll()
    End Sub
    ''' <summary>
    ''' Enter validates the typed value and copies FFGain, together with the FF on/off state of
    ''' the working copy, to the live regulator.
    ''' </summary>
    Private Sub FF_Text_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FF_Text.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            FFValidate()
            RegModul.Reg.Regulator(RegNr).FFGain = TempRegulator.FFGain
            RegModul.Reg.Regulator(RegNr).FF_on = TempRegulator.FF_on
        End If
    End Sub
    Private Sub FF_Text_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FF_Text.LostFocus
        FFValidate()
    End Sub
    ''' <summary>
    ''' Any number is accepted as feedforward gain, including zero and negatives.
    ''' </summary>
    Private Sub FFValidate()

        Dim TestString As String
        TestString = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(FF_Text.Text)

        ' Kontrollerar data
        If IsNumeric(TestString) Then
            Dim Varde As Single
            Varde = Convert.ToSingle(TestString)
            TempRegulator.FFGain = Varde
        Else
            FF_Text.BackColor = Color.Red
        End If

    End Sub
    Private Sub FF_Text_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FF_Text.TextChanged
        FF_Text.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The live array slot receives a new object cloned from TempRegulator, so the two stay
    ''' separate and later edits on the form do not reach the live regulator without another apply;
    ''' any reference to the replaced object keeps its old values.
    ''' </summary>
    Private Sub Verkställ() '930426

        RegModul.Reg.Regulator(RegNr) = CType(RegModul.BasicMethod.CloneViaSerialization(TempRegulator), ClassRegulator)
        ' Ändrade parametrarna kopieras till regul.obj (serialisering används)

    End Sub

    ''' <summary>
    ''' Any value other than 1 becomes 1, so 0 becomes 1, -1 becomes 1 and 1 becomes -1.
    ''' </summary>
    Private Sub DirButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirButton.Click
        ' Byter Dir <-> Rev

        If TempRegulator.DR_status = 1 Then
            TempRegulator.DR_status = -1
        Else
            TempRegulator.DR_status = 1
        End If
        If TempRegulator.DR_status = 1 Then
            DirButton.Text = RegModul.Reg.RegParamText.Dir
        Else
            DirButton.Text = RegModul.Reg.RegParamText.Rev
        End If

    End Sub

    ''' <summary>
    ''' The modal dialog receives the working copy, not the live regulator, so whatever it writes to
    ''' that object takes effect only through Apply or OK.
    ''' </summary>
    Private Sub MoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreButton.Click
        Dim DFilterForm As New DFilterFormulär(TempRegulator)
        DFilterForm.ShowDialog()
        DFilterForm.Dispose()
    End Sub

End Class
