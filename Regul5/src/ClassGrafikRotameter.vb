Imports System.Math
Imports System.Runtime.InteropServices

''' <summary>
''' Holds one flow meter graphic: its placement in pixels and as fractions, its signal source, its
''' colours and the WinForms panel it draws in. An Initiate method builds the panel and hooks up the
''' mouse and paint handlers. CalcScalePositions sets the travel onto which UpdateRotameter maps a
''' clamped 0–100 value, moving a filled circle along the tube. Controls, pens and brushes are
''' NonSerialized, so after deserialization they are Nothing: the Initiate methods create the panel,
''' SetRotameterColor creates the pen and indicator brush, and a forced UpdateRotameter creates the
''' erase brush.
''' </summary>
<Serializable()> _
Public Class ClassGrafikRotameter
    'OBS en kopia av denna fil ligger i Växthusreglerprojektet

    Public Const GrafikTyp = "rotameter"    'Identifierar grafiktypen rotameter, läggs inte i objektlistan

    ' Allmänna variabler (oberoende av bildinställningar)
    '*****************************************************
    Public ThisItemNr As Integer


    <NonSerialized()> _
    Public GrafikTimer As Timer 'Egen Timer som används för uppdatering då inte huvudtimern används
    Public OwnTimerUsed As Boolean      'Talar om att egen timer används(False=Nej,True=Ja)
    ''' <summary>
    ''' Set in the constructor from Tider.GrafikObjektUpdateRate for the visible picture when Tider
    ''' exists, otherwise 1.0.
    ''' </summary>
    Public UpdateRate As Single         'Talar om vilken uppdateringsfrekvens rotametern har

    Public BGPictureFileName As String      'Namn på fil med bakgrundsbild för rotametern
    Public BGUsed As Boolean                'Talar om att en bakgrundsbild används(False=Nej,True=Ja)
    Public BGValid As Boolean               'Talar om att bilden finns och var möjlig att använda
    Public StretchedImage As Image          'Sträckt bild
    Public OriginalImage As Image           'Originalbild

    Public SigTyp As Integer                'Anger vilken signaltyp som skall visas i rotametern
    Public SigNummer As Integer             'Anger signalnumret för signaltypen t ex reglernummer
    Public Used As Boolean                  'Avgör om den renderas på grafikbilden

    'Nedanstående är positionsdata i pixlar
    Public Riktning As Integer     '1 = uppåt, 2 = åt höger
    ''' <summary>
    ''' Panel location in the main form's client coordinates; the mouse-move handler updates it
    ''' while dragging.
    ''' </summary>
    Public XPosP As Integer        'Position på pixlar
    Public YPosP As Integer
    Public PanelBreddP As Integer  'Panelens bredd och höjd i pixlar
    Public PanelHöjdP As Integer

    'Plats för de värden som avser rutan avkortat till hela pixlar för enkel användning
    'F avser Float
    'P Integer
    'Absolut koordinatsättning
    Public RotBreddF As Single      'Bredden på rotametern anges som andel av P bredd 0 - 0,9999
    ''' <summary>
    ''' ConvertRotAreaToPixels turns these fractions into the P pixel fields as fraction times panel
    ''' size, e.g. 0.2 of a 135-pixel panel gives RotBreddP 27.
    ''' </summary>
    Public RotLängdF As Single      'Längden på rotametern anges som andel av P höjd 0 - 0,9999 
    Public RotTopF As Single        'Topläget på rotametern som andel av panelhöjden 0 - 0,9999
    Public RotBreddP As Integer
    Public RotLängdP As Integer
    Public RotTopP As Integer

    ''' <summary>
    ''' XPosRel and YPosRel are the panel position divided by the work area size, filled in by
    ''' ConvertRotAreaToRel.
    ''' </summary>
    Public XPosRel As Single        'Relativ koordinatsättning som andel av arbetsytans bredd och höjd
    Public YPosRel As Single
    Public WidthRel As Single
    Public LengthRel As Single

    Public RotameterColor As Color               'Anger färgen på rotameterstrecket
    <NonSerialized()> _
    Public RotameterPanel As Panel                 'Panel som rotametern läggs i
    ''' <summary>
    ''' Tube outline in panel client coordinates, recomputed from the panel size and fractions by
    ''' the paint handler and CalcAndDrawRotameterArea; UpdateRotameter positions the circle
    ''' relative to it.
    ''' </summary>
    <NonSerialized()> _
    Public RotameterRectangle As Rectangle         'Rektangeln som ritas i panelen
    ''' <summary>
    ''' Square bounds of the indicator: the side equals the tube width when upward and the tube
    ''' height when rightward, so the circle fills the tube across.
    ''' </summary>
    <NonSerialized()> _
    Public RotameterCircle As Rectangle            'Cirkeln som rörs med värdet
    <NonSerialized()> _
    Public RotameterLabel As Label               'Ett ljus som ändras upp eller ned
    Public Tag As Integer                        'Egen tag integer
    Public Comment As String                     'Kommentar till rektangelobjektet
    Public ToolTipText As String                 'Text som visas då man svävar över grafiksymbolen
    <NonSerialized()> _
    Public BGPictureBox As PictureBox            'PictureBox som används vid design
    ''' <summary>
    ''' Pixel offset last drawn; UpdateRotameter reads and writes it on the Grafiklista entry and
    ''' skips drawing while it is unchanged, unless forced.
    ''' </summary>
    Public PrevPos As Integer                    'Senaste position för indikatorcirkeln
    Public BlinkState As Boolean                 'Talar om vilken blinkstatus grafiksymbolen har 
    ''' <summary>
    ''' The paint handler draws nothing while this is False; mouse-down clears it for the length of
    ''' a drag and mouse-up sets it again.
    ''' </summary>
    Public RedrawRectangleFlag As Boolean        'Anger om rektangeln behöver ritas om, då bakgrundsbild används, detta minskar på
    '                                            'flimrigheten vid omritning

    <NonSerialized()>
    Public RotameterRecPen As Pen             'Pen för rektangeln
    <NonSerialized()> _
    Public RotameterCircleBrusch As SolidBrush    'Brusch för indikatorcirkeln
    ''' <summary>
    ''' Paints over the previous circle before the new one is drawn; the constructor makes it
    ''' transparent and a forced UpdateRotameter replaces it with the main form's back colour.
    ''' </summary>
    <NonSerialized()> _
    Public RotameterEraseCircleBrusch As SolidBrush    'Brusch för indikatorcirkeln som tar bort den tidigare indikatorcirkeln

    'Variabler för skalan
    '*************************
    Public ScaleTop As Integer                    'Positioner på den yttre skalan/slutpositionen
    Public ScaleBottom As Integer
    Public ScaleRight As Integer
    Public Scaleleft As Integer
    ''' <summary>
    ''' The pixel travel that UpdateRotameter multiplies the clamped 0–100 % fraction by.
    ''' </summary>
    Public ScaleLength As Integer                 'Längden

    ''' <summary>
    ''' Starts True so the first UpdateRotameter call erases nothing, since no circle has been drawn
    ''' yet; UpdateRotameter clears it on the list entry after drawing.
    ''' </summary>
    Public CircleFirstDraw As Boolean               'Talar om att cirkeln ritas första gången. I detta läge ritas inte bort den förra cirkeln


    ''' <summary>
    ''' Attaches the panel to the main form at XPosP/YPosP with the stored PanelBreddP x PanelHöjdP
    ''' size and, when a background image is used, loads it through Grafik.RotameterLoadImage. The
    ''' tube is then drawn by the paint handler as fractions of that panel. An existing panel is
    ''' reused, so only its placement and size are set again.
    ''' </summary>
    Sub InitiateRotameterWithBG()
        'Skapa panel och rita ut
        '***********************
        'Vid inläsning existerar redan panelen och vi skall inte skapa en ny, dock skall vi tilldela värden på form lod och top måste få stämma
        If IsNothing(RotameterPanel) Then       'Skapa inte ny om det redan finns någon (vid inläsning av bild)
            RotameterPanel = New Panel
            RotameterPanel.Tag = Tag        'För att skilja panel åt från varandra
        End If
        HuvudFormulär.Controls.Add(RotameterPanel)                                                    'Lägg till panel i huvudformulär

        RotameterPanel.BackColor = Color.Transparent                     'Gör panelens bakgrund genomskinlig
        ' Stretch makes the background image follow the panel size; mouse-down switches to None
        ' during a drag and mouse-up restores Stretch.
        RotameterPanel.BackgroundImageLayout = ImageLayout.Stretch
        RotameterPanel.Top = YPosP                                      'Placering i bildens x- och y-led
        RotameterPanel.Left = XPosP
        RotameterPanel.Width = PanelBreddP                             'Panelens ytterkanter 
        RotameterPanel.Height = PanelHöjdP

        If BGUsed = True Then
            Grafik.RotameterLoadImage(Me)
        End If

        ' The mouse handlers let the graphic be dragged and resized; the paint handler draws the
        ' tube and the circle at rest.
        AddHandler RotameterPanel.MouseDown, AddressOf HandleDynamicRotameterPanelMouseDown
        AddHandler RotameterPanel.MouseMove, AddressOf HandleDynamicRotameterPanelMouseMove
        AddHandler RotameterPanel.MouseUp, AddressOf HandleDynamicRotameterPanelMouseUp
        AddHandler RotameterPanel.Paint, AddressOf HandleDynamicRotameterPanelPaint
    End Sub

    ''' <summary>
    ''' Creates or reuses the panel without a background image and shrinks it to the tube itself.
    ''' With the defaults 135 x 200 and fractions 0.2, 0.85 and 0.05, the rectangle becomes X 54, Y
    ''' 10, width 27, height 170, and the panel becomes 27 x 170. The fractions are then reset to 1,
    ''' 1 and 0, so later fraction-based calculations treat the whole panel as the tube.
    ''' </summary>
    Sub InitiateRotameterNoBG()
        'Skapa panel och rita ut
        '***********************
        'Vid inläsning existerar redan panelen och vi skall inte skapa en ny, dock skall vi tilldela värden på form lod och top måste få stämma

        If IsNothing(RotameterPanel) Then       'Skapa inte ny om det redan finns någon (vid inläsning av bild)
            RotameterPanel = New Panel
            RotameterPanel.Tag = Tag        'För att skilja panel åt från varandra
        End If

        ' Zero sizes fall back to the same defaults the constructor uses.
        If PanelBreddP = 0 Then PanelBreddP = 135
        If PanelHöjdP = 0 Then PanelHöjdP = 200
        HuvudFormulär.Controls.Add(RotameterPanel)
        RotameterPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor   'För att vid flimring få bakgrundsfärg på den som ersätter bakgrundsbilden
        RotameterPanel.Top = YPosP
        RotameterPanel.Left = XPosP

        ' Single products are stored into Integer fields with banker's rounding, e.g. 135 * 0.2
        ' gives 27 and (135 - 27) / 2 gives 54.
        RotameterRectangle.Y = PanelHöjdP * RotTopF   'Placering upptill, då som andel av panelln 
        RotameterRectangle.X = (PanelBreddP - PanelBreddP * RotBreddF) / 2
        RotameterRectangle.Width = PanelBreddP * RotBreddF
        RotameterRectangle.Height = PanelHöjdP * RotLängdF

        RotameterPanel.Width = RotameterRectangle.Width  'Låt panelen ta formen av eventuell bildrektangel
        RotameterPanel.Height = RotameterRectangle.Height
        ' The stored size is copied back from the panel, so PanelBreddP and PanelHöjdP now equal
        ' the tube size.
        PanelBreddP = RotameterPanel.Width
        PanelHöjdP = RotameterPanel.Height


        'Sätt värden som anger full panel
        RotBreddF = 1.0
        ' With the panel now equal to the tube, fractions of 1, 1 and 0 make
        ' ConvertRotAreaToPixels map onto the whole panel.
        RotLängdF = 1.0
        RotTopF = 0.0

        'Tilldela events
        '***************
        AddHandler RotameterPanel.MouseDown, AddressOf HandleDynamicRotameterPanelMouseDown
        AddHandler RotameterPanel.MouseMove, AddressOf HandleDynamicRotameterPanelMouseMove
        AddHandler RotameterPanel.MouseUp, AddressOf HandleDynamicRotameterPanelMouseUp
        AddHandler RotameterPanel.Paint, AddressOf HandleDynamicRotameterPanelPaint

    End Sub

    ''' <summary>
    ''' Variant that shows the value as a bar label instead of a circle. All state is read from and
    ''' written to the Grafiklista entry for BildNr/ItemNr through late binding: its length, signal,
    ''' bit index, bit status, label, colours, location and PrevLength. The label is resized only
    ''' when the computed bar height changes or ForceUpdate is set.
    ''' </summary>
    Sub UpdateRotameterShape(ByVal BildNr As Integer, _
                             ByVal ItemNr As Integer, _
                             ByVal ForceUpdate As Boolean)
        'Denna uppdaterar värderingen av indikatorn enl spec
        Dim RotLength As Integer    'Längden i pixlar
        Dim NewPos As Integer       'Beräknarad position i pixlar från ett reglernv värde
        Dim Värde As Single         'Värdet från signalenkällan
        Dim AktuelltSigTyp As Integer    'Sigtyp vid start
        Dim AktuelltSigNummer As Integer    'Signummer vid start
        Dim AktuellBladdr As Integer

        'Ta reda på längd och signal
        '**************************************
        RotLength = Grafik.Grafiklista(BildNr)(ItemNr).längd
        AktuelltSigTyp = Grafik.Grafiklista(BildNr)(ItemNr).sigtyp     'Plocka sigtyp från regulatorn
        AktuelltSigNummer = Grafik.Grafiklista(BildNr)(ItemNr).SigNummer   'Plocka signr från regulatorn
        AktuellBladdr = Grafik.Grafiklista(BildNr)(ItemNr).bindex     'Plock blockets adress

        ' Edge detection: the colour is set only when the B bit differs from the stored Bstatus,
        ' so repeated calls with the same bit do no work.
        If B(Grafik.Grafiklista(BildNr)(ItemNr).bindex) <> Grafik.Grafiklista(BildNr)(ItemNr).Bstatus Then
            If B(Grafik.Grafiklista(BildNr)(ItemNr).bindex) Then
                Grafik.Grafiklista(BildNr)(ItemNr).RotameterLabel.backcolor = Grafik.Grafiklista(BildNr)(ItemNr).alternativRotameterColor    'Avvikande färg används när bit satts
                Grafik.Grafiklista(BildNr)(ItemNr).bstatus = True
            Else
                Grafik.Grafiklista(BildNr)(ItemNr).RotameterLabel.backcolor = Grafik.Grafiklista(BildNr)(ItemNr).RotameterColor    'Normal färg används när bit inte satts
                Grafik.Grafiklista(BildNr)(ItemNr).bstatus = False

            End If
        End If

        ' Types 1–4 and 6 pick a controller setpoint, actual value, output, load value or analog
        ' input; any other type, including 0, leaves Värde at 0.
        Select Case AktuelltSigTyp
            Case 1  'Bör
                Värde = Reg.Regulator(AktuelltSigNummer).Abörvärde
            Case 2  'Är
                Värde = Reg.Regulator(AktuelltSigNummer).Ärvärde
            Case 3  'Ut
                Värde = Reg.Regulator(AktuelltSigNummer).Utsignal
            Case 4  'Last
                Värde = LastInfo.Last(AktuelltSigNummer).Värde
            Case 6  'Analog
                Värde = A(AktuelltSigNummer)
        End Select

        'Begränsa värdet mellan 0 och 100%
        '*********************************
        If Värde > 100 Then Värde = 100
        ' Clamping keeps the bar inside the tube, e.g. 130 becomes 100 and -4 becomes 0.
        If Värde < 0 Then Värde = 0

        'Ta reda på nyposition utifrån värdet och beräknad position i pixlar
        '*******************************************************************
        NewPos = Värde / 100 * RotLength              'Ny beräknad pos utifrån värde i reglernv

        'Uppdatera endast om det är ny position eller om det är ett force utifrån
        '***********************************************************************
        If NewPos <> Grafik.Grafiklista(BildNr)(ItemNr).PrevLength Or ForceUpdate = True Then
            ' The bar grows upward from the bottom: with RotLength 100 and a value of 30, NewPos
            ' is 30, Top is location.Y + 70 and Height is 30. PrevLength is stored so the next
            ' unforced call skips an unchanged height.
            Grafik.Grafiklista(BildNr)(ItemNr).RotameterLabel.top = (Grafik.Grafiklista(BildNr)(ItemNr).location.Y + RotLength) - NewPos
            Grafik.Grafiklista(BildNr)(ItemNr).RotameterLabel.Height = NewPos
            Grafik.Grafiklista(BildNr)(ItemNr).PrevLength = NewPos   'Uppdatera senast ritade position
        End If
    End Sub

    ''' <summary>
    ''' Converts the F fractions into pixels, skipping a dimension whose panel size is not positive,
    ''' so a zero panel keeps the previous pixel values; the body is the same as
    ''' ConvertRotAreaToPixels.
    ''' </summary>
    Sub CalcRotAreaOnPanel()
        'Denna beräknar positionerna på rotametern som en del av hela panelbredden och höjden
        'Beroende på rotametertypen (dvs var i panelen den skall ligga)
        If PanelBreddP > 0 Then
            RotBreddP = RotBreddF * PanelBreddP        'Rotametrens bredd i pixlar och P form
        End If
        If PanelHöjdP > 0 Then
            RotLängdP = RotLängdF * PanelHöjdP          'Rotametrens längd i pixlar och  P form (som andel av panelens höjd)
            RotTopP = RotTopF * PanelHöjdP              'Rotametrens topläge i P form
        End If
    End Sub

    ''' <summary>
    ''' Pixel counterpart of the fractions, called by the constructor before CalcScalePositions,
    ''' which reads RotBreddP, RotLängdP and RotTopP. The defaults give 27, 170 and 10.
    ''' </summary>
    Sub ConvertRotAreaToPixels()

        If PanelBreddP > 0 Then
            RotBreddP = RotBreddF * PanelBreddP        'Rotametrens bredd i pixlar och P form
        End If
        If PanelHöjdP > 0 Then
            RotLängdP = RotLängdF * PanelHöjdP          'Rotametrens längd i pixlar och  P form (som andel av panelens höjd)
            RotTopP = RotTopF * PanelHöjdP              'Rotametrens topläge i P form
        End If
    End Sub

    ''' <summary>
    ''' Inverse of ConvertRotAreaToPixels, run only when the work area has a positive width and
    ''' height; e.g. RotBreddP 27 over PanelBreddP 135 gives 0.2. The / operator divides as floating
    ''' point, so a zero panel size gives infinity or NaN rather than an exception.
    ''' </summary>
    Sub ConvertPanelAreaToRel()
        If BasicInfo.WorkArea.Width > 0 And BasicInfo.WorkArea.Height > 0 Then
            RotBreddF = RotBreddP / PanelBreddP
            RotLängdF = RotLängdP / PanelHöjdP
            RotTopF = RotTopP / PanelHöjdP
        End If
    End Sub

    ''' <summary>
    ''' Stores the panel position as a fraction of the work area, e.g. XPosP 70 in a 1400-pixel-wide
    ''' work area gives 0.05, and stores the tube pixels as fractions of the panel. A zero divisor
    ''' gives infinity or NaN, since / divides as floating point.
    ''' </summary>
    Sub ConvertRotAreaToRel()
        'Denna konverterar rotomaterdimensioner till relativa värden
        'D.v.s. som en andel av arbetsytan
        XPosRel = XPosP / BasicInfo.WorkArea.Width
        YPosRel = YPosP / BasicInfo.WorkArea.Height

        RotBreddF = RotBreddP / PanelBreddP        'Rotametrens bredd som andel av panelens bredd
        RotLängdF = RotLängdP / PanelHöjdP          'Rotametrens längd som andel av panelens höjd
        RotTopF = RotTopP / PanelHöjdP              'Rotametrens topläge som andel av panelens höjd
    End Sub

    ''' <summary>
    ''' Sets the indicator travel from the pixel fields, so ConvertRotAreaToPixels must run first.
    ''' Upward example with the defaults: ScaleTop 10, ScaleBottom 10 + 170 - 27 = 153, ScaleLength
    ''' 143. Subtracting RotBreddP leaves room for the circle, whose diameter is the tube width, so
    ''' at 100 % it touches the top. Riktning values other than 1 and 2 leave the scale fields
    ''' unchanged.
    ''' </summary>
    Sub CalcScalePositions()
        'Denna rutin beräknar startposition och slutposition på skalan
        'Beroende på rotametertypen (dvs var i panelen den skall ligga)
        'Gäller både på yttre skalan och på värdeindkatorpositionen
        Select Case Riktning
            Case 1  'Är riktning uppåt?
                ScaleTop = RotTopP
                ScaleBottom = RotTopP + RotLängdP - RotBreddP
                ScaleLength = ScaleBottom - ScaleTop
            ' Rightward travel is the tube width less the circle, whose diameter is the tube
            ' height; UpdateRotameter adds NewPos to the rectangle's X.
            Case 2 'Skall riktning vara höger?
                ScaleRight = XPosP + RotBreddP
                Scaleleft = XPosP
                ScaleLength = RotBreddP - RotLängdP
        End Select


    End Sub

    ''' <summary>
    ''' Copies the design PictureBox's bounds into the panel size and position fields, then
    ''' refreshes the position text boxes of an open settings form. The form is found by comparing
    ''' type names over Application.OpenForms and taking the first match; when none is open, only
    ''' the fields change.
    ''' </summary>
    Sub ShowNewRecPictureBoxPositionAndSize()
        PanelBreddP = BGPictureBox.Width
        PanelHöjdP = BGPictureBox.Height
        XPosP = BGPictureBox.Left
        YPosP = BGPictureBox.Top
        Dim MyTyp As String = GetType(GrafikRotameterFormulär).Name
        Dim MyForm As GrafikRotameterFormulär = _
            (From w As Form In Application.OpenForms _
            Where w.GetType().Name = MyTyp _
            Select w).FirstOrDefault

        If MyForm IsNot Nothing Then
            MyForm.PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Moves only the panel: the parameters share the names XPosP and YPosP and shadow the fields,
    ''' so the stored position is left unchanged. It does nothing when no panel exists yet.
    ''' </summary>
    Sub PlaceRotameterPanel(ByVal XposP As Integer, ByVal YposP As Integer)
        'Denna rutin placerar rectanglepanel på skärmen t ex vid en translatering (förflyttning)
        If IsNothing(RotameterPanel) Then Exit Sub
        RotameterPanel.Top = YposP
        RotameterPanel.Left = XposP
    End Sub

    ''' <summary>
    ''' Resizes this instance's panel to the size stored in the given object; it has no effect
    ''' before a panel exists.
    ''' </summary>
    Sub SizeRotameterPanel(ByRef MyGrafikRotameterObjekt As ClassGrafikRotameter)
        'Denna rutin ändrar storleken på rectanglepanel
        If IsNothing(RotameterPanel) Then Exit Sub
        RotameterPanel.Width = MyGrafikRotameterObjekt.PanelBreddP
        RotameterPanel.Height = MyGrafikRotameterObjekt.PanelHöjdP
    End Sub

    ''' <summary>
    ''' Rebuilds the outline pen and indicator brush after RotameterColor changes or after
    ''' deserialization, where both are Nothing; the erase brush is not touched.
    ''' </summary>
    Sub SetRotameterColor()
        RotameterRecPen = New Pen(RotameterColor)
        RotameterCircleBrusch = New SolidBrush(RotameterColor)
    End Sub

    ''' <summary>
    ''' Forces a repaint with RedrawRectangleFlag set, so the paint handler draws the tube and the
    ''' circle at rest. It then recomputes the rectangle and, when Draw is True, outlines it again
    ''' through CreateGraphics; that outline is lost on the next repaint. The flag and panel come
    ''' from the passed object, while the rectangle and pen are this instance's fields.
    ''' </summary>
    Sub CalcAndDrawRotameterArea(ByRef MyGrafikRotameterObjekt As ClassGrafikRotameter, ByRef Draw As Boolean)
        'Denna rutin beräknar rektangeln inuti panelen och ritar ut den
        If BGUsed = True Then
            MyGrafikRotameterObjekt.RedrawRectangleFlag = True
            ' Refresh paints at once, so the flag must already be True here for the paint handler
            ' to draw.
            MyGrafikRotameterObjekt.RotameterPanel.Refresh()
            MyGrafikRotameterObjekt.RedrawRectangleFlag = True        'Anger att rektangeln kan ritas ut
            RotameterRectangle.Y = MyGrafikRotameterObjekt.PanelHöjdP * MyGrafikRotameterObjekt.RotTopF   'Placering upptill, då som andel av panelln 
            RotameterRectangle.X = (MyGrafikRotameterObjekt.PanelBreddP - MyGrafikRotameterObjekt.PanelBreddP * MyGrafikRotameterObjekt.RotBreddF) / 2
            RotameterRectangle.Width = MyGrafikRotameterObjekt.PanelBreddP * MyGrafikRotameterObjekt.RotBreddF
            RotameterRectangle.Height = MyGrafikRotameterObjekt.PanelHöjdP * MyGrafikRotameterObjekt.RotLängdF

            If Draw = True Then      'Denna funktion används antigen med en aktuell grafikobjektpanel eller en ny vid design
                MyGrafikRotameterObjekt.RotameterPanel.CreateGraphics.DrawRectangle(RotameterRecPen, RotameterRectangle)
            End If
        Else
            MyGrafikRotameterObjekt.RedrawRectangleFlag = True
            MyGrafikRotameterObjekt.RotameterPanel.Refresh()
            MyGrafikRotameterObjekt.RedrawRectangleFlag = True        'Anger att rektangeln kan ritas ut
            ' Without a background the tube fills the panel with a 1-pixel inset, e.g. a 27 x 170
            ' panel gives a 25 x 168 rectangle at 1,1. The panel is then set to the rectangle plus
            ' 2, which keeps it at 27 x 170.
            RotameterRectangle.Y = 1
            RotameterRectangle.X = 1
            RotameterRectangle.Width = PanelBreddP - 2
            RotameterRectangle.Height = PanelHöjdP - 2
            RotameterPanel.Width = RotameterRectangle.Width + 2
            RotameterPanel.Height = RotameterRectangle.Height + 2

            If Draw = True Then      'Denna funktion används antigen med en aktuell grafikobjektpanel eller en ny vid design
                MyGrafikRotameterObjekt.RotameterPanel.CreateGraphics.DrawRectangle(RotameterRecPen, RotameterRectangle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the indicator circle to the current signal value. ForceUpdate sizes the circle from
    ''' the rectangle and rebuilds the erase brush; later calls redraw only when the pixel position
    ''' changes. Drawing goes through CreateGraphics and is not kept across repaints. First-draw and
    ''' previous-position state are read from the Grafiklista entry, while the circle, brushes,
    ''' panel and ScaleLength belong to this instance.
    ''' </summary>
    Sub UpdateRotameter(ByVal BildNr As Integer, _
                         ByVal ItemNr As Integer, _
                         ByVal ForceUpdate As Boolean)
        'Denna uppdaterar värderingen av indikatorn (cirkeln) enl spec
        Dim NewPos As Integer       'Beräknad position i pixlar från ett reglernv värde
        Dim Värde As Single         'Värdet från signalenkällan
        Dim AktuelltSigTyp As Integer    'Sigtyp vid start
        Dim AktuelltSigNummer As Integer    'Signummer vid start


        'Ta reda på signaltyp och signalnummer
        '********************************************************************************
        AktuelltSigTyp = Grafik.Grafiklista(BildNr)(ItemNr).sigtyp     'Plocka sigtyp från regulatorn
        AktuelltSigNummer = Grafik.Grafiklista(BildNr)(ItemNr).SigNummer   'Plocka signr från regulatorn

        If ForceUpdate = True Then
            ' The old circle is painted over in the main form's back colour.
            RotameterEraseCircleBrusch = New SolidBrush(HuvudFormulär.BackColor)
            Select Case Riktning
                Case 1  'Är riktning uppåt?
                    RotameterCircle.Width = RotameterRectangle.Width
                    RotameterCircle.Height = RotameterRectangle.Width
                    RotameterCircle.X = RotameterRectangle.X
                Case 2 'Skall riktning vara höger eller vänster?
                    RotameterCircle.Width = RotameterRectangle.Height
                    RotameterCircle.Height = RotameterRectangle.Height
                    RotameterCircle.Y = RotameterRectangle.Y
            End Select
        End If


        ' Same signal selection as UpdateRotameterShape; unknown types leave Värde at 0, which
        ' puts the circle at the bottom or left end.
        Select Case AktuelltSigTyp
            Case 1  'Bör
                Värde = Reg.Regulator(AktuelltSigNummer).Abörvärde
            Case 2  'Är
                Värde = Reg.Regulator(AktuelltSigNummer).Ärvärde
            Case 3  'Ut
                Värde = Reg.Regulator(AktuelltSigNummer).Utsignal
            Case 4  'Last
                Värde = LastInfo.Last(AktuelltSigNummer).Värde
            Case 6  'Analog
                Värde = A(AktuelltSigNummer)
        End Select

        'Begränsa värdet mellan 0 och 100%
        '*********************************
        If Värde > 100 Then Värde = 100
        ' Clamping keeps the circle within ScaleLength of the start of the tube.
        If Värde < 0 Then Värde = 0

        'Ta reda på nyposition utifrån värdet och beräknad position i pixlar
        '*******************************************************************
        NewPos = Värde / 100 * ScaleLength              'Ny beräknad pos utifrån värde i reglernv


        'Uppdatera endast om det är ny position eller om det är force
        '************************************************************
        If NewPos <> Grafik.Grafiklista(BildNr)(ItemNr).PrevPos Or ForceUpdate = True Then
            ' The old circle is erased before moving; this is skipped on the first draw because no
            ' circle exists yet.
            If Grafik.Grafiklista(BildNr)(ItemNr).CircleFirstDraw = False Then
                Using EraseGraphics As Graphics = RotameterPanel.CreateGraphics
                    EraseGraphics.FillEllipse(RotameterEraseCircleBrusch, RotameterCircle)     'Rita bort förra värdet
                End Using
            End If
            Grafik.Grafiklista(BildNr)(ItemNr).CircleFirstDraw = False   'Flaggen som talar om att bilden ritas första gången nollas nu
            Select Case Grafik.Grafiklista(BildNr)(ItemNr).Riktning
                Case 1  'Är riktning uppåt?
                    ' Upward: 0 % puts the circle ScaleLength below the rectangle top and 100 % at
                    ' the top. With ScaleLength 143 and a value of 50, 0.5 * 143 = 71.5 rounds
                    ' (banker's) to 72, so Y = rectangle Y + 71.
                    RotameterCircle.Y = (Grafik.Grafiklista(BildNr)(ItemNr).RotameterRectangle.Y + ScaleLength) - NewPos
                Case 2 'Skall riktning vara höger eller vänster?
                    ' Rightward: the circle moves right from the rectangle's left edge by NewPos
                    ' pixels.
                    RotameterCircle.X = Grafik.Grafiklista(BildNr)(ItemNr).RotameterRectangle.x + NewPos
            End Select

            Using DrawGraphics As Graphics = RotameterPanel.CreateGraphics
                DrawGraphics.FillEllipse(RotameterCircleBrusch, RotameterCircle)         'Rita ut ny indikatorcirkel
            End Using
            ' Storing the drawn position lets the next unforced call skip an identical position.
            Grafik.Grafiklista(BildNr)(ItemNr).PrevPos = NewPos   'Uppdatera senast ritade position
        End If
    End Sub

    ''' <summary>
    ''' Timer tick: redraws the indicator of item ThisItemNr in the currently visible picture
    ''' BasicInfo.VBild without forcing, so nothing is drawn unless the position changed.
    ''' </summary>
    Sub GrafikTimerTickHandler(ByVal sender As Object, ByVal e As EventArgs)
        'Denna rutin tar hand om timerns tick och ser till att indikatorn uppdateras

        Dim MyTimer As Timer    'Aktuell timer som avbrottet kom från
        MyTimer = sender       'Den till avbrottsrutinen knutna timern är avsändaren (dvs objektet)

        'Användaren kommer åt data genom att avgöra vilken timer (MyTimer) som sänt avbrottet

        UpdateRotameter(BasicInfo.VBild, ThisItemNr, False)   'Uppdatera indikatorn, samma rutin som i fallet med intern timer

    End Sub

    ''' <summary>
    ''' Sets defaults for a new graphic: background image on, no signal, and a 135 x 200 panel 35
    ''' pixels inside the work area. The tube is 0.2 wide, 0.85 long and starts 0.05 down. It then
    ''' derives the pixels (27, 170, 10) and the upward scale (length 143) and creates the red pen
    ''' and brushes. No panel is created here; an Initiate method does that.
    ''' </summary>
    Public Sub New(ByVal MyItemNr As Integer)
        ThisItemNr = MyItemNr
        BGPictureFileName = "RotameterDefault.png"
        BGUsed = True
        BGValid = True
        OriginalImage = Nothing
        StretchedImage = Nothing
        SigTyp = 0
        SigNummer = 0
        Used = True
        ToolTipText = ""

        OwnTimerUsed = False
        ' When Tider does not exist yet, 1.0 is used as the update rate.
        If Not IsNothing(Tider) Then
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1.0
        End If


        'Initierings värden
        '*******************
        Riktning = 1
        XPosP = BasicInfo.WorkArea.x + 35          'Position i pixlar
        YPosP = BasicInfo.WorkArea.Y + 35
        PanelBreddP = 135
        PanelHöjdP = 200
        XPosRel = 0.0           'Startvärden för relativa koordinater
        YPosRel = 0.0
        WidthRel = 0.0
        LengthRel = 0.0
        RotBreddF = 0.2      'Går enl TimeL får starta med denna
        RotLängdF = 0.85      'Går enl TimeL får starta med denna
        RotTopF = 0.05          'Går enl TimeL men då synligt får starta med denna
        RotBreddP = 0           'Även pixelvärdena nollas
        RotLängdP = 0
        RotTopP = 0
        ConvertRotAreaToPixels()
        CalcScalePositions()
        RotameterColor = Color.Red          'Talar vilken färg indikatorn har
        RotameterRecPen = New Pen(RotameterColor)
        RotameterCircleBrusch = New SolidBrush(RotameterColor)
        ' Transparent until a forced UpdateRotameter sets the main form's back colour.
        RotameterEraseCircleBrusch = New SolidBrush(Color.Transparent)
        Tag = 0                                 'Labeln egen tag
        Comment = ""            'Kommentar som talar om var objektet utnyttjas
        PrevPos = 0
        BlinkState = False
        RedrawRectangleFlag = True            'Anger att rektangeln kan ritas ut
        CircleFirstDraw = True      'I detta läge ritas inte bort den förra cirkeln

    End Sub

    ''' <summary>
    ''' Starts a drag by storing the pointer's offset from the panel's top-left in
    ''' HuvudFormulär.off. MouseMove subtracts the same offset, so the panel keeps its grab point.
    ''' </summary>
    Private Sub HandleDynamicRotameterPanelMouseDown(ByVal sender As Object, ByVal e As System.EventArgs)

        'Kolla mouse position vid insprungspunkten & form
        HuvudFormulär.off.X = Control.MousePosition.X - RotameterPanel.Left      'Object pos i x-led
        HuvudFormulär.off.Y = Control.MousePosition.Y - RotameterPanel.Top       'Object pos i y-led
        RotameterPanel.BackColor = Color.Transparent
        BlinkState = False                      'Om blinkbild är vald sätts detta till neutralt tillstånd

        ' Turning off stretching and clearing the flag stop the image from being rescaled and the
        ' tube from being drawn while the panel moves.
        RotameterPanel.BackgroundImageLayout = ImageLayout.None   'Ingen sträckning av bilden vid förflyttning
        RedrawRectangleFlag = False                             'Flaggan nollas vid musrörelse

    End Sub

    ''' <summary>
    ''' Switches between move and resize: within 35 pixels of the lower-right corner on both axes,
    ''' the cursor becomes a cross and a left-button drag resizes; elsewhere the drag moves the
    ''' panel. sender is typed Object, so its members are late bound and need Option Strict Off.
    ''' </summary>
    Private Sub HandleDynamicRotameterPanelMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Detta hanterar musrörelse och bestämmer om markören skall vara kryss
        'eller normalform och utför OCKSÅ ändringen av objektet
        'Kolla hur nära högra nedre hörnet muspekaren befinner sig!
        '**********************************************************
        Dim LowerRight As Point
        Dim DiffX As Integer
        Dim DiffY As Integer
        Dim InCornerFlag As Boolean

        LowerRight.X = sender.right         'Finn panelens rectangel högra nedre hörn 
        LowerRight.Y = sender.bottom

        DiffX = Math.Abs(LowerRight.X - Control.MousePosition.X)   'Mäter avståndet till musen
        ' The corner is in the main form's client coordinates and the pointer in screen
        ' coordinates; the form's Top and the menu height are added to compare them vertically.
        DiffY = Math.Abs(LowerRight.Y - Control.MousePosition.Y + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)   '+ formhöjd + menyhöjd

        If DiffX < 35 And DiffY < 35 Then           'Är vi nära?
            sender.cursor = Cursors.Cross   'Sätt markören till kryss om så
            InCornerFlag = True
        Else
            sender.cursor = Cursors.Arrow 'Annars normal pil
            InCornerFlag = False
        End If

        If e.Button() = MouseButtons.Left Then
            If InCornerFlag = False Then
                'Om vänster musknapp trycks in skall d.v.s drag och vi hamnat utanför hörnet ändra pos
                sender.Left = Control.MousePosition.X - HuvudFormulär.off.X 'välj till vänster
                sender.Top = Control.MousePosition.Y - HuvudFormulär.off.Y   'välj till topp
                XPosP = sender.Left           'Uppdatera globala variablerna
                YPosP = sender.Top
            Else
                ' e.X and e.Y are relative to the panel, so the new size is the pointer's distance
                ' from its top-left, e.g. a pointer at 60,180 gives 60 x 180.
                sender.width = e.X            'Ändra panel och rectanglebredd
                sender.height = e.Y            'Ändra panel och rectangel höjd
                PanelBreddP = sender.width           'Uppdatera globala variablerna
                PanelHöjdP = sender.height
            End If

            'Nedanstående ser till att panelens position åt toppen och vänstersidan inte blir mindre än 1
            '*************************************************************************************************
            If sender.Left < 1 Then     'Förhindra skridning ned under 1
                sender.left = 1
            End If
            If sender.top < 1 Then     'Förhindra skridning ned under 1
                sender.top = 1
            End If


        End If
    End Sub

    ''' <summary>
    ''' Ends a drag: refreshes and activates an open settings form found by type name, restores
    ''' image stretching, clamps the position to at least 1, re-enables tube drawing and refreshes
    ''' the main form so the panel repaints.
    ''' </summary>
    Private Sub HandleDynamicRotameterPanelMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Denna delen utförs när formen släpps vid förflyttning varvid nu skarp 
        'Rectangle kan åter visas

        Dim MyTyp As String = GetType(GrafikRotameterFormulär).Name

        Dim MyForm As GrafikRotameterFormulär = _
            (From w As Form In Application.OpenForms _
            Where w.GetType().Name = MyTyp _
            Select w).FirstOrDefault

        If MyForm IsNot Nothing Then
            MyForm.PopulatePosTextBoxes()
            MyForm.activate()     'Aktivera formuläret
        End If

        RotameterPanel.BackgroundImageLayout = ImageLayout.Stretch          'Detta gör att bilden åter sträcks

        If sender.Left < 1 Then     'Förhindra skridning ned under 1
            sender.left = 1
        End If
        If sender.top < 1 Then     'Förhindra skridning ned under 1
            sender.top = 1
        End If

        RedrawRectangleFlag = True        'Anger att rektangeln kan ritas ut
        ' The refresh must come after the flag is set, or the repaint would draw no tube.
        HuvudFormulär.Refresh()             'Uppdatera formuläret så att allt blir så nytt
    End Sub

    ''' <summary>
    ''' Draws the tube outline and the circle at its zero position, only while RedrawRectangleFlag
    ''' is True and BasicInfo.PMode is 2. The rectangle and circle it writes are what
    ''' UpdateRotameter later moves the circle from.
    ''' </summary>
    Sub HandleDynamicRotameterPanelPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        'Denna rutin ritar aktuell rektangel och cirkel
        If RedrawRectangleFlag = True AndAlso BasicInfo.PMode = BasicInfo.ProgramMode.Design Then     'Om flaggan RedrawRectangleFlag högt rita ut rektangeln
            If BGUsed = True Then   'Bakgrundsbild används

                ' With a background, the tube is centred horizontally from the fractions. For the
                ' defaults on a 135 x 200 panel: X 54, Y 10, 27 x 170, and a 27 x 27 circle at Y
                ' 10 + 170 - 27 = 153, the bottom of the tube.
                RotameterRectangle.Y = PanelHöjdP * RotTopF   'Placering upptill, då som andel av panelln 
                RotameterRectangle.X = (PanelBreddP - PanelBreddP * RotBreddF) / 2
                RotameterRectangle.Width = PanelBreddP * RotBreddF
                RotameterRectangle.Height = PanelHöjdP * RotLängdF

                Select Case Riktning
                    Case 1  'Är riktning uppåt?
                        RotameterCircle.Width = RotameterRectangle.Width
                        RotameterCircle.Height = RotameterRectangle.Width
                        RotameterCircle.X = RotameterRectangle.X
                        RotameterCircle.Y = RotameterRectangle.Y + RotameterRectangle.Height - RotameterRectangle.Width
                    Case 2 'Skall riktning vara höger eller vänster?
                        RotameterCircle.Width = RotameterRectangle.Height
                        RotameterCircle.Height = RotameterRectangle.Height
                        ' Rightward with a background, the circle at rest sits at the left end of
                        ' the tube.
                        RotameterCircle.X = RotameterRectangle.X
                        RotameterCircle.Y = RotameterRectangle.Y
                End Select


                ' Painting here with e.Graphics is redone on every repaint, unlike the
                ' CreateGraphics drawing in UpdateRotameter.
                e.Graphics.DrawRectangle(RotameterRecPen, RotameterRectangle)
                e.Graphics.FillEllipse(RotameterCircleBrusch, RotameterCircle)
            Else         'Ingen bakgrundsbild, utnyttja hela panelen

                ' Without a background, the tube fills the panel with a 1-pixel inset, matching
                ' CalcAndDrawRotameterArea.
                RotameterRectangle.Y = 1   'Utnyttja hela panelen
                RotameterRectangle.X = 1
                RotameterRectangle.Width = PanelBreddP - 2
                RotameterRectangle.Height = PanelHöjdP - 2

                Select Case Riktning
                    Case 1  'Är riktning uppåt?
                        RotameterCircle.Width = RotameterRectangle.Width
                        RotameterCircle.Height = RotameterRectangle.Width
                        RotameterCircle.X = RotameterRectangle.X
                        RotameterCircle.Y = RotameterRectangle.Y + RotameterRectangle.Height - RotameterRectangle.Width
                    Case 2 'Skall riktning vara höger eller vänster?
                        RotameterCircle.Width = RotameterRectangle.Height
                        RotameterCircle.Height = RotameterRectangle.Height
                        ' Rightward without a background, the circle at rest sits at the left end.
                        RotameterCircle.X = RotameterRectangle.X
                        RotameterCircle.Y = RotameterRectangle.Y
                End Select


                e.Graphics.DrawRectangle(RotameterRecPen, RotameterRectangle)
                e.Graphics.FillEllipse(RotameterCircleBrusch, RotameterCircle)
            End If
        End If
    End Sub

End Class
