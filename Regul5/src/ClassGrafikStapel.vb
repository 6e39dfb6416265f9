<Serializable()> _
Public Class ClassGrafikStapel
    'X-position in percent of screen width and pos = 0 is the left edge
    'Y-position in percent of screen height and pos = 0 is the top
    'Vid sparning och vid alla beräkningar så anges X-Pos och Y-pos som den position som 
    'lagras är då referensen (0/0 eller 0% i x-led och y-led)
    'Vid display av proportioner som i start så är referensen 0/0 i den övre vänstra 
    ' cornern av bilden, ie samma som Start Left och Top
    Public Const GrafikTyp As String = "stapel"
    ''' <summary>
    ''' Selects which value drives the bar: 1 setpoint, 2 measured value and 3 output of
    ''' regulator SigNummer, 4 the load value Last(SigNummer), 5 the analogue input
    ''' A(SigNummer); any other value, such as the default 0, leaves the bar empty.
    ''' </summary>
    Public SigTyp As Integer
    Public SigNummer As Integer
    Public Used As Boolean
    Public ToolTipText As String
    Public ThisItemNr As Integer
    <NonSerialized()> _
    Public GrafikTimer As Windows.Forms.Timer
    Public OwnTimerUsed As Boolean
    Public UpdateRate As Single
    ''' <summary>
    ''' Bar direction: 1 grows upward from the bottom, 2 grows right, 3 grows down from the top,
    ''' 4 grows left from the right edge. Directions 1 and 3 are vertical, 2 and 4 horizontal.
    ''' </summary>
    Public Riktning As Integer
    Public XposP As Integer
    Public YposP As Integer
    ''' <summary>
    ''' Thickness of the bar across its direction, in pixels.
    ''' </summary>
    Public BreddP As Integer
    ''' <summary>
    ''' Full length of the bar along its direction in pixels, the length shown at 100 percent.
    ''' </summary>
    Public LängdP As Integer
    Public XPosRel As Single
    Public YPosRel As Single
    Public WidthRel As Single
    Public LengthRel As Single
    Public Border As Boolean
    Public StapelColor, AlternativStapelColor As Color
    ''' <summary>
    ''' Index into B of the digital signal that switches the bar between StapelColor and
    ''' AlternativStapelColor.
    ''' </summary>
    Public BIndex As Integer
    ''' <summary>
    ''' Last seen state of B(BIndex), so the colour is only rewritten when the signal changes.
    ''' </summary>
    Public BStatus As Boolean

    <NonSerialized()> _
    Public StapelLabel As Label
    Public Tag As Integer
    Public Comment As String
    ''' <summary>
    ''' Bar length drawn last time, compared against to skip redraws when nothing changed.
    ''' </summary>
    Public PrevLength As Integer

    ''' <summary>
    ''' Must run after construction before the bar is shown, because the constructor creates the
    ''' label without a parent or mouse handlers.
    ''' </summary>
    Public Sub InitiateStapelLabel()
        StapelLabel.Parent = HuvudFormulär
        StapelLabel.BackColor = StapelColor
        StapelLabel.Top = YposP
        StapelLabel.Left = XposP
        ' For vertical bars the length goes into Height, for horizontal bars into Width.
        Select Case Riktning
            Case 1, 3
                StapelLabel.Width = BreddP
                StapelLabel.Height = LängdP
            Case 2, 4
                StapelLabel.Width = LängdP
                StapelLabel.Height = BreddP
        End Select
        StapelLabel.BorderStyle = BorderStyle.FixedSingle
        ' Drag and resize handlers; each call adds another set, so this should run once per
        ' label.
        AddHandler StapelLabel.MouseDown, AddressOf HandleDynamicLabelMouseDown
        AddHandler StapelLabel.MouseMove, AddressOf HandleDynamicLabelMouseMove
        AddHandler StapelLabel.MouseUp, AddressOf HandleDynamicLabelMouseUp
    End Sub
    ''' <summary>
    ''' Works on the entry Grafiklista(BildNr)(ItemNr) rather than on this object's own fields,
    ''' and scales the selected signal from 0 to 100 onto LängdP pixels.
    ''' </summary>
    Public Sub Updatestapellabel(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByVal ForceUpdate As Boolean)
        Dim maxLength As Integer = Grafik.Grafiklista(BildNr)(ItemNr).längdP
        Dim sigtal As Single
        Dim stapellängd As Integer
        Dim typ, nummer As Integer
        typ = Grafik.Grafiklista(BildNr)(ItemNr).sigtyp
        nummer = Grafik.Grafiklista(BildNr)(ItemNr).SigNummer
        ' Colour change is handled on its own and is not affected by ForceUpdate or by the
        ' length check below.
        If (B(Grafik.Grafiklista(BildNr)(ItemNr).bindex) <> Grafik.Grafiklista(BildNr)(ItemNr).Bstatus) Then
            If B(Grafik.Grafiklista(BildNr)(ItemNr).bindex) Then
                Grafik.Grafiklista(BildNr)(ItemNr).StapelLabel.backcolor = Grafik.Grafiklista(BildNr)(ItemNr).alternativstapelColor
                Grafik.Grafiklista(BildNr)(ItemNr).bstatus = True
            Else
                Grafik.Grafiklista(BildNr)(ItemNr).StapelLabel.backcolor = Grafik.Grafiklista(BildNr)(ItemNr).stapelColor
                Grafik.Grafiklista(BildNr)(ItemNr).bstatus = False
            End If

        End If
        Select Case typ
            Case 1
                sigtal = Reg.regulator(nummer).Abörvärde
            Case 2
                sigtal = Reg.regulator(nummer).Ärvärde
            Case 3
                sigtal = Reg.regulator(nummer).Utsignal
            Case 4
                sigtal = LastInfo.Last(nummer).Värde
            Case 5
                sigtal = A(nummer)
        End Select
        ' Out of range values give an empty or a full bar instead of a bar drawn outside its
        ' frame.
        If sigtal > 100 Then sigtal = 100
        If sigtal < 0 Then sigtal = 0
        ' Example: sigtal 40 and maxLength 110 give 44 pixels; the conversion to Integer
        ' rounds to the nearest whole number, with halves going to the even number.
        stapellängd = ((sigtal / 100) * maxLength)
        ' ForceUpdate redraws even when the length is unchanged, for example after the label
        ' was moved or resized.
        If stapellängd <> Grafik.Grafiklista(BildNr)(ItemNr).PrevLength Or ForceUpdate Then
            With Grafik.Grafiklista(BildNr)(ItemNr)
                Select Case .Riktning
                    ' The bottom edge stays at YposP + maxLength, so Top moves down as the bar
                    ' shrinks; with 44 of 110 pixels Top becomes YposP + 66.
                    Case 1
                        'Enligt nedanstående resonemang är position 0/0 i övre vänstra hörnet på maxbredd i riktning 1 och 3:
                        .StapelLabel.Top = (.YposP + maxLength - stapellängd)
                        .StapelLabel.Height = stapellängd
                        .PrevLength = stapellängd
                    ' Left stays at XposP, so only the width changes and the bar grows to the
                    ' right.
                    Case 2
                        'Enligt nedanstående resonemang är position 0/0 i övre vänstra hörnet på maxbredd i riktning 1 och 3:
                        .StapelLabel.width = stapellängd
                        .PrevLength = stapellängd
                    ' The right edge stays at XposP + maxLength, so Left moves as the bar
                    ' grows to the left.
                    Case 4
                        'Enligt nedanstående resonemang är position 0/0 i övre vänstra hörnet på maxbredd i riktning 2 och 4:
                        .StapelLabel.left = (.XposP + maxLength - stapellängd)
                        .StapelLabel.width = stapellängd
                        .PrevLength = stapellängd
                    ' Top stays at YposP, so only the height changes and the bar grows
                    ' downward.
                    Case 3
                        .StapelLabel.Height = stapellängd
                        .PrevLength = stapellängd
                End Select
            End With
        End If
    End Sub
    Public Sub ConvertPositionAndSizeToPixels()

    End Sub
    Public Sub ConvertPositionAndSizeToRel()

    End Sub
    ''' <summary>
    ''' Copies the label's current position and thickness back into the stored fields, swapping
    ''' width and height for horizontal bars, so that saved values follow what the operator dragged.
    ''' </summary>
    Public Sub ShowNewLabelPositionAndSize()
        Select Case Riktning
            Case 1, 3
                BreddP = StapelLabel.Width
            Case 2, 4
                BreddP = StapelLabel.Height
        End Select
        XposP = StapelLabel.Left
        YposP = StapelLabel.Top
        ' The label may show only part of the bar, so the full length LängdP is kept and the
        ' stored position is taken from the edge that stays fixed.
        If Riktning = 1 Then YposP = StapelLabel.Top + StapelLabel.Height - LängdP
        If Riktning = 4 Then XposP = StapelLabel.Left + StapelLabel.Width - LängdP
        ' Finds an open settings form by comparing type names, and refreshes its position
        ' boxes only if one is open.
        Dim frm = Application.OpenForms.Cast(Of Object).Where(Function(w) DirectCast(w, Form).GetType().Name = GetType(GrafikStapelFormulär).Name).FirstOrDefault()
        If frm IsNot Nothing Then DirectCast(frm, GrafikStapelFormulär).PopulatePosTextBoxes()
    End Sub
    ''' <summary>
    ''' Moves only the label; the parameters hide the fields of the same name, so XposP and
    ''' YposP are not changed here.
    ''' </summary>
    Public Sub PlaceStapellabel(ByVal XposP As Integer, ByVal YposP As Integer)
        If IsNothing(StapelLabel) Then Exit Sub
        StapelLabel.Top = YposP
        StapelLabel.Left = XposP
    End Sub
    ''' <summary>
    ''' Takes the sizes from the object passed in, not from this object's own fields. Does
    ''' nothing when the label is absent, as it is after serialization because StapelLabel is
    ''' not serialized.
    ''' </summary>
    Public Sub SizeStapellabel(ByVal MyGrafikStapelObjekt As ClassGrafikStapel)
        If IsNothing(StapelLabel) Then Exit Sub
        If MyGrafikStapelObjekt.Riktning = 1 Or MyGrafikStapelObjekt.Riktning = 3 Then
            StapelLabel.Width = MyGrafikStapelObjekt.BreddP
            StapelLabel.Height = MyGrafikStapelObjekt.LängdP
        Else
            StapelLabel.Width = MyGrafikStapelObjekt.LängdP
            StapelLabel.Height = MyGrafikStapelObjekt.BreddP
        End If
    End Sub
    ''' <summary>
    ''' Sets a vertical blue bar 40 by 110 pixels, 35 pixels inside the work area, switching to
    ''' red when B(0) is set.
    ''' </summary>
    Public Sub New(ByVal MyItemNr As Integer)
        ThisItemNr = MyItemNr
        SigTyp = 0
        SigNummer = 0
        Used = True
        ToolTipText = ""
        OwnTimerUsed = False
        ' UpdateRate falls back to 1 when Tider has not been created yet.
        If Not IsNothing(Tider) Then UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild) Else UpdateRate = 1
        Riktning = 1
        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35
        BreddP = 40
        LängdP = 110
        XPosRel = 0
        YPosRel = 0
        WidthRel = 0
        LengthRel = 0
        StapelLabel = New Label()
        Border = False
        StapelColor = Color.Blue
        AlternativStapelColor = Color.Red
        BIndex = 0
        Tag = 0
        Comment = ""
        PrevLength = 0
        BStatus = False
    End Sub
    ''' <summary>
    ''' Stores the distance from the label's corner to the pointer in screen coordinates, so
    ''' dragging keeps the grab point under the pointer. The offset lives on HuvudFormulär and
    ''' is shared by all bars.
    ''' </summary>
    Private Sub HandleDynamicLabelMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        HuvudFormulär.off.X = Control.MousePosition.X - sender.Left
        HuvudFormulär.off.Y = Control.MousePosition.Y - sender.Top
    End Sub
    ''' <summary>
    ''' sender is late bound, so Left, Right, Width and the other members are resolved at run
    ''' time on the label.
    ''' </summary>
    Private Sub HandleDynamicLabelMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim DownOnRightEdge As Boolean
        Dim abrpunkt As Point
        abrpunkt.X = sender.right
        abrpunkt.Y = sender.bottom
        Dim botdifx, botdify As Integer
        botdifx = Math.Abs(abrpunkt.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
        ' The vertical distance to the bottom right corner is corrected by the menu strip
        ' height and the form's Top before it is compared.
        botdify = Math.Abs((abrpunkt.Y - Control.MousePosition.Y) + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)
        ' Within 15 pixels of the bottom right corner the cursor turns to a cross and a left
        ' drag resizes instead of moving.
        If botdifx < 15 And botdify < 15 Then
            sender.Cursor = Cursors.Cross
            DownOnRightEdge = True
        Else
            sender.Cursor = Cursors.Arrow
            DownOnRightEdge = False
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not DownOnRightEdge Then
                sender.Left = Control.MousePosition.X - HuvudFormulär.off.X
                sender.Top = Control.MousePosition.Y - HuvudFormulär.off.Y
            Else
                ' e.X and e.Y are relative to the label, so the new size is the pointer's
                ' position inside the label.
                If Riktning = 1 Or Riktning = 3 Then LängdP += e.Y - StapelLabel.Height Else LängdP += e.X - StapelLabel.Width
                sender.width = e.X
                sender.height = e.Y
            End If
            ' Every move or resize step is written back to the fields and shown in an open
            ' settings form at once.
            ShowNewLabelPositionAndSize()
        End If
    End Sub
    ''' <summary>
    ''' When the mouse is released, an open settings form is refreshed and brought to the front.
    ''' </summary>
    Private Sub HandleDynamicLabelMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim frm = Application.OpenForms.Cast(Of Object).Where(Function(w) DirectCast(w, Form).GetType().Name = GetType(GrafikStapelFormulär).Name).FirstOrDefault()
        If frm IsNot Nothing Then
            DirectCast(frm, GrafikStapelFormulär).PopulatePosTextBoxes()
            frm.activate()
        End If
    End Sub
    ''' <summary>
    ''' Redraws the bar in the current picture BasicInfo.VBild without forcing, so the label
    ''' only changes when its length or colour state changed.
    ''' </summary>
    Public Sub GrafikTimerTickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Updatestapellabel(BasicInfo.VBild, ThisItemNr, False)
    End Sub
End Class
