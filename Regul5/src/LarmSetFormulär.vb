''' <summary>
''' Lets the operator edit the low and high alarm limits of loop ARP, keeping working copies
''' T_Låglarm and T_Höglarm in percent of range (0–100) until Verkställ or OK writes them into
''' Reg.Regulator(ARP). On Load the form is placed and sized from stored percentages of the work
''' area, then every control is laid out as a fraction of the client area, and ResizeEnd repeats
''' that layout. The scrollbars are inverted (Value = 100 - limit), and the text boxes show either
''' percent or engineering units (percent * Slope + Offset), depending on Reg.Procent. Typed values
''' in engineering units are parsed back through the inverse mapping, and the LLarmOK/HLarmOK flags
''' carry their validity to the apply buttons. On closing, position and, when resizable, size are
''' stored back as percentages.
''' </summary>
Public Class LarmSetFormulär
    ''' <summary>
    ''' Client-area size in pixels, captured in PlaceraLarmSetForm and ResizeEnd; every Placera
    ''' method multiplies its fractions by these, so they must be set before PlaceraObjekt runs.
    ''' </summary>
    Dim FormulärBredd As Integer
    Dim FormulärHöjd As Integer
    ''' <summary>
    ''' Layout fractions: x and width scale with FormulärBredd, y and height with FormulärHöjd. For
    ''' example, with a 300×400 client area the OK button gets Left 0.5*300 = 150 and Top 0.53*400 =
    ''' 212. Heights also set the font size.
    ''' </summary>
    Dim VerkställKnapp_x As Single = 0.5
    Dim VerkställKnapp_y As Single = 0.1
    Dim VerkställKnapp_Bredd As Single = 0.05
    Dim VerkställKnapp_höjd As Single = 0.035
    Dim OKKnapp_x As Single = 0.5
    Dim OKKnapp_y As Single = 0.53
    Dim OKKnapp_Bredd As Single = 0.1
    Dim OKKnapp_höjd As Single = 0.035
    Dim CloseKnapp_x As Single = 0.5
    Dim CloseKnapp_y As Single = 0.3
    Dim CloseKnapp_Bredd As Single = 0.1
    Dim CloseKnapp_höjd As Single = 0.035
    Dim LarmVKnapp_x As Single = 0.052
    Dim LarmVKnapp_y As Single = 0.92
    Dim LarmVKnapp_Bredd As Single = 0.4
    Dim LarmVKnapp_höjd As Single = 0.027
    Dim LText_x As Single = 0.1
    Dim HText_x As Single = 0.3
    Dim LHText_y As Single = 0.02
    Dim LHText_bredd As Single = 0.15
    Dim LHText_höjd As Single = 0.024
    Dim LLarmScroll_x As Single = 0.1
    Dim HLarmScroll_x As Single = 0.3
    Dim LHLarmScroll_y As Single = 0.1
    Dim LarmScroll_bredd As Single = 0.15
    Dim LarmScroll_höjd As Single = 0.8
    ''' <summary>
    ''' Working limits in percent of range, read from the regulator when the instance is
    ''' constructed, so ARP must already select the loop before New is called; only Verkställ and OK
    ''' write them back.
    ''' </summary>
    Dim T_Låglarm As Single = Reg.Regulator(ARP).LågLarm
    Dim T_Höglarm As Single = Reg.Regulator(ARP).HögLarm
    ''' <summary>
    ''' Validity of the typed limits, set by the validators; they start True because the initial
    ''' values come straight from the regulator.
    ''' </summary>
    Dim LLarmOK As Boolean = True
    Dim HLarmOK As Boolean = True
    Dim ScrollSmallChange As Single = 0
   
    ''' <summary>
    ''' Stores left and top as percent of the work area for the current view BasicInfo.VBild. For
    ''' example, Left 480 on a 1920-wide area gives 25. Size is stored only when the dialog is
    ''' resizable.
    ''' </summary>
    Private Sub LarmSetForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Här sparas information om storlek och position
        Reg.Regulator(ARP).LarmAreaPosandSize.LeftProc(BasicInfo.VBild) = Me.Left / BasicInfo.WorkArea.Width * 100
        Reg.Regulator(ARP).LarmAreaPosandSize.TopProc(BasicInfo.VBild) = Me.Top / BasicInfo.WorkArea.Height * 100
        If Storlekar.LarminsRutaStällbar Then
            Reg.Regulator(ARP).LarmAreaPosandSize.WidthProc(BasicInfo.VBild) = Me.Width / BasicInfo.WorkArea.Width * 100
            Reg.Regulator(ARP).LarmAreaPosandSize.HeightProc(BasicInfo.VBild) = Me.Height / BasicInfo.WorkArea.Height * 100
        End If
    End Sub

    ''' <summary>
    ''' Placement must run first, because it fills FormulärBredd and FormulärHöjd, which
    ''' PlaceraObjekt uses.
    ''' </summary>
    Private Sub LarmSetForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PlaceraLarmSetForm()
        Me.Text = Reg.Regulator(ARP).KretsNamn & " - Larmnivåer"
        SetScrollmin(ARP)
        PlaceraObjekt()
    End Sub
    ''' <summary>
    ''' Picks the scrollbars' SmallChange: 1 in percent mode, 0 when the engineering span Mmax -
    ''' Mmin is below 10, and 1 otherwise.
    ''' </summary>
    Private Sub SetScrollmin(ByVal arp)

        If Reg.Procent Then
            LLarmScroll.SmallChange = 1
            HLarmScroll.SmallChange = 1
        ElseIf Reg.Regulator(arp).Mmax - Reg.Regulator(arp).Mmin < 10 Then
            LLarmScroll.SmallChange = 0
            HLarmScroll.SmallChange = 0
        Else
            LLarmScroll.SmallChange = 1
            HLarmScroll.SmallChange = 1
        End If
    End Sub
    Private Sub PlaceraObjekt()
        PlaceraVerkställKnapp()
        PlaceraCloseKnapp()
        PlaceraOKKnapp()
        PlaceraLTextBox()
        PlaceraHTextBox()
        PlaceraLBorScroll()
        PlaceraHBorScroll()
        PlaceraLarmVKnapp()
    End Sub

    ''' <summary>
    ''' Inverse of the FormClosing save: a stored LeftProc of 25 on a 1920-wide area gives Left 480.
    ''' A non-resizable dialog gets the standard size from Storlekar instead. The client rectangle
    ''' is read after sizing, so borders and title bar are excluded.
    ''' </summary>
    Private Sub PlaceraLarmSetForm()

        Me.Left = Reg.Regulator(ARP).LarmAreaPosandSize.LeftProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100
        Me.Top = Reg.Regulator(ARP).LarmAreaPosandSize.TopProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100
        If Storlekar.LarminsRutaStällbar Then
            Me.Width = Reg.Regulator(ARP).LarmAreaPosandSize.WidthProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100
            Me.Height = Reg.Regulator(ARP).LarmAreaPosandSize.HeightProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100
        Else
            Me.Width = Storlekar.LarmInsStdBredd * BasicInfo.WorkArea.Width / 100
            Me.Height = Storlekar.LarmInsStdHöjd * BasicInfo.WorkArea.Height / 100
        End If
        FormulärBredd = Me.ClientRectangle.Width
        FormulärHöjd = Me.ClientRectangle.Height
    End Sub
    ''' <summary>
    ''' The font size is given in points but equals the button height in pixels, so a 400-pixel
    ''' client area gives 0.035*400 = 14-point bold Arial.
    ''' </summary>
    Private Sub PlaceraVerkställKnapp()
        Dim temp As Single
        VerkställKnapp.Top = VerkställKnapp_y * FormulärHöjd
        VerkställKnapp.Left = VerkställKnapp_x * FormulärBredd
        VerkställKnapp.Width = VerkställKnapp_Bredd * FormulärBredd
        VerkställKnapp.Height = VerkställKnapp_höjd * FormulärHöjd

        temp = VerkställKnapp.Font.Height
        VerkställKnapp.Font = New Font("Arial", VerkställKnapp_höjd * FormulärHöjd, FontStyle.Bold)
    End Sub
    Private Sub PlaceraCloseKnapp()
        Dim temp As Single
        CloseKnapp.Top = CloseKnapp_y * FormulärHöjd
        CloseKnapp.Left = CloseKnapp_x * FormulärBredd
        CloseKnapp.Width = CloseKnapp_Bredd * FormulärBredd
        CloseKnapp.Height = CloseKnapp_höjd * FormulärHöjd
        CloseKnapp.Text = "  Avbryt  "
        temp = CloseKnapp.Font.Height
        CloseKnapp.Font = New Font("Arial", CloseKnapp_höjd * FormulärHöjd, FontStyle.Bold)
    End Sub
    Private Sub PlaceraOKKnapp()
        Dim temp As Single
        OKKnapp.Top = OKKnapp_y * FormulärHöjd
        OKKnapp.Left = OKKnapp_x * FormulärBredd
        OKKnapp.Width = OKKnapp_Bredd * FormulärBredd
        OKKnapp.Height = OKKnapp_höjd * FormulärHöjd
        OKKnapp.Text = "     OK     "
        temp = OKKnapp.Font.Height
        OKKnapp.Font = New Font("Arial", OKKnapp_höjd * FormulärHöjd, FontStyle.Bold)
    End Sub
    ''' <summary>
    ''' The button label reflects LarmFnuttOn at the time of layout; the click handler keeps it in
    ''' step afterwards.
    ''' </summary>
    Private Sub PlaceraLarmVKnapp()
        Dim temp As Single
        Dim LarmVOn As Boolean
        LarmVOn = Reg.Regulator(ARP).LarmFnuttOn
        LarmVisningButton.Top = LarmVKnapp_y * FormulärHöjd
        LarmVisningButton.Left = LarmVKnapp_x * FormulärBredd
        LarmVisningButton.Width = LarmVKnapp_Bredd * FormulärBredd
        LarmVisningButton.Height = LarmVKnapp_höjd * FormulärHöjd
        If LarmVOn Then
            LarmVisningButton.Text = "LarmVisning är PÅ"
        Else
            LarmVisningButton.Text = "LarmVisning är AV"
        End If
        temp = LarmVisningButton.Font.Height
        LarmVisningButton.Font = New Font("Arial", LarmVKnapp_höjd * FormulärHöjd, FontStyle.Bold)
    End Sub
    ''' <summary>
    ''' In percent mode the working value is shown as is. Otherwise it is converted to engineering
    ''' units: 20% with Slope 1.5 and Offset 10 shows 40.
    ''' </summary>
    Private Sub PlaceraLTextBox()
        LText.Top = LHText_y * FormulärHöjd
        LText.Left = LText_x * FormulärBredd
        LText.Width = LHText_bredd * FormulärBredd
        LText.Height = LHText_höjd * FormulärHöjd
        If Reg.Procent Then
            LText.Text = RegForm(ARP).FixaLarmText(T_Låglarm, ARP)
        Else
            LText.Text = RegForm(ARP).FixaLarmText(T_Låglarm * Reg.Regulator(ARP).Slope + Reg.Regulator(ARP).Offset, ARP)
        End If

        Dim sft As Single
        sft = LText.Font.Height
        LText.Font = New Font("Arial", LHText_höjd * FormulärHöjd, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Same as the low text box, for the high limit. Assigning HText.Text here raises
    ''' HText_TextChanged, which parses the formatted text back into T_Höglarm.
    ''' </summary>
    Private Sub PlaceraHTextBox()
        HText.Top = LHText_y * FormulärHöjd
        HText.Left = HText_x * FormulärBredd
        HText.Width = LHText_bredd * FormulärBredd
        HText.Height = LHText_höjd * FormulärHöjd
        If Reg.Procent Then
            HText.Text = RegForm(ARP).FixaLarmText(T_Höglarm, ARP)
        Else
            HText.Text = RegForm(ARP).FixaLarmText(T_Höglarm * Reg.Regulator(ARP).Slope + Reg.Regulator(ARP).Offset, ARP)
        End If

        Dim sft As Single
        sft = HText.Font.Height
        HText.Font = New Font("Arial", LHText_höjd * FormulärHöjd, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Value = 100 - limit puts higher limits nearer the top; a 20% limit gives Value 80. The
    ''' Single result is rounded to Integer on assignment. LargeChange 1 from the designer lets the
    ''' thumb reach Value 100, which is limit 0, on the default 0–100 scale.
    ''' </summary>
    Private Sub PlaceraLBorScroll()
        LLarmScroll.Top = LHLarmScroll_y * FormulärHöjd
        LLarmScroll.Left = LLarmScroll_x * FormulärBredd
        LLarmScroll.Width = LarmScroll_bredd * FormulärBredd
        LLarmScroll.Height = LarmScroll_höjd * FormulärHöjd

        LLarmScroll.Value = 100 - T_Låglarm

    End Sub
    Private Sub PlaceraHBorScroll()
        HLarmScroll.Top = LHLarmScroll_y * FormulärHöjd
        HLarmScroll.Left = HLarmScroll_x * FormulärBredd
        HLarmScroll.Width = LarmScroll_bredd * FormulärBredd
        HLarmScroll.Height = LarmScroll_höjd * FormulärHöjd

        HLarmScroll.Value = 100 - T_Höglarm

    End Sub

  
    ''' <summary>
    ''' The field initializers that read Reg.Regulator(ARP) run as part of this constructor, before
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New(ByVal I As Integer)

        ' This call is required by the Windows Form Designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Re-reads the client size and relays out everything. This also rewrites both text boxes from
    ''' the working values, so text that has not been validated is replaced.
    ''' </summary>
    Private Sub LarmSetForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        FormulärBredd = Me.ClientRectangle.Width
        FormulärHöjd = Me.ClientRectangle.Height
        PlaceraObjekt()
    End Sub

    ''' <summary>
    ''' Closes without writing anything to the regulator; the working values are discarded.
    ''' </summary>
    Private Sub CloseKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseKnapp.Click
        Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Converts the inverted Value back to percent and clamps low to at most high with a beep. For
    ''' example, with high 60, dragging low to 70 sets T_Låglarm to 60.
    ''' </summary>
    Private Sub LLarmScroll_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles LLarmScroll.Scroll
        T_Låglarm = 100 - LLarmScroll.Value
        If T_Låglarm > T_Höglarm Then
            T_Låglarm = T_Höglarm
            Beep()
        End If


        If Reg.Procent Then
            LText.Text = RegForm(ARP).FixaLarmText(T_Låglarm, ARP)
        Else
            LText.Text = RegForm(ARP).FixaLarmText(T_Låglarm * Reg.Regulator(ARP).Slope + Reg.Regulator(ARP).Offset, ARP)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the low handler: high is clamped to be no lower than the current low.
    ''' </summary>
    Private Sub HLarmScroll_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HLarmScroll.Scroll
        T_Höglarm = 100 - HLarmScroll.Value
        If T_Höglarm < T_Låglarm Then
            T_Höglarm = T_Låglarm
            Beep()
        End If

        If Reg.Procent Then
            HText.Text = RegForm(ARP).FixaLarmText(T_Höglarm, ARP)
        Else
            HText.Text = RegForm(ARP).FixaLarmText(T_Höglarm * Reg.Regulator(ARP).Slope + Reg.Regulator(ARP).Offset, ARP)
        End If
    End Sub

