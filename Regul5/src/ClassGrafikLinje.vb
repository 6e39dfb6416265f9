Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Linq

''' <summary>
''' Draws one level-line graphic on the main form, made of a bordered, transparent label
''' (linjeLabel) and a thin stroke label (StreckLabel) centred inside it. Updatelinjelabel is called
''' from GrafikTimerTickHandler and reads a regulator, load or analog value. It clamps the value to
''' 0–100, moves linjeLabel along the stored length, and switches its colour when the digital status
''' B(BIndex) changes. Mouse handlers on linjeLabel let the operator drag it or resize it from a
''' corner, re-centre the stroke and write the new geometry back into the pixel fields. They then
''' refresh an open GrafikLinjeFormulär. InitiatelinjeLabel must run before InitiateStreckLabel,
''' because the stroke is placed from linjeLabel's position.
''' </summary>
<Serializable()> Public Class ClassGrafikLinje
    Public Const GrafikTyp As String = "linje"

    Public SigTyp As Int32
    Public SigNummer As Int32
    Public Used As Boolean
    Public ToolTipText As String
    Public ThisItemNr As Integer

    <NonSerialized()> Public GrafikTimer As Timer   'Timer object used for the phase out controls
    Public OwnTimerUsed As Boolean
    Public UpdateRate As Single
    ''' <summary>
    ''' Values 1 and 3 lay the length vertically and 2 and 4 horizontally, so width and height are
    ''' swapped for 2 and 4 wherever BreddP and LängdP map to a label.
    ''' </summary>
    Public Riktning As Integer

    Public XPosP As Integer
    Public YPosP As Integer
    Public BreddP As Integer
    Public LängdP As Integer
    Public XPosRel As Single
    Public YPosRel As Single
    Public WidthRel As Single
    Public LengthRel As Single
    Public linjeColor As Color
    Public AlternativlinjeColor As Color
    Public BIndex As Integer
    ''' <summary>
    ''' Last digital status applied to the colour; Updatelinjelabel compares B(BIndex) with it so
    ''' BackColor is only set when the status changes.
    ''' </summary>
    Public BStatus As Boolean

    <NonSerialized()> Public linjeLabel As Label
    <NonSerialized()> Public StreckLabel As Label

    Public Tag As Integer
    Public Comment As String
    ''' <summary>
    ''' Pixel offset from the last update; a new value that gives the same offset skips
    ''' repositioning unless ForceUpdate is set.
    ''' </summary>
    Public PrevPos As Integer
    Public Tjocklek As Integer

    Public Sub InitiatelinjeLabel()

        ' Name is set to GrafikTyp because the mouse-move handler finds this label among the
        ' form's controls by that name plus its Tag.
        linjeLabel.Parent = HuvudFormulär
        linjeLabel.Name = GrafikTyp

        linjeLabel.BackColor = Color.Transparent
        linjeLabel.BorderStyle = 0
        linjeLabel.Top = YPosP
        linjeLabel.Left = XPosP

        Select Case Riktning
            Case 1, 3
                linjeLabel.Width = BreddP
                linjeLabel.Height = LängdP
            Case 2, 4
                linjeLabel.Width = LängdP
                linjeLabel.Height = BreddP
        End Select

        ' The fixed border keeps the otherwise transparent label visible as the area the operator
        ' can grab and resize.
        linjeLabel.BorderStyle = BorderStyle.FixedSingle
        AddHandler linjeLabel.MouseDown, AddressOf HandleDynamicLabelMouseDown
        AddHandler linjeLabel.MouseMove, AddressOf HandleDynamicLabelMouseMove
        AddHandler linjeLabel.MouseUp, AddressOf HandleDynamicLabelMouseUp

    End Sub
    ''' <summary>
    ''' Sizes the stroke across the label's breadth with Tjocklek as its thickness, then hands it to
    ''' PlaceStreckLabel. That call copies from linjeLabel, so linjeLabel must already be
    ''' positioned.
    ''' </summary>
    Public Sub InitiateStreckLabel(ByRef MyLinjeObject As ClassGrafikLinje)
        StreckLabel.Parent = HuvudFormulär
        StreckLabel.BackColor = linjeColor
        StreckLabel.BorderStyle = 0
        StreckLabel.Top = YPosP
        StreckLabel.Left = XPosP

        Select Case Riktning
            Case 1, 3
                StreckLabel.Width = BreddP
                StreckLabel.Height = Tjocklek
            Case 2, 4
                StreckLabel.Width = Tjocklek
                StreckLabel.Height = BreddP
        End Select

        StreckLabel.BorderStyle = BorderStyle.None
        PlaceStreckLabel(MyLinjeObject)

    End Sub

    ''' <summary>
    ''' Centres the stroke across linjeLabel. Example for Riktning 1 with Top 35, Height 110 and
    ''' Tjocklek 3: 35 + 55 − 1.5 = 88.5, which Integer conversion rounds to even, giving a Top of
    ''' 88.
    ''' </summary>
    Public Sub PlaceStreckLabel(ByRef MyLinjeObject As ClassGrafikLinje)
        If IsNothing(StreckLabel) Then Exit Sub
        Select Case Riktning
            Case 1, 3
                MyLinjeObject.StreckLabel.Left = MyLinjeObject.linjeLabel.Left
                MyLinjeObject.StreckLabel.Width = MyLinjeObject.linjeLabel.Width
                MyLinjeObject.StreckLabel.Height = MyLinjeObject.Tjocklek
                MyLinjeObject.StreckLabel.Top = MyLinjeObject.linjeLabel.Top + (MyLinjeObject.linjeLabel.Height / 2) - MyLinjeObject.Tjocklek / 2
                MyLinjeObject.StreckLabel.BringToFront()

            Case 2
                MyLinjeObject.StreckLabel.Left = MyLinjeObject.linjeLabel.Left + (MyLinjeObject.linjeLabel.Width / 2) - MyLinjeObject.Tjocklek / 2
                MyLinjeObject.StreckLabel.Top = MyLinjeObject.linjeLabel.Top
                MyLinjeObject.StreckLabel.Width = MyLinjeObject.Tjocklek
                MyLinjeObject.StreckLabel.Height = MyLinjeObject.linjeLabel.Height
                MyLinjeObject.StreckLabel.BringToFront()


            Case 4
                MyLinjeObject.StreckLabel.Left = MyLinjeObject.linjeLabel.Left + (MyLinjeObject.linjeLabel.Width / 2) - MyLinjeObject.Tjocklek / 2
                MyLinjeObject.StreckLabel.Top = MyLinjeObject.linjeLabel.Top
                MyLinjeObject.StreckLabel.Width = MyLinjeObject.Tjocklek
                MyLinjeObject.StreckLabel.Height = MyLinjeObject.linjeLabel.Height
                MyLinjeObject.StreckLabel.BringToFront()
        End Select

    End Sub
    ''' <summary>
    ''' Overload used while dragging, working on the controls found by tag. For 1 and 3 it keeps the
    ''' stroke's own height. For 2 and 4 it sets Left to the label's horizontal midpoint without
    ''' subtracting thickness and leaves the width as it is.
    ''' </summary>
    Public Sub PlaceStreckLabel(ByRef MyLinjeLabel As Control, ByRef MyStreckLabel As Control)
        If IsNothing(MyStreckLabel) Then Exit Sub
        Select Case Riktning
            Case 1, 3
                MyStreckLabel.Left = MyLinjeLabel.Left
                MyStreckLabel.Width = MyLinjeLabel.Width
                MyStreckLabel.Top = MyLinjeLabel.Top + (MyLinjeLabel.Height / 2) - MyStreckLabel.Height / 2
                MyStreckLabel.BringToFront()
            Case 2, 4
                MyStreckLabel.Left = MyLinjeLabel.Left + (MyLinjeLabel.Width / 2)
                MyStreckLabel.Height = MyLinjeLabel.Height
                MyStreckLabel.Top = MyLinjeLabel.Top
                MyStreckLabel.BringToFront()
        End Select

    End Sub

    ''' <summary>
    ''' Reads the item through Grafik.Grafiklista by picture and item number rather than through Me,
    ''' so BildNr and ItemNr must index an existing entry.
    ''' </summary>
    Public Sub Updatelinjelabel(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByVal ForceUpdate As Boolean)
        'Update the line position from the signal value
        Dim ApproxPos As Integer
        Dim SigTyp As Integer
        Dim SigNr As Integer
        Dim Längd As Integer
        Dim Vardet As Single
        Dim Tjockl As Integer

        Längd = Grafik.Grafiklista(BildNr).Item(ItemNr).längdP
        SigTyp = Grafik.Grafiklista(BildNr).Item(ItemNr).sigtyp
        SigNr = Grafik.Grafiklista(BildNr).Item(ItemNr).SigNummer

        ' Uses the alternative colour while the digital input is True and the normal colour while
        ' it is False.
        If B(Grafik.Grafiklista(BildNr).Item(ItemNr).bindex) <> Grafik.Grafiklista(BildNr).Item(ItemNr).Bstatus Then
            If B(Grafik.Grafiklista(BildNr).Item(ItemNr).bindex) = True Then
                Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.backcolor = Grafik.Grafiklista(BildNr).Item(ItemNr).alternativlinjeColor
                Grafik.Grafiklista(BildNr).Item(ItemNr).bstatus = True
            Else
                Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.backcolor = Grafik.Grafiklista(BildNr).Item(ItemNr).linjeColor
                Grafik.Grafiklista(BildNr).Item(ItemNr).bstatus = False
            End If
        End If

        ' Any SigTyp not listed here leaves Vardet at 0, so the line rests at its zero end.
        Select Case SigTyp
            Case 1 'Effektiv referens
                Vardet = Reg.Regulator(SigNr).Abörvärde
            Case 2 'Ärvärde
                Vardet = Reg.Regulator(SigNr).Ärvärde
            Case 3 'Utsignal
                Vardet = Reg.Regulator(SigNr).Utsignal
            Case 4 'Externt A-värde
                Vardet = LastInfo.Last(SigNr).Värde
            Case 6 'Analog insignal
                Vardet = A(SigNr)
        End Select

        ' Values are treated as percent of the length, so anything outside 0–100 pins the line to
        ' an end.
        If Vardet > 100 Then Vardet = 100
        If Vardet < 0 Then Vardet = 0

        Tjockl = Grafik.Grafiklista(BildNr).Item(ItemNr).tjocklek
        ' Example: Vardet 50 with Längd 110 gives 50 / 100 * 110 = 55 pixels from the zero end.
        ApproxPos = Vardet / 100 * Längd


        'Update the level line.
        If ApproxPos <> Grafik.Grafiklista(BildNr).Item(ItemNr).PrevPos Or ForceUpdate Then
            Select Case Grafik.Grafiklista(BildNr).Item(ItemNr).Riktning
                ' Zero sits at the bottom (YPosP + Längd) and the line rises. With YPosP 35, Längd
                ' 110, ApproxPos 55 and Tjockl 3, Top becomes 88.5, which rounds to 88.
                Case 1
                    Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.top = Grafik.Grafiklista(BildNr).Item(ItemNr).YPosP + Längd - ApproxPos - Tjockl / 2
                    ' A forced update also shrinks the label to the line thickness, so it no
                    ' longer covers the whole travel area.
                    If ForceUpdate Then
                        Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.Height = Tjockl
                    End If
                    Grafik.Grafiklista(BildNr).Item(ItemNr).PrevPos = ApproxPos
                ' Zero is at the left edge and the line moves right as the value grows.
                Case 2
                    Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.left = Grafik.Grafiklista(BildNr).Item(ItemNr).xposp + ApproxPos - Tjockl / 2
                    If ForceUpdate Then
                        Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.width = Tjockl
                    End If
                    Grafik.Grafiklista(BildNr).Item(ItemNr).PrevPos = ApproxPos
                ' Zero is at the right edge (xposp + Längd) and the line moves left.
                Case 4
                    Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.left = Grafik.Grafiklista(BildNr).Item(ItemNr).xposp + Längd - ApproxPos - Tjockl / 2
                    If ForceUpdate Then
                        Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.width = Grafik.Grafiklista(BildNr).Item(ItemNr).tjocklek
                    End If
                    Grafik.Grafiklista(BildNr).Item(ItemNr).PrevPos = ApproxPos

                ' Zero is at the top edge and the line moves down as the value grows.
                Case 3
                    Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.top = Grafik.Grafiklista(BildNr).Item(ItemNr).Yposp + ApproxPos - Tjockl / 2
                    If ForceUpdate Then
                        Grafik.Grafiklista(BildNr).Item(ItemNr).linjeLabel.Height = Grafik.Grafiklista(BildNr).Item(ItemNr).tjocklek
                    End If
                    Grafik.Grafiklista(BildNr).Item(ItemNr).PrevPos = ApproxPos
            End Select
            ' The stroke is the form's own label, not a child of linjeLabel, so it is carried to
            ' the frame's leading edge, where the signal's position lies.
            With Grafik.Grafiklista(BildNr).Item(ItemNr)
                If .Riktning = 1 Or .Riktning = 3 Then .StreckLabel.Top = .linjeLabel.Top Else .StreckLabel.Left = .linjeLabel.Left
            End With
        End If 'End If, Checks if graph has been updated.

    End Sub

    Public Sub ConvertPositionAndSizeToPixels()
        'Used on resize in form units
    End Sub
    Public Sub ConvertPositionAndSizeToRel()
        ' not yet implemented
    End Sub
    ''' <summary>
    ''' Copies the label's current geometry back into the pixel fields, swapping width and height
    ''' for Riktning 2 and 4. An open GrafikLinjeFormulär is found by type name and its position
    ''' boxes are refreshed. Nothing happens to a form when none is open.
    ''' </summary>
    Public Sub ShowNewLabelPositionAndSize()

        Select Case Riktning
            Case 1, 3
                BreddP = linjeLabel.Width
                LängdP = linjeLabel.Height
            Case 2, 4
                LängdP = linjeLabel.Width
                BreddP = linjeLabel.Height
        End Select

        XPosP = linjeLabel.Left
        YPosP = linjeLabel.Top

        Dim aGrafikObjektForm As GrafikLinjeFormulär

        Dim typename As String = GetType(GrafikLinjeFormulär).Name
        aGrafikObjektForm = Application.OpenForms.Cast(Of Object).Where(Function(w) CType(w, Form).GetType().Name = typename).Select(Function(w) w).FirstOrDefault

        'Note that no code updates the position text boxes on any current pars view form.
        If Not IsNothing(aGrafikObjektForm) Then
            aGrafikObjektForm.PopulatePosTextBoxes()
        End If

    End Sub
    ''' <summary>
    ''' The parameters shadow the fields of the same name, so only the label moves and XPosP and
    ''' YPosP are left unchanged.
    ''' </summary>
    Public Sub Placelinjelabel(ByVal XPosP As Integer, ByVal YPosP As Integer)
        'Places the label at the values
        If IsNothing(linjeLabel) Then Exit Sub
        linjeLabel.Top = YPosP
        linjeLabel.Left = XPosP

    End Sub
    ''' <summary>
    ''' Takes the geometry from the passed object but resizes this instance's own linjeLabel.
    ''' </summary>
    Public Sub Sizelinjelabel(ByVal MyGrafiklinjeObjekt As ClassGrafikLinje)
        If IsNothing(linjeLabel) Then Exit Sub
        If MyGrafiklinjeObjekt.Riktning = 1 Or MyGrafiklinjeObjekt.Riktning = 3 Then
            linjeLabel.Width = MyGrafiklinjeObjekt.BreddP
            linjeLabel.Height = MyGrafiklinjeObjekt.LängdP
        Else
            linjeLabel.Width = MyGrafiklinjeObjekt.LängdP
            linjeLabel.Height = MyGrafiklinjeObjekt.BreddP
        End If
    End Sub

    ''' <summary>
    ''' UpdateRate comes from Tider for the current picture when Tider exists, and otherwise falls
    ''' back to 1. A new line starts 35 pixels inside the work area as a vertical, rising 40 by 110
    ''' area.
    ''' </summary>
    Public Sub New(ByVal MyItemNr As Integer)
        ' This information is all needed when a new item is created
        ThisItemNr = MyItemNr
        SigTyp = 0
        SigNummer = 0
        Used = True
        ToolTipText = ""
        OwnTimerUsed = False
        If IsNothing(Tider) = False Then
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            UpdateRate = 1 'If something goes wrong.
        End If

        Riktning = 1
        XPosP = BasicInfo.WorkArea.X + 35
        YPosP = BasicInfo.WorkArea.Y + 35
        BreddP = 40
        LängdP = 110
        XPosRel = 0
        YPosRel = 0
        WidthRel = 0
        LengthRel = 0
        linjeLabel = New Label
        linjeColor = Color.Blue
        AlternativlinjeColor = Color.Red


        BIndex = 0
        Tag = 0
        Comment = ""
        PrevPos = 0
        BStatus = False
        Tjocklek = 3

    End Sub


    '***************************************************
    ' Handles grafik-linje labels mouse down event
    '***************************************************
    Private Sub HandleDynamicLabelMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Stores the mouse offset relative to the label.
        HuvudFormulär.off.x = Control.MousePosition.X - sender.Left
        ' The cursor offset from the label's top-left is kept on the main form so the move handler
        ' can hold the same grab point while dragging.
        HuvudFormulär.off.y = Control.MousePosition.Y - sender.Top
    End Sub

    Private Sub HandleDynamicLabelMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim ZCoord As Point
        Dim BRight As Boolean
        Dim diffX, diffY As Int32
        ZCoord.X = sender.right
        ZCoord.Y = sender.bottom
        diffX = Math.Abs(ZCoord.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
        ' Measures how far the cursor is from the label's bottom-right corner. The vertical term
        ' adds the menu strip height and the form's Top to the difference between Bottom and the
        ' screen cursor Y.
        diffY = Math.Abs(ZCoord.Y - Control.MousePosition.Y + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)

        ' Within 15 pixels in both directions the cursor turns to a cross and a left drag resizes
        ' instead of moving.
        If (diffX < 15) And (diffY < 15) Then
            sender.Cursor = Cursors.Cross
            BRight = True
        Else
            sender.Cursor = Cursors.Arrow
            BRight = False
        End If
        If e.Button = MouseButtons.Left Then
            If Not BRight Then
                ' Move the label with the mouse.
                sender.Left = Control.MousePosition.X - HuvudFormulär.off.x
                sender.Top = Control.MousePosition.Y - HuvudFormulär.off.y
            Else
                ' Resize the label.
                sender.width = e.X
                sender.height = e.Y
            End If

            Dim aTag As Integer
            aTag = sender.tag

            Dim MyGrafiklinje As Control = Nothing
            Dim MyStreckLabel As Control = Nothing
            Dim MyControl As Control

            For Each MyControl In HuvudFormulär.Controls
                If TypeOf MyControl Is Label Then
                    ' Str puts a leading space before non-negative numbers, so the match depends
                    ' on the Tag holding the same form. If no stroke label matches,
                    ' PlaceStreckLabel returns without doing anything.
                    If MyControl.Name = GrafikTyp And MyControl.Tag = Str(aTag) Then MyGrafiklinje = MyControl
                    If MyControl.Name = "strecklabel" And MyControl.Tag = Str(aTag) Then MyStreckLabel = MyControl
                End If
            Next

            PlaceStreckLabel(MyGrafiklinje, MyStreckLabel)

            ShowNewLabelPositionAndSize()
        End If

    End Sub


    ''' <summary>
    ''' On release, the settings form is refreshed a last time and brought to the front so the
    ''' operator sees the final position.
    ''' </summary>
    Private Sub HandleDynamicLabelMouseUp(ByVal Sender As Object, ByVal e As MouseEventArgs)
        Dim aGrafikObjektForm As GrafikLinjeFormulär

        Dim typename As String = GetType(GrafikLinjeFormulär).Name
        aGrafikObjektForm = Application.OpenForms.Cast(Of Object).Where(Function(w) CType(w, Form).GetType().Name = typename).Select(Function(w) w).FirstOrDefault

        'Note that no code updates the position text boxes on any current pars view form.
        If Not IsNothing(aGrafikObjektForm) Then
            aGrafikObjektForm.PopulatePosTextBoxes()
            aGrafikObjektForm.Activate()
        End If

    End Sub

    Public Sub GrafikTimerTickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes ForceUpdate False, so a tick only moves the line when its pixel position changed;
        ' it always works on the currently shown picture, BasicInfo.VBild.
        Updatelinjelabel(BasicInfo.VBild, ThisItemNr, False)
    End Sub

End Class
