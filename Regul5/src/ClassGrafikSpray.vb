<Serializable()>
Partial Public Class ClassGrafikSpray

    Public Const GrafikTyp As String = "spray"
    Public SigTyp As Integer = 0
    Public SigNummer As Integer = 0
    Public Used As Boolean = True
    Public ToolTipText As String = ""

    <NonSerialized()>
    Public GrafikTimer As Timer
    Public OwnTimerUsed As Boolean = False
    Public UpdateRate As Single

    Public DropType As Integer
    Public AIndex As Integer
    Public Location As Point

    Public BottomWidthP As Integer
    Public HeightP As Integer
    Public TopWidthP As Integer
    Public MaxlevelP As Integer
    Public XPosP As Integer
    Public YPosP As Integer

    Public XPosRel As Single
    Public YPosRel As Single
    Public BottomWidthRel As Single
    Public HeightRel As Single
    Public TopWidthRel As Single
    Public MaxLevelRel As Single

    Public SprayColor As Color

    <NonSerialized()>
    Public SprayPanel As Panel

    <NonSerialized()>
    Public SprayPolygon() As Point

    Public DroppBredd As Integer
    Public DroppHöjd As Integer

    Public Intensitet As Integer
    Public Tag As Integer
    Public Comment As String
    Public BlinkState As Boolean

    <NonSerialized()>
    Public SprayDrawDropBrush As SolidBrush

    <NonSerialized()>
    Public SprayEraseDropBrush As SolidBrush

    <NonSerialized()>
    Public SprayPolygonPen As Pen

    Public YLengthP As Integer
    Public YLengthAirP As Integer
    Public YPosRandom As Single
    Public XPosRandom As Single
    Public XDiff As Single
    Public MaxY As Integer
    Public MinY As Integer
    Public MaxX As Integer
    Public MinX As Integer
    Public DropStatus As Boolean

    ''' <summary>
    ''' Makes sure the panel exists, reusing it if present, and puts it on the main form with
    ''' the view's background colour, or the form's colour when the view has no background
    ''' image. It then sizes the panel from the pixel fields and hooks up the mouse and paint
    ''' handlers that drive editing and outline drawing.
    ''' </summary>
    Public Sub InitiateSprayPanel()

        If IsNothing(SprayPanel) Then
            SprayPanel = New Panel
            SprayPanel.Tag = Tag

        End If

        HuvudFormulär.Controls.Add(SprayPanel)

        If BildEgenskaper(BasicInfo.VBild).BGBildUsed Then
            SprayPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor
        Else
            SprayPanel.BackColor = HuvudFormulär.BackColor
        End If

        SprayPanel.Top = YPosP
        SprayPanel.Left = XPosP
        SprayPanel.Width = BottomWidthP
        SprayPanel.Height = HeightP

        ' Beräkna trapetsoid punkter

        CalcTrapetsoidCoordinates()

        ' The panel's mouse handlers write position and size back into XPosP, YPosP,
        ' BottomWidthP and HeightP, so later conversions use the edited pixel values.
        RemoveHandler SprayPanel.MouseDown, AddressOf HandleDynamicSprayPanelMouseDown
        RemoveHandler SprayPanel.MouseMove, AddressOf HandleDynamicSprayPanelMouseMove
        RemoveHandler SprayPanel.MouseUp, AddressOf HandleDynamicSprayPanelMouseUp
        RemoveHandler SprayPanel.Paint, AddressOf HandleDynamicSprayPanelPaint
        AddHandler SprayPanel.MouseDown, AddressOf HandleDynamicSprayPanelMouseDown
        AddHandler SprayPanel.MouseMove, AddressOf HandleDynamicSprayPanelMouseMove
        AddHandler SprayPanel.MouseUp, AddressOf HandleDynamicSprayPanelMouseUp
        AddHandler SprayPanel.Paint, AddressOf HandleDynamicSprayPanelPaint

    End Sub

    ''' <summary>
    ''' Derives the top width and the max-level height from the relative fields, using the
    ''' current panel size. For example, TopWidthRel 0.2, BottomWidthP 70, MaxLevelRel 90 and
    ''' HeightP 90 give TopWidthP 14 and MaxlevelP 81.
    ''' </summary>
    Public Sub ConvertSprayAreaToPixels()
        If IsNothing(SprayPanel) Then
            Exit Sub
        End If

        If BasicInfo.WorkArea.Width > 0 And BasicInfo.WorkArea.Height > 0 Then
            TopWidthP = TopWidthRel * BottomWidthP
            MaxlevelP = MaxLevelRel / 100 * HeightP

            ' XDiff is how much wider the bottom is than the top. CalcRandomPoint spreads it
            ' linearly over the height, so while it stays 0 every row is only TopWidthP wide.
            XDiff = BottomWidthP - TopWidthP
            ' Drops fall over the full height here; CalcYLength shortens this when a signal is
            ' assigned to AIndex.
            YLengthP = HeightP
        End If
    End Sub

    ''' <summary>
    ''' Inverse of the pixel conversion. Position and size become fractions of the work area,
    ''' top width a fraction of the bottom width, and max level a percentage of the height.
    ''' </summary>
    Public Sub ConvertSprayAreaToRel()
        If IsNothing(SprayPanel) Then
            Exit Sub
        End If

        If BasicInfo.WorkArea.Width > 0 And BasicInfo.WorkArea.Height > 0 Then
            XPosRel = XPosP / BasicInfo.WorkArea.Width
            YPosRel = YPosP / BasicInfo.WorkArea.Height
            BottomWidthRel = BottomWidthP / BasicInfo.WorkArea.Width
            HeightRel = HeightP / BasicInfo.WorkArea.Height
            TopWidthRel = TopWidthP / BottomWidthP
            MaxLevelRel = MaxlevelP / HeightP * 100

        End If
    End Sub


    Public Sub PlaceSprayPanel(ByVal XpoSP As Integer, ByVal YpoSP As Integer)
        If IsNothing(SprayPanel) Then
            Exit Sub
        End If

        SprayPanel.Top = YpoSP
        SprayPanel.Left = XpoSP

    End Sub

    ''' <summary>
    ''' Size comes from the object passed in, not from this instance's own fields.
    ''' </summary>
    Public Sub SizeSprayPanel(ByRef MyGrafikSprayObjekt As ClassGrafikSpray)
        If IsNothing(SprayPanel) Then
            Exit Sub
        End If

        SprayPanel.Width = MyGrafikSprayObjekt.BottomWidthP
        SprayPanel.Height = MyGrafikSprayObjekt.HeightP

    End Sub


    ''' <summary>
    ''' Only the outline pen is rebuilt; the drop brushes keep the colour set in the
    ''' constructor.
    ''' </summary>
    Public Sub SetSprayColor()
        SprayPolygonPen = New Pen(SprayColor)
    End Sub

    Public Sub CalcYLength()

        ' Beräkna maskinens dragnings verkan på gluggbredden

        If AIndex > 0 Then

            ' A higher A value gives a shorter drop column. With YLengthAirP 10, A 30 and
            ' MaxlevelP 80, YLengthP = 10 + 0.7 * 80 = 66; at A 100 only YLengthAirP remains.
            YLengthP = YLengthAirP + (100 - A(AIndex)) / 100 * MaxlevelP

        Else
            YLengthP = HeightP

        End If

    End Sub

    ''' <summary>
    ''' The DropStatus parameter hides the field of the same name. Each call places Intensitet
    ''' drops, and every one of them is either drawn or erased according to it.
    ''' </summary>
    Public Sub CalcRandomPoint(ByRef DropStatus As Boolean)

        ' Beräknar en slumpmässig punkt i obj.
        ' Om intensitetsvärdet är > 1 genererar proceduren flera punkter

        Dim YBredd As Single
        Dim XStartPos As Single
        Dim IntensitetsCounter As Integer
        Dim Slump2, Slump1 As Single

        If AIndex > 0 Then
            CalcYLength()
        End If

        ' An Intensitet of 0 or less draws nothing.
        For IntensitetsCounter = 1 To Intensitet

            ' höjden Y 1 = X 1, höjden Y ... antar värden på skalan 1.....etc.

            ' Sätt Ypos relativa värde

            Slump1 = Rnd()

            ' Ceiling(Slump2 * YLengthP) - 1 yields a row from 0 to YLengthP - 1, measured
            ' from the top of the panel.
            Slump2 = Rnd()

            ' sätt till slumpat värde 
            YPosRandom = CInt(Math.Ceiling(Slump2 * YLengthP)) - 1

            ' Row width grows from TopWidthP at the top toward BottomWidthP. With HeightP 90,
            ' TopWidthP 10, XDiff 60 and row 45: 45 / 90 * 60 + 10 = 40.
            YBredd = YPosRandom / HeightP * XDiff + TopWidthP

            ' Centres the row in the panel. With BottomWidthP 70 and a width of 40, the row
            ' starts at x = 15, so x lands between 15 and 54.
            XStartPos = (BottomWidthP / 2.0F) - YBredd / 2

            XPosRandom = CInt(Math.Ceiling(Slump1 * YBredd)) + XStartPos - 1

            ' The extremes only ever widen in this class; MinX and MinY start at 0.
            If XPosRandom > MaxX Then
                MaxX = CInt(XPosRandom)
            End If

            If XPosRandom < MinX Then
                MinX = CInt(XPosRandom)
            End If

            If YPosRandom > MaxY Then
                MaxY = CInt(YPosRandom)
            End If

            If YPosRandom < MinY Then
                MinY = CInt(YPosRandom)
            End If

            ' DropType 1 gives rectangular drops, any other value ellipses. Erasing paints in
            ' the background colour, so undrawn ticks wear old drops away. None of this
            ' drawing is kept when the panel repaints.
            Using g As Graphics = SprayPanel.CreateGraphics()
            If DropType = 1 Then

                If DropStatus = True Then
                    g.FillRectangle(SprayDrawDropBrush, XPosRandom, YPosRandom, DroppBredd, DroppHöjd)
                Else
                    g.FillRectangle(SprayEraseDropBrush, XPosRandom, YPosRandom, DroppBredd, DroppHöjd)
                End If
            Else

                If DropStatus = True Then
                    g.FillEllipse(SprayDrawDropBrush, XPosRandom, YPosRandom, DroppBredd, DroppHöjd)
                Else
                    g.FillEllipse(SprayEraseDropBrush, XPosRandom, YPosRandom, DroppBredd, DroppHöjd)
                End If
            End If
            End Using

        Next

    End Sub

    ''' <summary>
    ''' Defaults for a new spray. The relative fields stay 0, except MaxLevelRel at 90, until
    ''' ConvertSprayAreaToRel runs.
    ''' </summary>
    Public Sub New()

        If Not IsNothing(Tider) Then
            ' UpdateRate comes from the current view's setting when Tider exists, otherwise 1.
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1.0!
        End If

        DropType = 1
        AIndex = 0

        XPosP = BasicInfo.WorkArea.X + 20 + 15
        YPosP = BasicInfo.WorkArea.Y + 20 + 15

        BottomWidthP = 70
        HeightP = 90
        TopWidthP = 10
        MaxlevelP = 80
        'Skala till förhållande 1 är höjd SprayYStart+Height 
        'Skala till förhållande 0,8 är Höjd SprayYstart+0.8*Height 

        XPosRel = 0
        YPosRel = 0
        BottomWidthRel = 0
        HeightRel = 0
        TopWidthRel = 0
        MaxLevelRel = 90

        YLengthP = HeightP

        YPosRandom = 0
        XPosRandom = 0
        XDiff = 0

        DropStatus = False
        DroppBredd = 1
        DroppHöjd = 1
        Intensitet = 1

        SprayColor = Color.Red
        SprayPolygonPen = New Pen(SprayColor)

        SprayDrawDropBrush = New SolidBrush(SprayColor)
        ' The erase brush takes the current view's background colour at construction time.
        SprayEraseDropBrush = New SolidBrush(BildEgenskaper(BasicInfo.VBild).BGColor)

        Tag = 0
        Comment = ""
        BlinkState = False
    End Sub

    Private Sub HandleDynamicSprayPanelMouseDown(sender As Object, e As System.EventArgs)

        ' Stores the grab offset between the screen mouse position and the panel corner.
        ' MouseMove uses it so the panel keeps the same point under the cursor while dragging.
        HuvudFormulär.off.X = Control.MousePosition.X - SprayPanel.Left
        HuvudFormulär.off.Y = Control.MousePosition.Y - SprayPanel.Top
        SprayPanel.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor
        BlinkState = False    'inaktivding när jag använder den manuellt

    End Sub

    Private Sub HandleDynamicSprayPanelMouseMove(sender As Object, e As MouseEventArgs)

        Dim Position As Point
        ' Late-bound access to the panel's right and bottom edge. The cursor is compared with
        ' that corner in screen coordinates, correcting by the form's left, top and the menu height.
        ' Being within 20 pixels on both axes selects resizing instead of moving.
        Position.X = CInt(sender.right)
        Position.Y = CInt(sender.bottom)
        Dim distanceX As Integer = System.Math.Abs((Position.X - Control.MousePosition.X) + HuvudFormulär.Left)
        Dim distanceY As Integer = System.Math.Abs((Position.Y - Control.MousePosition.Y) + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)
        Dim resizing As Boolean

        If (distanceX < 20 And distanceY < 20) Then

            sender.Cursor = Cursors.Cross
            resizing = True

        Else
            sender.Cursor = Cursors.Arrow
            resizing = False
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If resizing = False Then
                sender.Left = Control.MousePosition.X - HuvudFormulär.off.X
                sender.Top = Control.MousePosition.Y - HuvudFormulär.off.Y

                XPosP = sender.Left
                YPosP = sender.Top

            Else
                ' e.X and e.Y are client coordinates, so the cursor position becomes the new
                ' width and height. MaxlevelP is rescaled to keep the same percentage, but
                ' TopWidthP and XDiff are left unchanged.
                sender.width = e.X
                sender.height = e.Y

                BottomWidthP = e.X
                HeightP = e.Y

                MaxlevelP = HeightP * MaxLevelRel / 100

                CalcTrapetsoidCoordinates()
            End If


        End If

    End Sub

    Private Sub HandleDynamicSprayPanelMouseUp(sender As Object, e As MouseEventArgs)

        ' Finds an open settings dialog by type name, so its fields can show the new position
        ' and trapezoid after a drag or resize.
        Dim FormsIndex As Object = (From Frm In Application.OpenForms.Cast(Of Object)() Where _
            DirectCast(Frm, Form).GetType().Name = GetType(GrafikSprayFormulär).Name Select Frm).FirstOrDefault()
        If (FormsIndex IsNot Nothing) Then
            CType(FormsIndex, GrafikSprayFormulär).PopulatePosTextBoxesAndTrapetsoid()
            FormsIndex.activate()
        End If

        HuvudFormulär.Refresh()

    End Sub

    Sub HandleDynamicSprayPanelPaint(sender As Object, e As PaintEventArgs)

        ' Outline and level line are drawn only when PMode is 2. The line sits MaxlevelP above
        ' the bottom; HeightP 90 and MaxlevelP 80 put it at y = 10.
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then

            e.Graphics.DrawPolygon(SprayPolygonPen, SprayPolygon)
            If AIndex > 0 Then
                e.Graphics.DrawLine(SprayPolygonPen, 1, HeightP - MaxlevelP, BottomWidthP - 1, HeightP - MaxlevelP)

            End If
        End If

    End Sub

    Public Sub UpdateSpray(ByVal BildNr As Integer, ByVal ForceUpdate As Boolean)
        Dim SprayValue As Single

        ' Picks the 0–100 source by SigTyp. Any other SigTyp leaves SprayValue at 0, so drops
        ' are only ever erased.
        Select Case SigTyp
            Case 1
                SprayValue = Reg.Regulator(SigNummer).Abörvärde
            Case 2
                SprayValue = Reg.Regulator(SigNummer).Ärvärde
            Case 3
                SprayValue = Reg.Regulator(SigNummer).Utsignal
            Case 4
                SprayValue = LastInfo.Last(SigNummer).Värde
            Case 6
                SprayValue = A(SigNummer)

        End Select

        If SprayValue > 100 Then SprayValue = 100
        If SprayValue < 0 Then SprayValue = 0

        ' Acts as a probability: a value of 30 draws on roughly 30 % of ticks and erases on
        ' the rest, so density follows the signal.
        If SprayValue > Rnd() * 100 Then
            DropStatus = True
        Else
            DropStatus = False
        End If

        ' Drops are placed only when PMode is 1, so nothing is sprayed while editing in PMode
        ' 2.
        If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
            CalcRandomPoint(DropStatus)
        End If

    End Sub

    ''' <summary>
    ''' Each tick runs one spray update for the current view.
    ''' </summary>
    Public Sub GrafikTimerTickHandler(ByVal sender As Object, ByVal e As EventArgs)
        UpdateSpray(BasicInfo.VBild, False)
    End Sub

    ''' <summary>
    ''' Corner points of the spray outline in panel coordinates: the top edge TopWidthP wide and
    ''' centred at y 0, the bottom edge the full BottomWidthP at the last pixel row. With
    ''' BottomWidthP 70, HeightP 90 and TopWidthP 10: (30,0), (40,0), (69,89), (0,89).
    ''' </summary>
    Public Sub CalcTrapetsoidCoordinates()
        Dim TopLeft As Integer = CInt((BottomWidthP - TopWidthP) / 2)
        ReDim SprayPolygon(3)
        SprayPolygon(0) = New Point(TopLeft, 0)
        SprayPolygon(1) = New Point(TopLeft + TopWidthP, 0)
        SprayPolygon(2) = New Point(BottomWidthP - 1, HeightP - 1)
        SprayPolygon(3) = New Point(0, HeightP - 1)
    End Sub

End Class