''' <summary>
''' Enter validates immediately instead of waiting for focus loss; SuppressKeyPress keeps the key
''' from reaching the text box.
''' </summary>
Private Sub LText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LText.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Validate_LText()
        End If
    End Sub
    ''' <summary>
    ''' Normalizes the decimal separator, clears any red background left by a failed apply, then,
    ''' outside percent mode, inverts the engineering mapping: 40 with Offset 10 and Slope 1.5 gives
    ''' (40-10)/1.5 = 20%.
    ''' Only results in 0–100 inclusive and not above the working high limit are accepted, as the
    ''' scrollbars keep low at most high; anything else, or non-numeric text, sets LLarmOK False so
    ''' the apply buttons mark it red.
    ''' </summary>
    Private Sub Validate_LText()
        Dim temp As String
        Dim slope As Single
        Dim Offset As Single
        slope = Reg.Regulator(ARP).Slope
        Offset = Reg.Regulator(ARP).Offset
        temp = BasicMethod.ConvertToCorrectDecimalSeparator(LText.Text)
        LText.BackColor = Color.White
        If IsNumeric(temp) Then
            Dim RefIn As Single = CDbl(temp)
            Dim MätV As Single = If(Reg.Procent, RefIn, (RefIn - Offset) / slope)
            If MätV >= 0 And MätV <= 100 And MätV <= T_Höglarm Then
                T_Låglarm = MätV
                LLarmOK = True
                LLarmScroll.Value = 100 - T_Låglarm
            Else
                LLarmOK = False
            End If
        Else
            LLarmOK = False
        End If
    End Sub
    ''' <summary>
    ''' Same parsing and 0–100 check as Validate_LText, for the high limit and HLarmOK; a high
    ''' limit below the working low limit is refused.
    ''' </summary>
    Private Sub Validate_HText()
        Dim temp As String
        Dim slope As Single
        Dim Offset As Single
        slope = Reg.Regulator(ARP).Slope
        Offset = Reg.Regulator(ARP).Offset
        temp = BasicMethod.ConvertToCorrectDecimalSeparator(HText.Text)
        HText.BackColor = Color.White
        If IsNumeric(temp) Then
            Dim RefIn As Single = CDbl(temp)
            Dim MätV As Single = If(Reg.Procent, RefIn, (RefIn - Offset) / slope)
            If MätV >= 0 And MätV <= 100 And MätV >= T_Låglarm Then
                T_Höglarm = MätV
                HLarmOK = True
                HLarmScroll.Value = 100 - T_Höglarm
            Else
                HLarmOK = False
            End If
        Else
            HLarmOK = False
        End If
    End Sub

    ''' <summary>
    ''' Validating on focus loss means tabbing or clicking away commits the typed low limit to the
    ''' working value and scrollbar.
    ''' </summary>
    Private Sub LText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LText.LostFocus
        Validate_LText()
    End Sub

    Private Sub LText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LText.TextChanged

    End Sub

    Private Sub HText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles HText.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Validate_HText()
        End If
    End Sub

    Private Sub HText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles HText.LostFocus
        Validate_HText()
    End Sub

    ''' <summary>
    ''' Runs on every edit, including text set by code, and parses the text as Validate_HText does
    ''' (decimal separator normalized, then CDbl), so a comma decimal or the text PlaceraHTextBox
    ''' wrote maps back to the same limit. A partial entry moves T_Höglarm and the scrollbar while
    ''' the operator is typing, until the whole entry replaces it.
    ''' </summary>
    Private Sub HText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HText.TextChanged
        Dim slope As Single
        Dim Offset As Single
        slope = Reg.Regulator(ARP).Slope
        Offset = Reg.Regulator(ARP).Offset
        Dim temp As String = BasicMethod.ConvertToCorrectDecimalSeparator(HText.Text)
        LText.BackColor = Color.White
        If IsNumeric(temp) Then
            Dim RefIn As Single = CDbl(temp)
            Dim MätV As Single = If(Reg.Procent, RefIn, (RefIn - Offset) / slope)
            If MätV >= 0 And MätV <= 100 Then
                T_Höglarm = MätV
                HLarmOK = True
                HLarmScroll.Value = 100 - T_Höglarm
            Else
                HLarmOK = False
            End If
        Else
            HLarmOK = False
        End If
    End Sub
    ''' <summary>
    ''' Each limit is applied on its own: a valid one is written to the regulator and its scrollbar
    ''' resynced, while an invalid one is painted red with a beep. The markers on the main form are
    ''' refreshed only when they are switched on.
    ''' </summary>
    Private Sub VerkställKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerkställKnapp.Click
        If LLarmOK Then
            Reg.Regulator(ARP).LågLarm = T_Låglarm
            LLarmScroll.Value = 100 - T_Låglarm
            If Reg.Regulator(ARP).LarmFnuttOn Then
                RegForm(ARP).UppDateraLarm()
            End If
        Else
            LText.BackColor = Color.Red
            Beep()
        End If
        If HLarmOK Then
            Reg.Regulator(ARP).HögLarm = T_Höglarm
            HLarmScroll.Value = 100 - T_Höglarm
            If Reg.Regulator(ARP).LarmFnuttOn Then
                RegForm(ARP).UppDateraLarm()
            End If
        Else
            HText.BackColor = Color.Red
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' When both limits are valid, both are written and the dialog closes. Otherwise whichever
    ''' limit is valid is still written, the invalid one is marked red, and the dialog stays open
    ''' for correction.
    ''' </summary>
    Private Sub OKKnapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKKnapp.Click
        If LLarmOK And HLarmOK Then
            Reg.Regulator(ARP).LågLarm = T_Låglarm
            Reg.Regulator(ARP).HögLarm = T_Höglarm
            HLarmScroll.Value = 100 - T_Höglarm
            If Reg.Regulator(ARP).LarmFnuttOn Then
                RegForm(ARP).UppDateraLarm()
            End If
            Close()
            Dispose()
        Else
            If LLarmOK Then
                Reg.Regulator(ARP).LågLarm = T_Låglarm
                LLarmScroll.Value = 100 - T_Låglarm
                If Reg.Regulator(ARP).LarmFnuttOn Then
                    RegForm(ARP).UppDateraLarm()
                End If
            Else
                LText.BackColor = Color.Red
                Beep()
            End If
            If HLarmOK Then
                Reg.Regulator(ARP).HögLarm = T_Höglarm
                HLarmScroll.Value = 100 - T_Höglarm
                If Reg.Regulator(ARP).LarmFnuttOn Then
                    RegForm(ARP).UppDateraLarm()
                End If
            Else
                HText.BackColor = Color.Red
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the marker flag. When switching on, the picture boxes are positioned and updated
    ''' before they are made visible; switching off only hides them.
    ''' </summary>
    Private Sub LarmVisningButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmVisningButton.Click
        Reg.Regulator(ARP).LarmFnuttOn = Not Reg.Regulator(ARP).LarmFnuttOn
        Select Case Reg.Regulator(ARP).LarmFnuttOn
            Case True
                LarmVisningButton.Text = "LarmVisning är PÅ"
                RegForm(ARP).PlaceraLarmPictureBoxar()
                RegForm(ARP).UppDateraLarm()
                RegForm(ARP).LLarmPictureBox.Visible = True
                RegForm(ARP).HLarmPictureBox.Visible = True
            Case False
                LarmVisningButton.Text = "LarmVisning är AV"
                RegForm(ARP).LLarmPictureBox.Visible = False
                RegForm(ARP).HLarmPictureBox.Visible = False
        End Select
    End Sub


End Class
