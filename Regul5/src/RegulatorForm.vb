Option Explicit On

Partial Public Class RegulatorFormulär
    ''' <summary>
    ''' Shared by RitaSkalor and RitaSkala: each drawing call creates it with CreateGraphics and
    ''' disposes it at the end of its drawing work, so it does not keep a surface from one call to
    ''' the next.
    ''' </summary>
    Dim formGraphics As System.Drawing.Graphics
    ''' <summary>
    ''' Set True once a drawing pass has finished. DragOver and RitaRegObjekt clear it, and Paint
    ''' redraws the scales only while it is False and the regulator is Placerad.
    ''' </summary>
    Public SkalorRitade As Boolean = False
    ''' <summary>
    ''' Layout constants are fractions of the regulator's inner area. The x and bredd values are
    ''' multiplied by GetRegRutaInnerWidthInPix and the y and hojd values by
    ''' GetRegRutaInnerHeightInPix, so every control scales with the panel. With an inner width of
    ''' 300 and a height of 400, Maknapp_x 0.8 and Maknapp_y 0.8 put MA_Knapp at Left 240 and Top
    ''' 320.
    ''' </summary>
    Private Maknapp_x As Single = 0.8
    Private Maknapp_y As Single = 0.8
    Private Mabredd As Single = 0.15
    Private Mahojd As Single = 0.04
    Private Leknapp_x As Single = 0.6
    Private Leknapp_y As Single = 0.8
    Private Lebredd As Single = 0.15
    Private Lehojd As Single = 0.04
    ''' <summary>
    ''' The Bör button starts at 52% of the width, while bor_label_x puts BOR_Label at 70%. At width
    ''' 300 the button spans 156 to 219, which reaches past the label's 210, so PlaceraBOR_Knapp
    ''' pushes the value labels to the right.
    ''' </summary>
    Private Bör_knapp_x As Single = 0.52
    Private Bör_knapp_y As Single = 0.2
    Private Bör_bredd As Single = 0.21
    Private Bör_hojd As Single = 0.04
    Private bor_label_x As Single = 0.7
    Private bor_label_y As Single = 0.2
    Private bor_label_bredd As Single = 0.23
    Private bor_label_hojd As Single = 0.04
    Private Ut_knapp_x As Single = 0.52
    Private Ut_knapp_y As Single = 0.49
    Private Ut_bredd As Single = 0.21
    Private Ut_hojd As Single = 0.04
    Private ut_label_x As Single = 0.7
    Private ut_label_y As Single = 0.5
    Private ut_label_bredd As Single = 0.23
    Private ut_label_hojd As Single = 0.04
    Private arv_label_x As Single = 0.7
    Private arv_label_y As Single = 0.35
    Private arv_label_bredd As Single = 0.23
    Private arv_label_hojd As Single = 0.04
    Private Mo_label_x As Single = 0.6
    Private Mo_label_y As Single = 0.01
    Private Mo_label_bredd As Single = 0.3
    Private Mo_label_hojd As Single = 0.03
    Private Met_label_x As Single = 0.61
    Private Met_label_y As Single = 0.08
    Private Met_label_bredd As Single = 0.3
    Private Met_label_hojd As Single = 0.03
    Private Bor_text_x As Single = 0.6
    Private Bor_text_y As Single = 0.2
    Private Arv_text_x As Single = 0.6
    Private Arv_text_y As Single = 0.35
    Private Uts_text_x As Single = 0.38
    Private Uts_text_y As Single = 0.02
    Private Br_text_x As Single = 0.01
    Private Br_text_y As Single = 0.02
    ''' <summary>
    ''' Är_text_x and Är_text_y position ÄR_Label in Placera_ÄR_Label. CentreraÄrLabel later
    ''' replaces its Left.
    ''' </summary>
    Private Är_text_x As Single = 0.55
    Private Är_text_y As Single = 0.35
    Private E_text_x As Single = 0.24
    Private E_text_y As Single = 0.02
    Private Ut_text_x As Single = 0.54
    Private Ut_text_y As Single = 0.02
    Private larm_bredd = 0.03
    ''' <summary>
    ''' Scale geometry read by BeräknaSkalor. STBOTT sets the bar bottom and STHÖJD the scale span
    ''' as fractions of the inner height. The STXPOS values set each scale's x as fractions of the
    ''' inner width, and FNBREDD sets the tick length from the inner height.
    ''' </summary>
    Private STHÖJD As Single = 0.86
    Private STBOTT As Single = 0.96
    Private STXPOSB As Single = 0.051
    Private STXPOSA As Single = 0.16
    Private STXPOSE As Single = 0.28
    Private STXPOSU As Single = 0.42
    Private FNBREDD As Single = 0.02
    Private StapelBredd As Single = 0.05
    ''' <summary>
    ''' Position and font height of the four scale captions, used by the Placera...SkalLabel
    ''' methods.
    ''' </summary>
    Private BTLXPOS As Single = 0.01
    Private BTLYPOS As Single = 0.01
    Private BTLHeight As Single = 0.03
    Private ÄTLXPOS As Single = 0.1
    Private ETLXPOS As Single = 0.23
    Private UTLXPOS As Single = 0.36
    ''' <summary>
    ''' SkalPoint, PixelCounter and ScreenSkalPoint are shared by two methods. RitaSkala picks one
    ''' end of a scale line and converts it to screen coordinates. PixelTimer_Tick samples that
    ''' screen pixel to detect that the drawn lines were wiped.
    ''' </summary>
    Public SkalPoint As Point
    Public PixelCounter As Integer
    Public ScreenSkalPoint As Point
    ''' <summary>
    ''' Gates all direct drawing: RitaSkalor and RitaSkala return at once while it is False.
    ''' Activated and Shown set it, and VisibleChanged follows the form's Visible.
    ''' </summary>
    Private IsShown As Boolean = False

    ''' <summary>
    ''' Win32 SystemParametersInfo imported with ANSI marshalling. lpvParam is passed by reference,
    ''' so the call can write an integer result back.
    ''' </summary>
    Private Declare Ansi Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByRef lpvParam As Integer, ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' Activation stores this panel's number in ARP and redraws the scales. Lines drawn with
    ''' CreateGraphics are not kept by Windows Forms, so anything that covered the form may have
    ''' erased them.
    ''' </summary>
    Private Sub RegulatorForm_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ARP = CInt(Me.Tag)
        IsShown = True
        RitaSkalor()
    End Sub

    ''' <summary>
    ''' A click also puts this panel's number in ARP and repaints the scale lines.
    ''' </summary>
    Private Sub RegulatorForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        ARP = CInt(Me.Tag)
        RitaSkalor()
    End Sub

    Private Sub RegulatorForm_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        Dim Nyttbild As Integer
        ' Tag is compared late-bound here, but the lookup uses ARP, which Activated and Click fill
        ' from Tag. Only a positive BildKoppling for the current picture leads to BytBild, which
        ' switches from the current picture to that number.
        If Me.Tag > 0 Then
            If Reg.Regulator(ARP).BildKoppling(BasicInfo.VBild) > 0 Then
                Nyttbild = Reg.Regulator(ARP).BildKoppling(BasicInfo.VBild)
                Call HuvudFormulär.BytBild(BasicInfo.VBild, Nyttbild)
            End If
        End If
        ' Runs whether or not the picture was switched.
        Call UpdateMenuToolstripCheckmarks()
    End Sub

    Private Sub RegulatorFormulär_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' Forces the next Paint to redraw the scales, since a drag over the form can paint over
        ' the directly drawn lines.
        SkalorRitade = False
    End Sub

    Private Sub RegulatorFormulär_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Redraws the scale lines whenever the form gains focus.
        Call RitaSkalor()
    End Sub

    Private Sub RegulatorForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only the K key is handled, and it only beeps.
        If e.KeyCode = System.Windows.Forms.Keys.K Then Call Beep()
    End Sub

    Private Sub RegulatorForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting the form's BackColor here gives the child controls the same background color.
        Me.BackColor = Reg.RegRutEgenskaper.Bg_farg       'Gör så att rutan och dess barnkomponeneter har samma bakgrundsfärg (vid import kan det bli annorlunda)
        Me.ÄR_Label.Text = "Är"
        ' The period of the control-loop timer comes from the regulator and is written back to
        ' RegtimerControlledTime, so both sides use the same tick time. Tag must already hold a
        ' valid regulator number, which New guarantees.
        Me.RegTimer.Interval = Reg.Regulator(CInt(Me.Tag)).GetRegleringUpdateInterval
        ' PixelTimer re-checks the scale pixel every three seconds. The designer sets the same
        ' value.
        Me.PixelTimer.Interval = 3000
        Reg.Regulator(CInt(Me.Tag)).RegtimerControlledTime = Me.RegTimer.Interval
        ' The tooltips describe the double-click actions on ARV_Label and UT_Label and the
        ' right-click and double-click actions on the form body, all handled below.
        ToolTip1.SetToolTip(Me.ARV_Label, "Dubbelklicka för information")
        ToolTip1.SetToolTip(Me.UT_Label, "Dubbelklicka för att öppna fönster för utsignalsbegränsningar")
        ToolTip1.SetToolTip(Me, "Högerklicka för att öppna fönster för PID-inställning. Dubbelklicka för att byta bild.")
    End Sub

    ''' <summary>
    ''' Rebuilds the whole panel: colors, caption texts, visibility and position of every control,
    ''' bar heights, alarm marks, and finally the scale geometry and lines. It exits while Tag is
    ''' Nothing, which is the case before New assigns it.
    ''' </summary>
    Public Sub RitaRegObjekt(ByVal Force)
        If IsNothing(Me.Tag) Then Exit Sub
        ' If assigning the configured background throws, the main form's color is stored in
        ' Bg_farg instead. Later calls and the blink color in UppdateraÄrvärdeStapelFärg then get
        ' a usable value.
        Try
            Me.BackColor = Reg.RegRutEgenskaper.Bg_farg       'Gör så att rutan och dess barnkomponeneter har samma bakgrundsfärg (vid import kan det bli annorlunda)
        Catch
            Reg.RegRutEgenskaper.Bg_farg = HuvudFormulär.BackColor
        End Try
        Bör_skal_label.BackColor = Color.Transparent
        ' RegTyp 3 labels the first scale "Kv"; every other type labels it "Br".
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 3 Then      'Om Kvot-reglering
            Bör_skal_label.Text = "Kv"
        Else
            Bör_skal_label.Text = "Br"
        End If
        Är_skal_label.BackColor = Color.Transparent
        Är_skal_label.Text = "Är"
        Ext_skal_label.BackColor = Color.Transparent
        Ext_skal_label.Text = "E"
        Ut_skal_label.BackColor = Color.Transparent
        Ut_skal_label.Text = "Ut"
        MO_Label.BackColor = Color.Transparent
        MO_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
        MET_Label.BackColor = Color.Transparent
        MET_Label.ForeColor = Reg.RegRutEgenskaper.Meto_farg
        BOR_Label.BackColor = Color.Transparent
        BOR_Label.ForeColor = Reg.RegRutEgenskaper.Bor_farg
        ARV_Label.BackColor = Color.Transparent
        ARV_Label.ForeColor = Reg.RegRutEgenskaper.Arv_farg
        UT_Label.BackColor = Color.Transparent
        UT_Label.ForeColor = Reg.RegRutEgenskaper.Uts_farg
        Call Me.Show_MA_status()
        ' With LE_Status True, the set-value bar takes the external color and the external marker
        ' takes the set-value color. This is the same swap ShowLEstatus applies.
        If Reg.Regulator(CInt(Me.Tag)).LE_Status Then
            Me.BorPictureBox.BackColor = Reg.RegRutEgenskaper.Ext_farg
            Me.ExtPictureBox.BackColor = Reg.RegRutEgenskaper.Bor_farg
        Else
            Me.BorPictureBox.BackColor = Reg.RegRutEgenskaper.Bor_farg
            Me.ExtPictureBox.BackColor = Reg.RegRutEgenskaper.Ext_farg
        End If
        ' The alarm state decides the color of the process-value bar before any positions are
        ' computed.
        Me.UppdateraÄrvärdeStapelFärg()
        Me.HLarmPictureBox.BackColor = Reg.RegRutEgenskaper.Larm_farg
        Me.LLarmPictureBox.BackColor = Reg.RegRutEgenskaper.Larm_farg
        Me.UtPictureBox.BackColor = Reg.RegRutEgenskaper.Uts_farg

        ' PlaceraRegObjekt must run before the centering calls. CentreraMetLabel reads the
        ' MO_Label and MET_Label widths after their fonts are set, and CentreraÄrLabel reads the
        ' Bör_knapp position set there.
        Call Me.PlaceraRegObjekt()
        ' Clearing the flag lets a Paint that arrives during the rebuild redraw the scales.
        SkalorRitade = False
        CentreraMetLabel()
        Call Me.CentreraÄrLabel()
        ' The Uppdatera calls size each bar from the Stapel values currently stored in the
        ' regulator.
        Call Me.UppDateraBor()
        Call Me.UppDateraÄr()
        Call Me.UppDateraUt()
        Call Me.UppDateraExt()
        Call Me.UppDateraLarm()
        ' Recomputes positions and tick coordinates for the current panel size and marks
        ' SkalorBeräknade, so the RitaSkalor call that follows draws with the new geometry.
        Call BeräknaSkalor()            'Xpos och Skala höjd tillstånd anpassas efter regulatorposition
        Me.RitaSkalor()
    End Sub

    ''' <summary>
    ''' Erases everything drawn directly on the form by clearing it to the background color, then
    ''' draws the scale lines for this RegTyp. Type 1 draws only the Arv scale and type 3 only the
    ''' Bör scale. Type 2 draws Bör, Arv and Ut, plus Ext when Lext is set, and type 4 draws all
    ''' four. Child controls are separate windows, so the clear does not touch them.
    ''' </summary>
    Public Sub RitaSkalor()
        If Not IsShown Then Exit Sub
        formGraphics = Me.CreateGraphics()
        Call formGraphics.Clear(Me.BackColor)
        formGraphics.Dispose()
        ' The geometry is computed on first use, since RitaSkala returns without drawing while
        ' SkalorBeräknade is False.
        If Not Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade Then
            Call Me.BeräknaSkalor()
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 3 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then RitaSkala(1)
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 1 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then RitaSkala(2)
        If (Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 And Reg.Regulator(CInt(Me.Tag)).Lext) Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then RitaSkala(3)
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then RitaSkala(4)
        SkalorRitade = True
    End Sub

    ''' <summary>
    ''' Shows, hides and positions every control to match the regulator's RegTyp, but only while the
    ''' regulator is Synlig in the current picture; otherwise nothing changes. The visibility rules
    ''' match the scales drawn in RitaSkalor, and LE_Knapp and ExtPictureBox also require Lext.
    ''' </summary>
    Public Sub PlaceraRegObjekt()
        If Not Reg.Regulator(CInt(Me.Tag)).Synlig(BasicInfo.VBild) Then Exit Sub

        ' Any RegTyp above zero shows MO_Label and MET_Label.
        If Reg.Regulator(CInt(Me.Tag)).RegTyp > 0 Then   'Om analog regulator
            Call PlaceraMO_Label()
            Call PlaceraMET_Label()
            Me.MO_Label.Visible = True
            Me.MET_Label.Visible = True
        Else
            Me.MO_Label.Visible = False
            Me.MET_Label.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 3 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call PlaceraBOR_Label()
            Me.BOR_Label.Visible = True
        Else
            Me.BOR_Label.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 1 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call PlaceraARV_Label()
            Me.ARV_Label.Visible = True
        Else
            Me.ARV_Label.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 1 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call Placera_ÄR_Label()
            Me.ÄR_Label.Visible = True
        Else
            Me.ÄR_Label.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call Placera_UT_Label()
            Me.UT_Label.Visible = True
        Else
            Me.UT_Label.Visible = False
        End If
        ' PlaceraBOR_Knapp runs after the three value labels have been placed, so its overlap
        ' check can move them to the right of the button.
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 3 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then 'Om analog regulator
            Call PlaceraBOR_Knapp()
            Me.Bör_knapp.Visible = True
        Else
            Me.Bör_knapp.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call PlaceraUT_Knapp()
            Me.UT_Knapp.Visible = True
        Else
            Me.UT_Knapp.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call PlaceraMA_Knapp()
            Me.MA_Knapp.Visible = True
        Else
            Me.MA_Knapp.Visible = False
        End If
        If (Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4) And Reg.Regulator(CInt(Me.Tag)).Lext Then    'Om analog regulator
            Call PlaceraLE_Knapp()
            Me.LE_Knapp.Visible = True
        Else
            Me.LE_Knapp.Visible = False
        End If
        ' Each scale caption is placed after its line is drawn. The lines on screen at the end
        ' come from the final RitaSkalor call, which clears the form before drawing.
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 3 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call RitaSkala(1)
            Call PlaceraBörSkalLabel()
            Me.Bör_skal_label.Visible = True
        Else
            Me.Bör_skal_label.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 1 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call RitaSkala(2)
            Call PlaceraÄrSkalLabel()
            Me.Är_skal_label.Visible = True
        Else
            Me.Är_skal_label.Visible = False
        End If
        If (Reg.Regulator(CInt(Me.Tag)).Lext And Reg.Regulator(CInt(Me.Tag)).RegTyp = 2) Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then       'Om katalogregulator med  även E
            Call RitaSkala(3)
            Call PlaceraExtSkalLabel()
            Me.Ext_skal_label.Visible = True
        Else
            Me.Ext_skal_label.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Call RitaSkala(4)
            Call PlaceraUtSkalLabel()
            Me.Ut_skal_label.Visible = True
        Else
            Me.Ut_skal_label.Visible = False
        End If
        ' Bars are positioned from the stored scale geometry, so that geometry is computed first
        ' whenever SkalorBeräknade is False.
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 3 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then     'Om analog regulator med BÖR
            Call RitaSkala(4)
            If Not Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade Then
                Call Me.BeräknaSkalor()
            End If
            Call PlaceraBorPictureBox()
            Me.BorPictureBox.Visible = True
        Else
            Me.BorPictureBox.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 1 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then       'Om analog regulator med ÄR
            Call RitaSkala(4)
            If Not Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade Then
                Call Me.BeräknaSkalor()
            End If
            Call PlaceraArvPictureBox()
            Me.ArvPictureBox.Visible = True
        Else
            Me.ArvPictureBox.Visible = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then       'Om analog regulator med UT
            Call RitaSkala(4)
            If Not Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade Then
                Call Me.BeräknaSkalor()
            End If
            Call PlaceraUtPictureBox()
            Me.UtPictureBox.Visible = True
        Else
            Me.UtPictureBox.Visible = False
        End If
        If (Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4) And Reg.Regulator(CInt(Me.Tag)).Lext Then        'Om analog regulator med Ext
            Call RitaSkala(4)
            If Not Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade Then
                Call Me.BeräknaSkalor()
            End If
            Call PlaceraExtPictureBox()
            Me.ExtPictureBox.Visible = True
        Else
            Me.ExtPictureBox.Visible = False
        End If
        ' Alarm marks need both RegTyp 2 or 4 and LarmFnuttOn.
        If (Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4) And Reg.Regulator(CInt(Me.Tag)).LarmFnuttOn Then       'Om analog regulator med Larmar
            If Not Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade Then
                Call Me.BeräknaSkalor()
            End If
            Call PlaceraLarmPictureBoxar()
            Me.HLarmPictureBox.Visible = True
            Me.LLarmPictureBox.Visible = True
        Else
            Me.HLarmPictureBox.Visible = False
            Me.LLarmPictureBox.Visible = False
        End If
        ' The output-limit label appears only when the limits narrow the full 0 to 100 range, for
        ' example UtMin 10 or UtMax 90. Making it visible also fires its VisibleChanged handler,
        ' which positions it as well.
        If (Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4) And ((Reg.Regulator(CInt(Me.Tag)).UtMin > 0) Or Reg.Regulator(CInt(Me.Tag)).UtMax < 100) Then
            Me.UT_Limit_Label.Visible = True
            Call Placera_UT_Limit_Label()
        Else
            Me.UT_Limit_Label.Visible = False
        End If
        ' The final pass clears the form and draws every applicable scale, then the flag is set so
        ' Paint does not repeat it.
        Call Me.RitaSkalor()
        SkalorRitade = True
    End Sub

    ''' <summary>
    ''' Draws one vertical scale line from Stapel_botten_pos_y up to Stapel_Topp_pos_y at the x
    ''' stored for Typ (1 Bör, 2 Arv, 3 Ext, 4 Ut), then eleven ticks at the Fnutt_Y heights. For
    ''' some RegTyp and Typ pairs it also records a screen point on the line for PixelTimer_Tick.
    ''' Nothing is drawn until the form is shown and the geometry has been computed.
    ''' </summary>
    Private Sub RitaSkala(ByVal Typ As Integer)
        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Reg.RegRutEgenskaper.Skal_farg)
        Dim xpos As Single
        Dim startposx As Single
        Dim IY As Integer

        If Not IsShown Then Exit Sub
        formGraphics = Me.CreateGraphics()
        If Not Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade Then
            Exit Sub
        End If
        ' A Typ outside 1 to 4 leaves xpos at 0, the form's left edge.
        Select Case Typ
            Case 1
                xpos = Reg.Regulator(CInt(Me.Tag)).X_Pos_Bor
            Case 2
                xpos = Reg.Regulator(CInt(Me.Tag)).X_Pos_Arv
            Case 3
                xpos = Reg.Regulator(CInt(Me.Tag)).X_Pos_Ext
            Case 4
                xpos = Reg.Regulator(CInt(Me.Tag)).X_Pos_Ut
        End Select

        formGraphics.DrawLine(myPen, xpos, Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y, xpos, Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y) ' Draw line to screen.

        ' Only some RegTyp and Typ pairs record a sample point. For any other pair, including
        ' every call with RegTyp 4, ScreenSkalPoint keeps whatever value it last had.
        Select Case Reg.Regulator(CInt(Me.Tag)).RegTyp
            Case 1
                If Typ = 2 Then
                    ' PixelCounter picks the end of the line: 1 selects the top end and any other
                    ' value the bottom end. The counter then advances and wraps from 3 back to 1.
                    ' PointToScreen turns the client point into screen coordinates: xpos 48 and
                    ' top 44 on a form whose client origin is at screen 500,300 give 548,344.
                    If PixelCounter = 1 Then
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    Else
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    End If
                    PixelCounter = PixelCounter + 1
                    If PixelCounter > 2 Then PixelCounter = 1
                End If

            Case 2
                If Typ = 1 Then
                    If PixelCounter = 1 Then
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    Else
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    End If
                    PixelCounter = PixelCounter + 1
                    If PixelCounter > 2 Then PixelCounter = 1
                End If
                ' For the Ut scale the counter runs from 1 to 4, and only the value 3 selects the
                ' top end. Calls of RitaSkala(1) and RitaSkala(4) advance the same counter.
                If Typ = 4 Then
                    If PixelCounter = 3 Then
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    Else
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    End If
                    PixelCounter = PixelCounter + 1
                    If PixelCounter > 4 Then PixelCounter = 1
                End If

            Case 3
                If Typ = 1 Then
                    If PixelCounter = 1 Then
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    Else
                        SkalPoint.X = xpos
                        SkalPoint.Y = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y
                        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
                    End If
                    PixelCounter = PixelCounter + 1
                    If PixelCounter > 2 Then PixelCounter = 1
                End If

        End Select


        ' Tick n 0 sits at the bottom and n 10 at the top. Ticks 0, 5 and 10 are twice as long as
        ' the rest, and all ticks extend left from the scale line. With xpos 48 and FnuttBredd 8,
        ' the major ticks run from x 48 to 32 and the minor ones from 48 to 40.
        For n = 0 To 10


            If n = 0 Or n = 5 Or n = 10 Then
                startposx = xpos - Reg.Regulator(CInt(Me.Tag)).FnuttBredd * 2
            Else
                startposx = xpos - Reg.Regulator(CInt(Me.Tag)).FnuttBredd
            End If
            IY = Reg.Regulator(CInt(Me.Tag)).Fnutt_Y(n)
            formGraphics.DrawLine(myPen, xpos, IY, startposx, IY) ' Draw fnuttar to screen.
        Next
        ' The pen and the Graphics hold GDI+ resources and are released at the end of the call,
        ' since this runs on every redraw.
        myPen.Dispose()
        formGraphics.Dispose()

    End Sub

    ''' <summary>
    ''' Derives all pixel geometry of the bars and scales from the regulator's inner area and stores
    ''' it in the regulator, where the Placera and Uppdatera methods read it. With an inner width of
    ''' 300 and a height of 400, it gives X_Pos_Bor 15, X_Pos_Arv 48, X_Pos_Ext 84, X_Pos_Ut 126,
    ''' Stapel_botten_pos_y 384, Stapelbredd 15, LarmFnuttbredd 9 and FnuttBredd 8.
    ''' </summary>
    Public Sub BeräknaSkalor()
        Dim Skalhöjd, yf1 As Single
        Dim n As Integer
        Dim Yfnutt As Single
        Dim ystart As Single

        Reg.Regulator(CInt(Me.Tag)).X_Pos_Bor = CInt(STXPOSB * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)        'pixposition Bör
        Reg.Regulator(CInt(Me.Tag)).X_Pos_Arv = CInt(STXPOSA * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)         'pixposition Ärvärde
        Reg.Regulator(CInt(Me.Tag)).X_Pos_Ext = CInt(STXPOSE * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)       'pixposition Ext
        Reg.Regulator(CInt(Me.Tag)).X_Pos_Ut = CInt(STXPOSU * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)         'pixposition Utsignal
        Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y = CInt(STBOTT * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)          'Stapelbotten
        Reg.Regulator(CInt(Me.Tag)).Stapelbredd = CInt(StapelBredd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)     'Bredd på stapeldiagram
        Reg.Regulator(CInt(Me.Tag)).LarmFnuttbredd = CInt(larm_bredd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)     'Bredd på Larmlinjerna
        Reg.Regulator(CInt(Me.Tag)).FnuttBredd = CInt(FNBREDD * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)   'Fnuttbredd
        ' Skalhöjd is the scale span in pixels, split into ten intervals. At height 400 it is
        ' 344, so yf1 is 34.4.
        Skalhöjd = STHÖJD * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix              'Skalans höjd
        yf1 = Skalhöjd / 10            'Delta y för skalstick
        ystart = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y 'Skalans botten
        'STAPELBOTTEN
        n = CInt(ystart)
        ' Walks upward from the bottom and rounds after every step. From 384 the ticks fall at
        ' 384, 350, 316, 282, 248, 214, 180, 146, 112, 78 and 44, so each step becomes 34 and the
        ' span becomes 340 rather than 344. Yfnutt keeps the last stored tick, which becomes the
        ' top.
        For m = 0 To 10
            Reg.Regulator(CInt(Me.Tag)).Fnutt_Y(m) = n       'Sparar Y-värdet för varje fnutt
            Yfnutt = n
            n = CInt(n - yf1)
        Next
        Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y = CInt(Yfnutt)
        ' The bar height counts both end pixels: 384 − 44 + 1 = 341. Displayed values are divided
        ' by 100 and multiplied by this height, so 100 fills the whole scale.
        Reg.Regulator(CInt(Me.Tag)).Stapelhojd = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y - Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y + 1    'Stapelns yttre höjd i pixlar
        ' Marks the geometry valid. RitaSkalor, RitaSkala and PlaceraRegObjekt recompute it only
        ' while this is False.
        Reg.Regulator(CInt(Me.Tag)).SkalorBeräknade = True

    End Sub

    ''' <summary>
    ''' Colors the process-value bar from the alarm state. It reads LåglarmStatus when
    ''' SenasteLarmTyp is 1 and HöglarmStatus otherwise. Status 0 restores Arv_farg. Status 1 shows
    ''' Color_ett or the background depending on BlinkStatus, so repeated calls while BlinkStatus
    ''' alternates make the bar blink. Status 2 shows Color_två steadily, and any other status
    ''' leaves the color unchanged.
    ''' </summary>
    Public Sub UppdateraÄrvärdeStapelFärg()

        If Reg.Regulator(CInt(Me.Tag)).SenasteLarmTyp = 1 Then    'Senaste larmet var lågt, kolla hur det fortsätter
            Select Case Reg.Regulator(CInt(Me.Tag)).LåglarmStatus
                Case 0          'Uppdatering av ärvärdestapelns färg vid ny signal
                    Me.ArvPictureBox.BackColor = Reg.RegRutEgenskaper.Arv_farg
                Case 1
                    If LarmHantering.BlinkStatus Then
                        Me.ArvPictureBox.BackColor = LarmHantering.Color_ett
                    Else
                        Me.ArvPictureBox.BackColor = Reg.RegRutEgenskaper.Bg_farg
                    End If
                Case 2
                    Me.ArvPictureBox.BackColor = LarmHantering.Color_två
                Case Else

            End Select
        Else                          'Sent larm var ett högt larm, Kolla hur det vidarutvecklar sig
            Select Case Reg.Regulator(CInt(Me.Tag)).HöglarmStatus
                Case 0              'Uppdatering av ärvärdestapelns färg vid ny signal
                    Me.ArvPictureBox.BackColor = Reg.RegRutEgenskaper.Arv_farg
                Case 1
                    If LarmHantering.BlinkStatus Then
                        Me.ArvPictureBox.BackColor = LarmHantering.Color_ett
                    Else
                        Me.ArvPictureBox.BackColor = Reg.RegRutEgenskaper.Bg_farg
                    End If
                Case 2
                    Me.ArvPictureBox.BackColor = LarmHantering.Color_två
            End Select
        End If

    End Sub

    ''' <summary>
    ''' A right click opens the PID settings dialog modally for RegTyp 2 or 4 and keeps the instance
    ''' in PIDsetForm. For any other type it only shows a message box.
    ''' </summary>
    Private Sub RegulatorForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Dim AnalogRegForm As Boolean
        If e.Button = Windows.Forms.MouseButtons.Right Then
            AnalogRegForm = False
            If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then AnalogRegForm = True
            If Not AnalogRegForm Then
                MsgBox("Ingen Regulator Vald")
            Else
                PIDsetForm = New PIDSetFormulär(CInt(Me.Tag))
                PIDsetForm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub RegulatorFormulär_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
    End Sub

    Private Sub RegulatorFormulär_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
    End Sub

    Private Sub RegulatorForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Redraws only when no pass has completed since the flag was last cleared, so an ordinary
        ' Paint does not clear and repaint the lines each time.
        If Not SkalorRitade And Reg.Regulator(CInt(Me.Tag)).Placerad Then
            Me.RitaSkalor()
        End If
    End Sub

    ''' <summary>
    ''' On picture 1 with the standard size, or when RutaStällbar is False, PlaceraRegulator
    ''' restores the stored size and position and so undoes the user's resize. Only when
    ''' RutaStällbar is True outside that case does the form keep its new size and get rebuilt by
    ''' RitaRegObjekt.
    ''' </summary>
    Private Sub RegulatorForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Const standardbild As Integer = 1
        If Storlekar.Bild1_standard_storlek And BasicInfo.VBild = standardbild Then
            Call PlaceraRegulator(False)
        Else
            If Storlekar.RutaStällbar Then
                Call RitaRegObjekt(False)
            Else
                Call PlaceraRegulator(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the resize ends, the same rule decides whether the form snaps back. Outside the
    ''' standard case, the controls are then repositioned and the alarm marks moved for the final
    ''' size.
    ''' </summary>
    Public Sub RegulatorForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Const standardbild As Integer = 1
        If Storlekar.Bild1_standard_storlek And BasicInfo.VBild = standardbild Then
            Call PlaceraRegulator(False)
        Else
            If Storlekar.RutaStällbar Then
            Else
                Call PlaceraRegulator(False)
            End If
            Call PlaceraRegObjekt()
            Call UppDateraLarm()
        End If
    End Sub

    ''' <summary>
    ''' Places the first scale caption and sizes its bold Arial font to BTLHeight of the inner
    ''' height, passed as a point size; at height 400 that is 12. Sizes of 1 or less fall back to
    ''' 13, which also keeps a zero size away from the Font constructor.
    ''' </summary>
    Private Sub PlaceraBörSkalLabel()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = BTLHeight * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix                                              'Höjd
        Bör_skal_label.Top = CInt(BTLYPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        Bör_skal_label.Left = CInt(BTLXPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        Bör_skal_label.Font = newFont
    End Sub

    ''' <summary>
    ''' Same sizing for the Är caption, with its left edge at ÄTLXPOS of the inner width.
    ''' </summary>
    Private Sub PlaceraÄrSkalLabel()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = BTLHeight * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix                                             'Höjd
        Är_skal_label.Top = CInt(BTLYPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        Är_skal_label.Left = CInt(ÄTLXPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        Är_skal_label.Font = newFont
    End Sub

    ''' <summary>
    ''' Same sizing for the E caption, with its left edge at ETLXPOS of the inner width.
    ''' </summary>
    Private Sub PlaceraExtSkalLabel()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = BTLHeight * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix                                               'Höjd
        Ext_skal_label.Top = CInt(BTLYPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        Ext_skal_label.Left = CInt(ETLXPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        Ext_skal_label.Font = newFont
    End Sub

    ''' <summary>
    ''' Same sizing for the Ut caption, with its left edge at UTLXPOS of the inner width.
    ''' </summary>
    Private Sub PlaceraUtSkalLabel()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = BTLHeight * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix                                             'Höjd
        Ut_skal_label.Top = CInt(BTLYPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        Ut_skal_label.Left = CInt(UTLXPOS * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        Ut_skal_label.Font = newFont
    End Sub

    ''' <summary>
    ''' Exits when the inner height is zero or negative, because the font size would then be zero or
    ''' negative, which the Font constructor rejects. No fallback to 13 follows here. At 300 by 400
    ''' the label lands at Left 180, Top 4, with a 12 point font.
    ''' </summary>
    Private Sub PlaceraMO_Label()

        If Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix <= 0 Then Exit Sub
        MO_Label.Top = CInt(Mo_label_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        MO_Label.Left = CInt(Mo_label_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        MO_Label.Font = New Font("Arial", Mo_label_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' MET_Label's Left set here is replaced later by CentreraMetLabel, which centers it under
    ''' MO_Label.
    ''' </summary>
    Private Sub PlaceraMET_Label()

        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = Met_label_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        MET_Label.Top = CInt(Met_label_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        MET_Label.Left = CInt(Met_label_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        MET_Label.Font = newFont
    End Sub

    ''' <summary>
    ''' At 300 by 400 the label lands at Left 210 and Top 80 with a 16 point font. PlaceraBOR_Knapp
    ''' may later move it further right.
    ''' </summary>
    Private Sub PlaceraBOR_Label()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = bor_label_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        BOR_Label.Top = CInt(bor_label_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        BOR_Label.Left = CInt(bor_label_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        BOR_Label.Font = newFont
    End Sub

    ''' <summary>
    ''' The process-value text sits at 35% of the inner height, between the Bör row at 20% and the
    ''' Ut row at 50%.
    ''' </summary>
    Private Sub PlaceraARV_Label()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = arv_label_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        ARV_Label.Top = CInt(arv_label_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        ARV_Label.Left = CInt(arv_label_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        ARV_Label.Font = newFont
    End Sub

    ''' <summary>
    ''' Uses the arv_label_hojd font size. CentreraÄrLabel replaces its Left afterwards.
    ''' </summary>
    Private Sub Placera_ÄR_Label()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = arv_label_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        ÄR_Label.Top = CInt(Är_text_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        ÄR_Label.Left = CInt(Är_text_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        ÄR_Label.Font = newFont
    End Sub

    ''' <summary>
    ''' Besides placing UT_Label, this toggles the output-limit label, here only for RegTyp 2.
    ''' </summary>
    Private Sub Placera_UT_Label()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = ut_label_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        UT_Label.Top = CInt(ut_label_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        UT_Label.Left = CInt(ut_label_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        UT_Label.Font = newFont
        If ((Reg.Regulator(CInt(Me.Tag)).UtMin > 0) Or Reg.Regulator(CInt(Me.Tag)).UtMax < 100) And Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Then
            Me.UT_Limit_Label.Visible = True
            Call Placera_UT_Limit_Label()
        Else
            Me.UT_Limit_Label.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Places UT_Limit_Label 6 pixels below UT_Label at 80% of its height. Left is shifted by half
    ''' of a 20% width margin. For a 78 by 20 UT_Label, Bredd is 62.4, the height is 16, Left moves
    ''' CInt(7.8) = 8 pixels right, and the font is half the height, 8 points.
    ''' </summary>
    Private Sub Placera_UT_Limit_Label()
        Dim hojd, Bredd, yl As Single
        Dim newFont As System.Drawing.Font

        Bredd = CSng(UT_Label.Width * 0.8)
        hojd = CSng(UT_Label.Height * 0.8)
        UT_Limit_Label.Height = hojd
        UT_Limit_Label.Top = UT_Label.Bottom + 6
        UT_Limit_Label.Left = CInt(UT_Label.Left + (UT_Label.Width - Bredd) / 2)

        yl = CSng(UT_Limit_Label.Height * 0.5)
        If yl > 1 Then
            newFont = New Font("Arial", yl, FontStyle.Regular)
        Else
            newFont = New Font("Arial", 13, FontStyle.Regular)
        End If
        UT_Limit_Label.Font = newFont
        ' Str puts a leading space before non-negative numbers, and Trim removes it only from
        ' UtMax, so UtMin 10 and UtMax 90 give " 10-90 %".
        UT_Limit_Label.Text = Str(Reg.Regulator(CInt(Me.Tag)).UtMin) & "-" & Trim(Str(Reg.Regulator(CInt(Me.Tag)).UtMax)) & " %"
        ' As wide as its text, so the designer width does not run past the panel's edge.
        UT_Limit_Label.Width = UT_Limit_Label.PreferredWidth
    End Sub
    ''' <summary>
    ''' The caption follows RegTyp: "Bör" for 2 and 4, "Kvot" for 3. Other types keep the text the
    ''' button already had.
    ''' </summary>
    Private Sub PlaceraBOR_Knapp()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = Bör_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 2 Or Reg.Regulator(CInt(Me.Tag)).RegTyp = 4 Then    'Om analog regulator
            Bör_knapp.Text = "Bör"
        End If
        If Reg.Regulator(CInt(Me.Tag)).RegTyp = 3 Then    'OM kvotregulator
            Bör_knapp.Text = "Kvot"
        End If

        Bör_knapp.Top = CInt(Bör_knapp_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        Bör_knapp.Left = CInt(Bör_knapp_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        Bör_knapp.Width = CInt(Bör_bredd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        Bör_knapp.Height = CInt(Bör_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        Bör_knapp.Font = newFont
        ' When the button reaches into the value-label column, all three value labels move 2
        ' pixels right of it. A Right of 219 puts them at Left 221.
        If Bör_knapp.Right > BOR_Label.Left Then    'Om knappen och borlabeln överlappar varandra
            BOR_Label.Left = (Bör_knapp.Right) + 2
            ARV_Label.Left = (Bör_knapp.Right) + 2
            UT_Label.Left = (Bör_knapp.Right) + 2
        End If
    End Sub

    ''' <summary>
    ''' The Ut button sits at 49% of the inner height. Show_MA_status decides whether it is enabled.
    ''' </summary>
    Private Sub PlaceraUT_Knapp()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = Ut_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        UT_Knapp.Top = CInt(Ut_knapp_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        UT_Knapp.Left = CInt(Ut_knapp_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        UT_Knapp.Width = CInt(Ut_bredd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        UT_Knapp.Height = CInt(Ut_hojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        UT_Knapp.Font = newFont
    End Sub

    ''' <summary>
    ''' Sizes MA_Knapp to 15% of the inner width and 4% of the inner height, with the font equal to
    ''' that height in points.
    ''' </summary>
    Private Sub PlaceraMA_Knapp()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = Mahojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        MA_Knapp.Top = CInt(Maknapp_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        MA_Knapp.Left = CInt(Maknapp_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        MA_Knapp.Width = CInt(Mabredd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        MA_Knapp.Height = CInt(Mahojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        MA_Knapp.Font = newFont
    End Sub

    ''' <summary>
    ''' Sizes LE_Knapp like MA_Knapp, at 60% of the width, to its left.
    ''' </summary>
    Private Sub PlaceraLE_Knapp()
        Dim Hojd As Single
        Dim newFont As System.Drawing.Font
        Hojd = Lehojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix
        LE_Knapp.Top = CInt(Leknapp_y * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        LE_Knapp.Left = CInt(Leknapp_x * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        LE_Knapp.Width = CInt(Lebredd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerWidthInPix)
        LE_Knapp.Height = CInt(Lehojd * Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.GetRegRutaInnerHeightInPix)
        If Hojd > 1 Then
            newFont = New Font("Arial", Hojd, FontStyle.Bold)
        Else
            newFont = New Font("Arial", 13, FontStyle.Bold)
        End If
        LE_Knapp.Font = newFont
    End Sub

    ''' <summary>
    ''' The bar grows upward from the bottom line. With Stapelhojd 341 and Abörvärde 50, y is
    ''' CInt(170.5) = 170, because VB rounds halves to even. Top is then 384 − 170 + 1 = 215, so the
    ''' bar ends at 384. Left sits one pixel right of the scale line.
    ''' </summary>
    Private Sub PlaceraBorPictureBox()
        Dim y As Integer
        y = CInt(Reg.Regulator(CInt(Me.Tag)).Stapelhojd * Reg.Regulator(CInt(Me.Tag)).Abörvärde / 100)
        BorPictureBox.Left = Reg.Regulator(CInt(Me.Tag)).X_Pos_Bor + 1
        BorPictureBox.Width = Reg.Regulator(CInt(Me.Tag)).Stapelbredd
        BorPictureBox.Height = y
        BorPictureBox.Top = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y - y + 1
    End Sub

    Private Sub PlaceraArvPictureBox()
        Dim y As Integer
        y = CInt(Reg.Regulator(CInt(Me.Tag)).Stapelhojd * Reg.Regulator(CInt(Me.Tag)).Ärvärde / 100)
        ArvPictureBox.Left = Reg.Regulator(CInt(Me.Tag)).X_Pos_Arv + 1
        ArvPictureBox.Width = Reg.Regulator(CInt(Me.Tag)).Stapelbredd
        ArvPictureBox.Height = y
        ArvPictureBox.Top = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y - y + 1
    End Sub

    ''' <summary>
    ''' The external value is drawn as a one-pixel line across the bar column, starting at the scale
    ''' top. UppDateraExt moves it to the current value.
    ''' </summary>
    Private Sub PlaceraExtPictureBox()
        ExtPictureBox.Top = Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y
        ExtPictureBox.Left = Reg.Regulator(CInt(Me.Tag)).X_Pos_Ext + 1
        ExtPictureBox.Width = Reg.Regulator(CInt(Me.Tag)).Stapelbredd
        ExtPictureBox.Height = 1
    End Sub

    ''' <summary>
    ''' Both alarm marks are one-pixel lines just right of the process-value bar. They sit at
    ''' X_Pos_Arv + 1 + Stapelbredd (48 + 1 + 15 = 64) and are LarmFnuttbredd wide. UppDateraLarm
    ''' moves them to the alarm levels.
    ''' </summary>
    Public Sub PlaceraLarmPictureBoxar()
        HLarmPictureBox.Top = Reg.Regulator(CInt(Me.Tag)).Stapel_Topp_pos_y
        LLarmPictureBox.Top = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y - 1
        HLarmPictureBox.Left = Reg.Regulator(CInt(Me.Tag)).X_Pos_Arv + 1 + Reg.Regulator(CInt(Me.Tag)).Stapelbredd
        LLarmPictureBox.Left = Reg.Regulator(CInt(Me.Tag)).X_Pos_Arv + 1 + Reg.Regulator(CInt(Me.Tag)).Stapelbredd
        HLarmPictureBox.Width = Reg.Regulator(CInt(Me.Tag)).LarmFnuttbredd
        LLarmPictureBox.Width = Reg.Regulator(CInt(Me.Tag)).LarmFnuttbredd
        HLarmPictureBox.Height = 1
        LLarmPictureBox.Height = 1
    End Sub

    Private Sub PlaceraUtPictureBox()
        Dim y As Integer
        ' If the product cannot be converted to Integer, as when Utsignal is NaN, the exception is
        ' swallowed and y stays 0, which gives an empty bar.
        Try
            y = CInt(Reg.Regulator(CInt(Me.Tag)).Stapelhojd * Reg.Regulator(CInt(Me.Tag)).Utsignal / 100)
        Catch ex As Exception
        End Try
        UtPictureBox.Left = Reg.Regulator(CInt(Me.Tag)).X_Pos_Ut + 1
        UtPictureBox.Width = Reg.Regulator(CInt(Me.Tag)).Stapelbredd
        UtPictureBox.Height = y
        UtPictureBox.Top = Reg.Regulator(CInt(Me.Tag)).Stapel_botten_pos_y - y + 1
    End Sub


    ''' <summary>
    ''' Hides the form when the regulator is not Synlig in the current picture. Otherwise it shows
    ''' the form and places it from percentages of BasicInfo.WorkArea, so a LeftProc of 50 on a 1600
    ''' pixel work area gives Left 800. On picture 1 with the standard size, the width and height
    ''' come from Storlekar instead.
    ''' </summary>
    Public Sub PlaceraRegulator(ByVal SetPos As Boolean)

        Dim StX, StY As Integer
        If Not Reg.Regulator(CInt(Me.Tag)).Synlig(BasicInfo.VBild) Then
            Me.Hide()
        Else
            Me.Show()
            If Me.Tag > 0 Then
                If Storlekar.Bild1_standard_storlek And BasicInfo.VBild = 1 Then
                    Me.Width = Storlekar.Ruta_Stbredd_pix
                    Me.Height = Storlekar.Ruta_Sthöjd_pix
                    Me.Left = CInt(Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.LeftProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100)
                    Me.Top = CInt(Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.TopProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100)
                Else
                    Me.Width = CInt(Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.WidthProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100)
                    Me.Height = CInt(Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.HeightProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100)
                    Me.Left = CInt(Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.LeftProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100)
                    Me.Top = CInt(Reg.Regulator(CInt(Me.Tag)).RegAreaPosAndSize.TopProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100)
                End If
            End If

            ' The standard layout on picture 1 replaces that position with a grid of four columns
            ' and two rows, each cell one pixel wider and taller than the panel. With
            ' Ruta_Stbredd_pix 300, Tag 7 gets Left 602 and Top Ruta_Sthöjd_pix + 1. Tags outside
            ' 1 to 8 leave StX and StY at 0.
            If BasicInfo.VBild = 1 And Storlekar.Bild1_standard_storlek Then
                Select Case Me.Tag
                    Case 1
                        StX = 0
                        StY = 0
                    Case 2
                        StX = Storlekar.Ruta_Stbredd_pix + 1
                        StY = 0
                    Case 3
                        StX = 2 * (Storlekar.Ruta_Stbredd_pix + 1)
                        StY = 0
                    Case 4
                        StX = 3 * (Storlekar.Ruta_Stbredd_pix + 1)
                        StY = 0
                    Case 5
                        StX = 0
                        StY = Storlekar.Ruta_Sthöjd_pix + 1
                    Case 6
                        StX = Storlekar.Ruta_Stbredd_pix + 1
                        StY = Storlekar.Ruta_Sthöjd_pix + 1
                    Case 7
                        StX = 2 * (Storlekar.Ruta_Stbredd_pix + 1)
                        StY = Storlekar.Ruta_Sthöjd_pix + 1
                    Case 8
                        StX = 3 * (Storlekar.Ruta_Stbredd_pix + 1)
                        StY = Storlekar.Ruta_Sthöjd_pix + 1
                End Select
                ' The grid position is written through RegForm(Tag), the form registered for this
                ' number.
                RegForm(CInt(Me.Tag)).Left = StX
                RegForm(CInt(Me.Tag)).Top = StY
            Else
            End If
        End If
    End Sub


    ''' <summary>
    ''' Tag carries the regulator number that every handler converts with CInt to index
    ''' Reg.Regulator. It is set right after InitializeComponent, before Load or Shown can run.
    ''' </summary>
    Public Sub New(ByVal MyRegNr As Integer)
        InitializeComponent()
        Me.Tag = MyRegNr
    End Sub

    ''' <summary>
    ''' MA_STATUS True shows "A" and disables UT_Knapp, so the output dialog can only be opened in
    ''' the "M" state.
    ''' </summary>
    Public Sub Show_MA_status()
        If Reg.Regulator(CInt(Me.Tag)).MA_STATUS = True Then
            Me.MA_Knapp.Text = "A"
            Me.UT_Knapp.Enabled = False
        Else
            Me.MA_Knapp.Text = "M"
            Me.UT_Knapp.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' LE_Status True shows "E" and swaps the set-value and external colors on the bar, the marker
    ''' and the text of BOR_Label.
    ''' </summary>
    Public Sub ShowLEstatus()
        If Reg.Regulator(CInt(Me.Tag)).LE_Status = True Then
            Me.LE_Knapp.Text = "E"
            Me.BorPictureBox.BackColor = Reg.RegRutEgenskaper.Ext_farg
            Me.ExtPictureBox.BackColor = Reg.RegRutEgenskaper.Bor_farg
            Me.BOR_Label.ForeColor = Reg.RegRutEgenskaper.Ext_farg
        Else
            Me.LE_Knapp.Text = "L"
            Me.BorPictureBox.BackColor = Reg.RegRutEgenskaper.Bor_farg
            Me.ExtPictureBox.BackColor = Reg.RegRutEgenskaper.Ext_farg
            Me.BOR_Label.ForeColor = Reg.RegRutEgenskaper.Bor_farg
        End If
    End Sub
    ''' <summary>
    ''' Toggles MA_STATUS and refreshes the buttons. The change is forwarded through
    ''' Arduino.ArduinoBGForm.SendPIDValues only when NIVE_PC is set, IO_Korttyp is 5 and
    ''' SendPIDToCard is True.
    ''' </summary>
    Private Sub MA_Knapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MA_Knapp.Click

        Reg.Regulator(CInt(Me.Tag)).MA_STATUS = Not Reg.Regulator(CInt(Me.Tag)).MA_STATUS

        Me.Show_MA_status()
        If BasicInfo.JALVELIN_PC Then
            If IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                If Arduino.SendPIDToCard = True Then
                    Arduino.ArduinoBGForm.SendPIDValues(CInt(Me.Tag), True, False, False)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles LE_Status, recolors the bars and forwards the change under the same three conditions
    ''' as MA_Knapp_Click.
    ''' </summary>
    Private Sub LE_Knapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LE_Knapp.Click

        Reg.Regulator(CInt(Me.Tag)).LE_Status = Not Reg.Regulator(CInt(Me.Tag)).LE_Status
        Me.ShowLEstatus()

        If BasicInfo.JALVELIN_PC Then
            If IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                If Arduino.SendPIDToCard = True Then
                    Arduino.ArduinoBGForm.SendPIDValues(CInt(Me.Tag), True, False, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the set value converted with the regulator's Slope and Offset: Abörvärde 50 with Slope
    ''' 2 and Offset 10 displays 110, with Bördec decimals.
    ''' </summary>
    Public Sub ShowBorValue()
        Dim DecPlaces As Integer
        Dim Bortext As String
        DecPlaces = Reg.Regulator(CInt(Me.Tag)).Bördec
        Bortext = FixaBortext((Reg.Regulator(CInt(Me.Tag)).Abörvärde * Reg.Regulator(CInt(Me.Tag)).Slope + Reg.Regulator(CInt(Me.Tag)).Offset), CInt(Me.Tag))
        ' The label is written only when the formatted text differs, so unchanged updates leave
        ' the control alone.
        If Bortext <> Me.BOR_Label.Text Then
            Me.BOR_Label.Text = Bortext
        End If
    End Sub

    ''' <summary>
    ''' Shows the process value with the same Slope and Offset scaling and Ärvdec decimals.
    ''' </summary>
    Public Sub ShowArvValue()
        Dim DecPlaces As Integer
        Dim Ärtext As String
        DecPlaces = Reg.Regulator(CInt(Me.Tag)).Ärvdec
        Ärtext = FixaÄrvText((Reg.Regulator(CInt(Me.Tag)).Ärvärde * Reg.Regulator(CInt(Me.Tag)).Slope + Reg.Regulator(CInt(Me.Tag)).Offset), CInt(Me.Tag))
        If Ärtext <> Me.ARV_Label.Text Then
            Me.ARV_Label.Text = Ärtext
        End If
    End Sub

    ''' <summary>
    ''' Shows the output unscaled, with Utdec decimals.
    ''' </summary>
    Public Sub Show_UtValue()

        Dim DecPlaces As Integer
        Dim Uttext As String
        DecPlaces = Reg.Regulator(CInt(Me.Tag)).Utdec
        Uttext = FixaUtText(Reg.Regulator(CInt(Me.Tag)).Utsignal, CInt(Me.Tag))
        If Uttext <> Me.UT_Label.Text Then
            Me.UT_Label.Text = Uttext
        End If
    End Sub

    ''' <summary>
    ''' Formats with FormatNumber and always a leading zero, so 0.5 never shows as .5. Decimals are
    ''' capped at 10: with Bördec 2, 3.14159 becomes "3.14". Digit grouping follows the regional
    ''' settings.
    ''' </summary>
    Public Function FixaBortext(ByVal Börvärde As Single, ByVal rp As Integer) As String
        Dim dplaces As Integer
        Dim FormatStr As String

        dplaces = Reg.Regulator(rp).Bördec
        FormatStr = Trim("F" & Str(dplaces))
        If dplaces > 10 Then dplaces = 10
        FixaBortext = FormatNumber(Börvärde, dplaces, TriState.True, TriState.UseDefault, TriState.UseDefault)
    End Function
    ''' <summary>
    ''' Same formatting as FixaBortext, with the Ärvdec decimals clamped to the range 0 to 10.
    ''' </summary>
    Private Function FixaÄrvText(ByVal ÄrVärde As Single, ByVal rp As Integer) As String
        Dim dplaces As Integer
        Dim FormatStr As String

        dplaces = Reg.Regulator(rp).Ärvdec
        FormatStr = Trim("F" & Str(dplaces))
        If dplaces > 10 Then dplaces = 10
        If dplaces < 0 Then dplaces = 0
        FixaÄrvText = FormatNumber(ÄrVärde, dplaces, TriState.True, TriState.UseDefault, TriState.UseDefault)
    End Function
    ''' <summary>
    ''' Utdec is passed to FormatNumber as it stands, with no clamping.
    ''' </summary>
    Public Function FixaUtText(ByVal Utsignal As Single, ByVal rp As Integer) As String
        Dim dplaces As Integer
        Dim FormatStr As String
        dplaces = Reg.Regulator(rp).Utdec
        FormatStr = Trim("F" & Str(dplaces))
        FixaUtText = FormatNumber(Utsignal, dplaces, TriState.True, TriState.UseDefault, TriState.UseDefault)
    End Function

    ''' <summary>
    ''' The bar height is Abörvärde as a percentage of Stapelhojd. Top is computed before the height
    ''' is raised to at least 1, so a value of 0 gives a one-pixel bar at Top 385 when the bottom is
    ''' 384. The value text is refreshed only while LE_Status is False.
    ''' </summary>
    Public Sub UppDateraBor()
        Dim Börstapelhojd As Integer
        Dim Börutx As Integer
        Dim Bör As Single
        Dim rp As Integer
        rp = CInt(Me.Tag)

        Bör = Reg.Regulator(rp).Abörvärde
        Börstapelhojd = CInt(Bör / 100 * (Reg.Regulator(rp).Stapelhojd))
        Börutx = (Reg.Regulator(rp).Stapel_botten_pos_y - Börstapelhojd + 1)
        BorPictureBox.Top = Börutx
        If Börstapelhojd <= 0 Then Börstapelhojd = 1
        BorPictureBox.Height = Börstapelhojd
        If Not Reg.Regulator(rp).LE_Status Then
            Call ShowBorValue()
        End If
    End Sub

    ''' <summary>
    ''' Same bar arithmetic for the process value. Its text is always refreshed.
    ''' </summary>
    Public Sub UppDateraÄr()
        Dim Ärstapelhojd As Integer
        Dim Ärutx As Integer
        Dim Är As Single
        Dim rp As Integer
        rp = CInt(Me.Tag)
        Är = Reg.Regulator(rp).Ärvärde
        Ärstapelhojd = CInt(Är / 100 * (Reg.Regulator(rp).Stapelhojd))
        Ärutx = (Reg.Regulator(rp).Stapel_botten_pos_y - Ärstapelhojd + 1)
        ArvPictureBox.Top = Ärutx
        If Ärstapelhojd <= 0 Then Ärstapelhojd = 1
        ArvPictureBox.Height = Ärstapelhojd
        Call ShowArvValue()
    End Sub
    Public Sub UppDateraUt()
        Dim Utstapelhöjd As Integer
        Dim Utsutx As Integer
        Dim Uts As Single
        Dim rp As Integer
        rp = CInt(Me.Tag)
        ' Uts and Utstapelhöjd start at 0, so a read or conversion that fails inside the Try
        ' leaves a one-pixel bar at the bottom.
        Uts = 0.0
        Utstapelhöjd = 0
        Try
            Uts = Reg.Regulator(rp).Utsignal
            Utstapelhöjd = CInt(Uts / 100 * (Reg.Regulator(rp).Stapelhojd))
        Catch ex As Exception
        End Try
        Utsutx = (Reg.Regulator(rp).Stapel_botten_pos_y - Utstapelhöjd + 1)
        UtPictureBox.Top = Utsutx
        If Utstapelhöjd <= 0 Then Utstapelhöjd = 1
        UtPictureBox.Height = Utstapelhöjd
        Call Show_UtValue()
    End Sub

    ''' <summary>
    ''' The marker follows Externvärde while LE_Status is False and Börvärde while it is True.
    ''' Unlike the bars, its Top has no +1, so for the same percentage it sits one pixel above a
    ''' bar's top edge: 50 on a 341-pixel bar gives 214.
    ''' </summary>
    Public Sub UppDateraExt()
        Dim Extstapelhojd As Integer
        Dim Extutx As Integer
        Dim extv As Single
        Dim rp As Integer
        rp = CInt(Me.Tag)
        If Not Reg.Regulator(rp).LE_Status Then     'Om ext i aktiv mode
            extv = Reg.Regulator(rp).Externvärde
        Else
            extv = Reg.Regulator(rp).Börvärde
        End If
        Extstapelhojd = CInt(extv / 100 * (Reg.Regulator(rp).Stapelhojd))
        Extutx = (Reg.Regulator(rp).Stapel_botten_pos_y - Extstapelhojd)

        ExtPictureBox.Top = Extutx
        ExtPictureBox.Height = 1
    End Sub

    ''' <summary>
    ''' Does nothing while LarmFnuttOn is False. HögLarm and LågLarm are percentages of the bar
    ''' height: HögLarm 80 with Stapelhojd 341 gives CInt(272.8) = 273, so the high mark sits at 384
    ''' − 273 = 111.
    ''' </summary>
    Public Sub UppDateraLarm()
        Dim Larmstapelhojd As Integer
        Dim Larmutx As Integer
        Dim Larmv As Single
        Dim rp As Integer

        If Not Reg.Regulator(CInt(Me.Tag)).LarmFnuttOn Then Exit Sub

        rp = CInt(Me.Tag)
        Larmv = Reg.Regulator(rp).HögLarm
        Larmstapelhojd = CInt(Larmv / 100 * (Reg.Regulator(rp).Stapelhojd))
        Larmutx = (Reg.Regulator(rp).Stapel_botten_pos_y - Larmstapelhojd)
        HLarmPictureBox.Top = Larmutx
        Larmv = Reg.Regulator(rp).LågLarm
        Larmstapelhojd = CInt(Larmv / 100 * (Reg.Regulator(rp).Stapelhojd))
        Larmutx = (Reg.Regulator(rp).Stapel_botten_pos_y - Larmstapelhojd)
        LLarmPictureBox.Top = Larmutx
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Centers MET_Label under MO_Label using their current auto-sized widths. MO at Left 180 with
    ''' width 82 and MET width 90 give Left 180 + 41 − 45 = 176.
    ''' </summary>
    Public Sub CentreraMetLabel()
        Dim moxpos As Integer
        Dim mobredd, metbredd As Integer
        moxpos = MO_Label.Left
        mobredd = MO_Label.Width
        metbredd = MET_Label.Width
        MET_Label.Left = CInt(moxpos + mobredd / 2 - metbredd / 2)
    End Sub

    ''' <summary>
    ''' Centers ÄR_Label on Bör_knapp. With the button at 156, width 63 and a label width of 80,
    ''' Left is CInt(147.5) = 148.
    ''' </summary>
    Public Sub CentreraÄrLabel()
        Dim brxpos As Integer
        Dim brbredd As Integer
        Dim ärbredd As Integer
        brxpos = Bör_knapp.Left
        brbredd = Bör_knapp.Width
        ärbredd = ÄR_Label.Width

        ÄR_Label.Left = CInt(brxpos + (brbredd - ärbredd) / 2)
    End Sub

    ''' <summary>
    ''' Opens BorFormulär modally for this regulator number. Execution here waits until the dialog
    ''' closes.
    ''' </summary>
    Private Sub Bör_knapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bör_knapp.Click
        Dim Borform As BorFormulär
        Borform = New BorFormulär(CInt(Me.Tag))
        Borform.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens UtFormulär modally. It is reachable only while UT_Knapp is enabled, that is in the "M"
    ''' state.
    ''' </summary>
    Private Sub UT_Knapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UT_Knapp.Click
        Dim UtForm As UtFormulär
        UtForm = New UtFormulär(CInt(Me.Tag))
        UtForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Alarm values use the process-value decimals Ärvdec, clamped to 0 to 10 as in FixaÄrvText,
    ''' without digit grouping: the alarm-limit dialog reads its text boxes back as numbers.
    ''' </summary>
    Public Function FixaLarmText(ByVal LarmVärde As Single, ByVal rp As Integer) As String
        Dim dplaces As Integer
        Dim FormatStr As String

        dplaces = Reg.Regulator(rp).Ärvdec
        FormatStr = Trim("F" & Str(dplaces))
        If dplaces > 10 Then dplaces = 10
        If dplaces < 0 Then dplaces = 0
        FixaLarmText = FormatNumber(LarmVärde, dplaces, TriState.True, TriState.UseDefault, TriState.False)
    End Function

    ''' <summary>
    ''' Builds the whole panel through RitaRegObjekt for this form's own Tag.
    ''' </summary>
    Public Sub InitieraRegForm(ByVal RegNr As Integer)

        RitaRegObjekt(True)

    End Sub
    ''' <summary>
    ''' Re-applies the button states and all three value texts. UppDateraBor runs after
    ''' BeräknaSlope, so while LE_Status is False the set-value label is formatted a second time
    ''' after that call.
    ''' </summary>
    Public Sub UpdateRegFormStatus()
        Call Me.Show_MA_status()
        Call Me.ShowLEstatus()
        Call Me.ShowBorValue()
        Call Me.ShowArvValue()
        Call Me.Show_UtValue()
        Call BeräknaSlope(Me.Tag)
        Me.UppDateraBor()
    End Sub

    ''' <summary>
    ''' Each RegTimer tick runs Blocks.Reglera for this regulator on the UI thread, since this is a
    ''' Windows Forms timer.
    ''' </summary>
    Private Sub RegTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegTimer.Tick
        Call Blocks.Reglera(CInt(Me.Tag))
    End Sub

    ''' <summary>
    ''' Applies pending display requests from the regulator. Each Request flag triggers the matching
    ''' text and bar update and is then cleared, so a request is served once per tick however often
    ''' it was raised. The explicit ShowBorValue runs even when LE_Status is True, while
    ''' UppDateraBor's own call does not.
    ''' </summary>
    Private Sub RegUpdateTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegBildUpdateTimer.Tick
        If Reg.Regulator(CInt(Me.Tag)).RequestUpdateÄrvärde Then
            RegForm(CInt(Me.Tag)).ShowArvValue()
            RegForm(CInt(Me.Tag)).UppDateraÄr()
            Reg.Regulator(CInt(Me.Tag)).RequestUpdateÄrvärde = False
        End If

        If Reg.Regulator(CInt(Me.Tag)).RequestUpdateUtsignal Then
            RegForm(CInt(Me.Tag)).Show_UtValue()
            RegForm(CInt(Me.Tag)).UppDateraUt()
            Reg.Regulator(CInt(Me.Tag)).RequestUpdateUtsignal = False
        End If

        If Reg.Regulator(CInt(Me.Tag)).RequestUpdateBörvärde Then
            RegForm(CInt(Me.Tag)).ShowBorValue()
            RegForm(CInt(Me.Tag)).UppDateraBor()
            Reg.Regulator(CInt(Me.Tag)).RequestUpdateBörvärde = False
        End If
        If Reg.Regulator(CInt(Me.Tag)).RequestUpdateExternvärde Then
            RegForm(CInt(Me.Tag)).UppDateraExt()
            Reg.Regulator(CInt(Me.Tag)).RequestUpdateExternvärde = False
        End If


    End Sub

    ''' <summary>
    ''' Opens OutLimitsFormulär modally unless BasicInfo.OutOpen is set, in which case it only
    ''' beeps.
    ''' </summary>
    Private Sub UT_Label_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UT_Label.DoubleClick
        If Not BasicInfo.OutOpen Then
            Dim Utform As OutLimitsFormulär
            Utform = New OutLimitsFormulär(CInt(Me.Tag))
            Utform.ShowDialog()
        Else
            Call Beep()
        End If
    End Sub

    ''' <summary>
    ''' A double click on the process-value text opens ShowRegSignaInfoForm for this regulator.
    ''' </summary>
    Private Sub ARV_Label_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ARV_Label.DoubleClick
        Call ShowRegSignaInfoForm(CInt(Me.Tag))
    End Sub

    ''' <summary>
    ''' Applies the same request handling as RegUpdateTimer_Tick to whatever regulator number is
    ''' passed in, so it can be driven from outside this form's own timer.
    ''' </summary>
    Public Sub UpDateRegInnerobjects(ByVal MyTag As Integer)
        Dim GetNewOut As Boolean = False

        If Reg.Regulator(MyTag).RequestUpdateÄrvärde Then
            RegForm(MyTag).ShowArvValue()
            RegForm(MyTag).UppDateraÄr()
            Reg.Regulator(MyTag).RequestUpdateÄrvärde = False
        End If

        If Reg.Regulator(MyTag).RequestUpdateUtsignal Then
            RegForm(MyTag).Show_UtValue()
            RegForm(MyTag).UppDateraUt()
            Reg.Regulator(MyTag).RequestUpdateUtsignal = False
        End If

        If Reg.Regulator(MyTag).RequestUpdateBörvärde Then
            RegForm(MyTag).ShowBorValue()
            RegForm(MyTag).UppDateraBor()
            Reg.Regulator(MyTag).RequestUpdateBörvärde = False
        End If

        If Reg.Regulator(MyTag).RequestUpdateExternvärde Then
            RegForm(MyTag).UppDateraExt()
            Reg.Regulator(MyTag).RequestUpdateExternvärde = False
        End If

    End Sub

    Private Sub UT_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UT_Label.Click

    End Sub

    ''' <summary>
    ''' IsShown must be set before drawing, because RitaSkalor and RitaSkala return while it is
    ''' False. PixelTimer starts only after the first full layout, so by then the scale lines have
    ''' been drawn.
    ''' </summary>
    Private Sub RegulatorFormulär_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        IsShown = True
        Call RitaSkalor()
        Call RitaRegObjekt(True)
        Call PlaceraRegObjekt()
        Call UppDateraLarm()
        PixelTimer.Enabled = True

    End Sub

    Private Sub RegulatorFormulär_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding stops all direct drawing; showing the panel again (a page switch back) allows it.
        IsShown = Visible
    End Sub

    ''' <summary>
    ''' Takes ScreenSkalPoint again from SkalPoint (the window may have moved or been minimized since
    ''' RitaSkala took it), copies that screen pixel into a 1 by 1 bitmap and compares it with
    ''' Skal_farg. A different color means something drew over the line, so the scales are redrawn.
    ''' If CopyFromScreen throws, the tick is skipped, and hidden forms are not checked.
    ''' </summary>
    Private Sub PixelTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PixelTimer.Tick
        Dim Xss As Integer = 1
        Dim Yss As Integer = 1
        Dim SkalScreenSize As Size = New Size(1, 1)
        Dim Skalbackground As Bitmap = New Bitmap(Xss, Yss)
        Dim SkalPixelColor As Color
        If Not Me.Visible Then Exit Sub

        ScreenSkalPoint = Me.PointToScreen(SkalPoint)
        Using grabit As Graphics = Graphics.FromImage(Skalbackground)
            Try
                grabit.CopyFromScreen(ScreenSkalPoint.X, ScreenSkalPoint.Y, 0, 0, SkalScreenSize, CopyPixelOperation.SourceCopy)
            Catch ex As Exception
                Exit Sub
            End Try
        End Using
        SkalPixelColor = Skalbackground.GetPixel(0, 0)
        If SkalPixelColor <> Reg.RegRutEgenskaper.Skal_farg Then
            Call RitaSkalor()
        End If
    End Sub
    ''' <summary>
    ''' A double click on the limit text opens the same output-limits dialog as UT_Label, with the
    ''' same OutOpen check.
    ''' </summary>
    Private Sub UT_Limit_Label_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UT_Limit_Label.DoubleClick
        If Not BasicInfo.OutOpen Then
            Dim Utform As OutLimitsFormulär
            Utform = New OutLimitsFormulär(CInt(Me.Tag))
            Utform.ShowDialog()
        Else
            Call Beep()
        End If
    End Sub
    Private Sub UT_Limit_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UT_Limit_Label.Click

    End Sub
    ''' <summary>
    ''' Repositions the limit label whenever its visibility changes, so showing it from
    ''' PlaceraRegObjekt or Placera_UT_Label also lays it out.
    ''' </summary>
    Private Sub UT_Limit_Label_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UT_Limit_Label.VisibleChanged
        Call Placera_UT_Limit_Label()
    End Sub

    Private Sub ARV_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ARV_Label.Click

    End Sub

End Class
