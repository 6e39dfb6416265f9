Imports System.IO

''' <summary>
''' Fields marked NonSerialized (the timer, the panel, the picture box and the Graphics) are not
''' written when an instance is serialized, so after deserialization they come back as Nothing and
''' the controls have to be created again before InitiateBildVinkelPanel can use them.
''' </summary>
<System.Serializable()> _
Public Class ClassGrafikBildVinkel
#Region "Sektion, deklarera publika variabler och konstanter."
    Public Const GrafikTyp = "bildvinkel"
    Public SigTyp As Integer = 5
    Public SigNummer As Integer = 0
    Public Used As Boolean = True 'Om det är falskt så används ej grafikobjektet och det kan bortses från 
    Public ToolTipText As String = "" 'Tooltiptext som visas när som muspekaren hålls stilla över grafikobjektet
    <System.NonSerialized()> _
    Public GrafikTimer As System.Windows.Forms.Timer 'Timer som anropar objektets procedur för automatiska uppdateringar
    Public OwnTimerUsed As Boolean = False 'Om true så används en timer specifik för detta kurvobjekt för att trigga händelser
    ''' <summary>
    ''' Set in the constructor from Tider.GrafikObjektUpdateRate when Tider exists, otherwise 1.0.
    ''' </summary>
    Public UpdateRate As Single
    ''' <summary>
    ''' Written only by TryPopulatePictureBox, and only with the full path of a file that loaded
    ''' without error, which may be the data-folder path rather than the name given.
    ''' </summary>
    Public ImageNameValidated As String
    Public NewImageFileName As String 'Namn på ny bildfil
    Public PictureDifferentPath As Boolean

    'Parametrar rörande grafikobjektets utseende--------------------------
    Public MyImage As Image
    ''' <summary>
    ''' Copied into the panel's Left by InitiateBildVinkelPanel and written back from Left by
    ''' ShowNewPanelPositionAndSize after a drag in design mode.
    ''' </summary>
    Public XposP As Integer 'Xposition i pixels (x=0 är vänsterkant)
    ''' <summary>
    ''' Copied into the panel's Top by InitiateBildVinkelPanel and written back from Top by
    ''' ShowNewPanelPositionAndSize.
    ''' </summary>
    Public YposP As Integer 'Yposition i pixels (y=0 är nederkant)
    Public BreddP As Integer 'Panelbredd i pixels
    Public LängdP As Integer                                                'Panellängd i pixels
    Public FirstTime As Boolean                                 'Första gången här
    <System.NonSerialized()> _
    Public BildVinkelPanel As Panel
    <System.NonSerialized()> _
    Public BildVinkelPictureBox As PictureBox
    Public Tag As Integer
    Public Comment As String


    ''' <summary>
    ''' When greater than 0, each update reads A(AScaleIndex) as the scale input; at 0 or below
    ''' ConstantScaleValue is used instead.
    ''' </summary>
    Public AScaleIndex As Integer
    Public ScaleValue As Single
    Public ConstantScaleValue As Single
    ''' <summary>
    ''' Last scale input handed to DrawImage and compared against on each update; it starts at 0.0,
    ''' so any first live value other than 0 triggers a redraw.
    ''' </summary>
    Public PrevScaleValue As Single
    ''' <summary>
    ''' ScaleMin and ScaleMax map an input of 0..100 linearly onto a zoom factor through ScaleSlope
    ''' and ScaleOffset, recalculated by CalculateScaleSlopeAndOffset.
    ''' </summary>
    Public ScaleMin As Single
    Public ScaleMax As Single
    Public ScaleSlope As Single
    Public ScaleOffset As Single
    ''' <summary>
    ''' RotationMin and RotationMax map an input of 0..100 onto degrees through RotationSlope and
    ''' RotationOffset, recalculated by CalculateRotationSlopeAndOffset.
    ''' </summary>
    Public RotationMin As Single
    Public RotationMax As Single
    Public RotationSlope As Single
    Public RotationOffset As Single
    Public ARotationIndex As Integer
    Public RotationValue As Single
    Public ConstantRotationValue As Single
    Public PrevRotationValue As Single
    ''' <summary>
    ''' Decides both the control background and the colour DrawImage clears the bitmap with before
    ''' each redraw.
    ''' </summary>
    Public BGTransparent As Boolean
    Public BGColor As Color
    Public OrigoIndex As Integer
    Public FrameUsed As Boolean
    Public Stretch As Boolean
    Public Center As Boolean
    Public ImageValid As Boolean
    Public Rotation As Single
    ''' <summary>
    ''' When greater than 0, B(BValueSynlig) decides visibility on every update; the default -1
    ''' leaves visibility alone.
    ''' </summary>
    Public BValueSynlig As Integer
#End Region

#Region "Sektion, deklarera icke-publika variabler och konstanter."
    ''' <summary>
    ''' Holds the Graphics that DrawImage creates on the picture box bitmap; inside the mouse
    ''' handlers the parameter named e hides this field.
    ''' </summary>
    <System.NonSerialized()> _
    Dim e As Graphics
#End Region

    ''' <summary>
    ''' Sets defaults and creates the panel and picture box without a parent; nothing is shown until
    ''' InitiateBildVinkelPanel attaches them to the main form.
    ''' </summary>
    Public Sub New()
        If Not IsNothing(Tider) Then
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild) 'Läs upp standard uppdateringsfrekvens från programtimerns
        Else
            UpdateRate = 1.0
        End If
        AScaleIndex = 0
        ARotationIndex = 0
        ConstantScaleValue = 1.0
        ConstantRotationValue = 0.0
        PrevScaleValue = 0.0
        PrevRotationValue = 0.0
        RotationValue = 0.0
        ScaleSlope = 1.0
        ScaleOffset = 0.0
        ScaleMin = 0.01
        ScaleMax = 1.0
        RotationMin = 0.0
        RotationMax = 360.0
        BGTransparent = True
        BGColor = Color.Gray
        OrigoIndex = 0
        FrameUsed = True
        Stretch = False
        Center = True
        NewImageFileName = ""
        ImageNameValidated = ""
        ImageValid = False
        ScaleValue = 1.0
        Rotation = 0.0
        BValueSynlig = -1
        FirstTime = True
        PictureDifferentPath = False
        ' A new object starts 35 pixels in from the work area's corner at 160 by 160 pixels.
        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35
        BreddP = 160
        LängdP = 160
        BildVinkelPanel = New Panel
        BildVinkelPictureBox = New PictureBox
        Tag = 0
        Comment = ""
        e = Nothing
        ' Slopes are derived from the default limits here so DrawImage has usable factors before
        ' any limits are edited.
        CalculateScaleSlopeAndOffset()
        CalculateRotationSlopeAndOffset() 'Nollvärden gav deletebyzero error
    End Sub

    ''' <summary>
    ''' Attaches the panel to HuvudFormulär using the stored position and size, fills it with the
    ''' picture box, applies frame, size mode and background settings, loads the image and, in
    ''' design mode, wires the mouse handlers; the position and size fields must be set before
    ''' calling.
    ''' </summary>
    Public Sub InitiateBildVinkelPanel(ByVal MyImageFileName As String)
#Region "Sektion, anropa subs och funktioner"
        Dim ErrValue As Integer
#End Region

#Region "Sektion, utför uppgiften"
        BildVinkelPanel.Parent = HuvudFormulär
        BildVinkelPanel.Top = YposP
        BildVinkelPanel.Left = XposP
        BildVinkelPanel.Width = BreddP
        BildVinkelPanel.Height = LängdP

        BildVinkelPictureBox.Parent = BildVinkelPanel
        BildVinkelPictureBox.Width = BildVinkelPanel.Width
        BildVinkelPictureBox.Height = BildVinkelPanel.Height
        BildVinkelPictureBox.Left = 0
        BildVinkelPictureBox.Top = 0
        If FrameUsed Then
            BildVinkelPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            BildVinkelPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Else
            BildVinkelPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.None
            BildVinkelPanel.BorderStyle = System.Windows.Forms.BorderStyle.None
        End If
        ' Stretch takes precedence over Center; with both False the image sits at the picture
        ' box's top-left corner.
        If Stretch Then
            BildVinkelPictureBox.SizeMode = PictureBoxSizeMode.StretchImage
        ElseIf Center Then
            BildVinkelPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
        Else
            BildVinkelPictureBox.SizeMode = PictureBoxSizeMode.Normal
        End If
        If BGTransparent Then
            BildVinkelPictureBox.BackColor = Color.Transparent
            BildVinkelPanel.BackColor = Color.Transparent
        Else
            BildVinkelPictureBox.BackColor = BGColor
            BildVinkelPanel.BackColor = BGColor
        End If
        ' In PMode 2 both controls always get a frame so the element can be found while editing;
        ' otherwise CInt(True) is -1, so Math.Abs gives 1 (FixedSingle) and False gives 0 (None),
        ' the same choice as the FrameUsed block above.
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then
            BildVinkelPanel.BorderStyle = BorderStyle.FixedSingle
            BildVinkelPictureBox.BorderStyle = BorderStyle.FixedSingle
        Else
            BildVinkelPanel.BorderStyle = Math.Abs(CInt(FrameUsed))
            BildVinkelPictureBox.BorderStyle = Math.Abs(CInt(FrameUsed))
        End If

        'Läs och förbered bildfil
        ErrValue = TryPopulatePictureBox(MyImageFileName, True)
        ' Codes 1 to 3 from TryPopulatePictureBox replace the image with an error bitmap carrying
        ' the matching message, so the panel shows why the picture is missing.
        If ErrValue > 0 Then
            If ErrValue = 1 Then MyImage = BasicMethod.CreateErrorBitMap("Namn på bildfil saknas !")
            If ErrValue = 2 Then MyImage = BasicMethod.CreateErrorBitMap("Hittar inte bildfil ! " & MyImageFileName)
            If ErrValue = 3 Then MyImage = BasicMethod.CreateErrorBitMap("Bildfil gick inte att ladda ! " & MyImageFileName)
            BildVinkelPictureBox.Image = MyImage
        End If
        'Prepare eventhandlers for the dynamic input field panel
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then
            ' Handlers go on the picture box, not the panel, which is why they move and resize
            ' sender.parent, the panel that contains it.
            AddHandler BildVinkelPictureBox.MouseDown, AddressOf HandleDynamicBildVinkelPanelMouseDown
            AddHandler BildVinkelPictureBox.MouseMove, AddressOf HandleDynamicBildVinkelPanelMouseMove
            AddHandler BildVinkelPictureBox.MouseUp, AddressOf HandleDynamicBildVinkelPanelMouseUp
        End If

        Dim MyTag As Integer = BildVinkelPanel.Tag
        Dim MyPBTag As Integer = BildVinkelPictureBox.Tag
#End Region
    End Sub


    ''' <summary>
    ''' Returns 0 when loaded, 1 for an empty name, 2 when the file is found neither as given nor in
    ''' the image folder, and 3 when LoadImage reports no image; ShowErrorMessage only decides
    ''' whether a message box is shown.
    ''' </summary>
    Public Function TryPopulatePictureBox(ByVal ImageFileName As String, ByVal ShowErrorMessage As Boolean) As Integer
#Region "Sektion, anropa subrutiner och funktioer"
        Dim ErrValue As Integer
#End Region

#Region "Sektion, deklarera variabler och konstanter"
        ' Advarning is never set True here, so the final CInt returns 0 on the success path.
        Dim Advarning As Boolean = False
        Dim FullImageFilePath As String = ""
#End Region

#Region "Programsektion, utför uppgiften"
        If ImageFileName = "" Then
            If ShowErrorMessage Then
                MsgBox("Namn på bildfil saknas !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
            End If
            Return 1
        End If

        ' A path that exists as given wins; otherwise the name is appended to ProgramDatafolder
        ' and Grafik.ImageFolder with no separator added, so for "pump.png" the second try is that
        ' concatenation and the folder strings must carry their own separators.
        If File.Exists(ImageFileName) Then
            FullImageFilePath = ImageFileName
        ElseIf File.Exists(BasicInfo.ProgramDatafolder & Grafik.ImageFolder & ImageFileName) Then
            FullImageFilePath = BasicInfo.ProgramDatafolder & Grafik.ImageFolder & ImageFileName
        End If
        If FullImageFilePath = "" Then
            If ShowErrorMessage Then
                MsgBox("Bildfilen " & ImageFileName & " gick inte att hitta !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
            End If
            Return 2
        End If
        'Kolla att bildfilen kan laddas in (att det är en bildfil)
        ErrValue = LoadImage(FullImageFilePath)
        ' The path was checked just above, so only codes 3 and 0 are acted on here.
        If ErrValue = 3 Then
            If ShowErrorMessage Then
                MsgBox("Bildfilen " & FullImageFilePath & " gick inte att ladda !", MsgBoxStyle.OkOnly, "Problem med en bildfil")
            End If
            Return 3
        End If
        If ErrValue = 0 Then
            ImageNameValidated = FullImageFilePath
            If Not MyImage Is Nothing Then MyImage.Dispose()
            MyImage = System.Drawing.Image.FromFile(FullImageFilePath)
            ImageValid = True
        End If
        ' FirstTime is cleared only when the load got this far; the early returns leave it
        ' unchanged.
        FirstTime = False
        Return CInt(Advarning)
#End Region
    End Function

    ''' <summary>
    ''' Puts the file's image into the picture box, which DrawImage later draws on, and keeps a
    ''' separate Image from the same file in MyImage as the untouched source; each Image.FromFile
    ''' call creates a new Image object.
    ''' </summary>
    Public Function LoadImage(ByVal ImageName As String) As Integer
#Region "Sektion, deklarera variabler och konstanter"
        Dim ImageHeigth As Integer
        Dim ImageWidth As Integer
        Dim ImageCurvature As Single = 0.0
        Dim FirstTime As Integer = 0
#End Region

#Region "Sektion, utför uppgiften"
        If ImageName = "" Then Return 1
        'Kolla att bildfilen existerar och hämta ev. bredd och längd
        'Kolla att bildobjektet har antagit giltig relation efter laddning
        If File.Exists(ImageName) Then
            Try
                Using TempImage As Image = System.Drawing.Image.FromFile(ImageName)
                    ImageWidth = TempImage.Width
                    ImageHeigth = TempImage.Height
                    BildVinkelPictureBox.Image = New Bitmap(TempImage)
                End Using
            Catch ex As OutOfMemoryException
                Return 3
            End Try
        Else
            Return 2
        End If

        If ImageWidth > 0 Then
            ImageCurvature = ImageHeigth / ImageWidth
        Else
            ImageCurvature = 1.0
        End If
        MyImage = System.Drawing.Image.FromFile(ImageName)
        Return 0
#End Region
    End Function

    ''' <summary>
    ''' Hides the panel and stops when the visibility signal is off, otherwise compares the scale
    ''' and rotation inputs with the values drawn last and redraws only when one of them changed.
    ''' </summary>
    Public Sub UpdateBildVinkelPanel(ByVal BildNr As Integer, ByVal ForceUpdate As Boolean)
#Region "Sektion, deklarera variabler och konstanter"
        Dim RotationValueChanged As Boolean = False
        Dim ScaleValueChanged As Boolean = False
#End Region

#Region "Sektion, utför uppgiften"
        ' While hidden, the method exits before reading inputs, so the stored previous values stay
        ' as last drawn and a redraw after showing again happens only if an input differs from
        ' them.
        If BValueSynlig > 0 Then
            If B(BValueSynlig) Then
                BildVinkelPanel.Visible = True
            Else
                BildVinkelPanel.Visible = False
                Exit Sub
            End If
        End If
        If AScaleIndex > 0 Then
            If PrevScaleValue <> A(AScaleIndex) Then
                PrevScaleValue = A(AScaleIndex)
                ScaleValueChanged = True
            End If
        Else
            ' A constant input sets no change flag, so on its own it never triggers a redraw in
            ' this method.
            PrevScaleValue = ConstantScaleValue
        End If
        If ARotationIndex > 0 Then
            If PrevRotationValue <> A(ARotationIndex) Then
                PrevRotationValue = A(ARotationIndex)
                RotationValueChanged = True
            End If
        Else
            PrevRotationValue = ConstantRotationValue
        End If


        ' Either change redraws with both current values, for example a new rotation input of 25
        ' with an unchanged scale input of 50.
        If RotationValueChanged Or ScaleValueChanged Then

            DrawImage(MyImage, BildVinkelPictureBox, PrevRotationValue, PrevScaleValue, True, True)

        End If
#End Region
    End Sub

    ''' <summary>
    ''' Copies the panel's live geometry back into the stored fields and refreshes the position text
    ''' boxes of an open GrafikBildVisningFormulär, found by type name among the open forms.
    ''' </summary>
    Public Sub ShowNewPanelPositionAndSize()
#Region "Sektion, utför uppgiften"
        BreddP = BildVinkelPanel.Width
        LängdP = BildVinkelPanel.Height
        XposP = BildVinkelPanel.Left
        YposP = BildVinkelPanel.Top
        Dim MyFormName = GetType(GrafikBildVisningFormulär).Name
        Dim MyForm = (From w In Application.OpenForms Where w.GetType.Name = MyFormName Select w).FirstOrDefault
        If Not MyForm Is Nothing Then
            CType(MyForm, GrafikBildVisningFormulär).PopulatePosTextBoxes()
        End If
#End Region
    End Sub

    ''' <summary>
    ''' The parameters hide the fields of the same name, so only the control moves and XposP and
    ''' YposP keep their values.
    ''' </summary>
    Public Sub PlaceBildVinkelPanel(ByVal XposP As Integer, ByVal YposP As Integer)
#Region "Sektion, utför uppgiften"
        If IsNothing(BildVinkelPanel) Then Exit Sub
        BildVinkelPanel.Top = YposP
        BildVinkelPanel.Left = XposP
#End Region
    End Sub

    ''' <summary>
    ''' Takes the size from the given object's fields; passing the object itself applies its own
    ''' stored size.
    ''' </summary>
    Public Sub SizeBildVinkelPanel(ByVal MyGrafikBildVinkelObjekt As ClassGrafikBildVinkel)
#Region "Sektion, utför uppgiften"
        If IsNothing(BildVinkelPanel) Then Exit Sub
        BildVinkelPanel.Width = MyGrafikBildVinkelObjekt.BreddP
        BildVinkelPanel.Height = MyGrafikBildVinkelObjekt.LängdP
#End Region
    End Sub

    ''' <summary>
    ''' Stores the offset between the mouse's screen position and the panel's corner so MouseMove
    ''' keeps the same grab point, for example mouse X 500 and Left 420 give 80, and a move to 530
    ''' puts Left at 450.
    ''' </summary>
    Private Sub HandleDynamicBildVinkelPanelMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
#Region "Sektion, utför uppgiften"
        HuvudFormulär.off.X = System.Windows.Forms.Control.MousePosition.X - sender.parent.Left
        HuvudFormulär.off.Y = System.Windows.Forms.Control.MousePosition.Y - sender.parent.Top

        Exit Sub
#End Region
    End Sub

    Private Sub HandleDynamicBildVinkelPanelMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
#Region "Sektion, placera undan"
        Dim x As Integer, y As Integer
#End Region

#Region "Sektion, deklarera variabler och konstanter"
        Dim SizingVarde As Boolean
        Dim BottomRight As Point
        BottomRight.X = sender.parent.right
        BottomRight.Y = sender.parent.bottom

#End Region

#Region "Sektion, utför uppgiften"
        ' Distance from the panel's bottom-right corner to the mouse; the Y term also adds the
        ' menu strip height and the main form's Top, and being within 15 pixels on both axes
        ' switches to sizing with a cross cursor.
        x = Math.Abs(BottomRight.X - HuvudFormulär.PointToClient(System.Windows.Forms.Control.MousePosition).X)
        y = Math.Abs(BottomRight.Y - System.Windows.Forms.Control.MousePosition.Y + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)
        'Change cursor type if close to the rightlimit
        If x < 15 And y < 15 Then
            sender.Cursor = System.Windows.Forms.Cursors.Cross
            SizingVarde = True
        Else
            sender.Cursor = System.Windows.Forms.Cursors.Arrow
            SizingVarde = False
        End If
        'Keep the size of the workarea in the menu bar aligned with the picture
        BildVinkelPictureBox.Width = sender.parent.width
        BildVinkelPictureBox.Height = sender.parent.height
        BildVinkelPictureBox.Refresh()

        ' Dragging with the left button moves the panel, or in sizing mode sets its size from e.X
        ' and e.Y, which are relative to the picture box at 0,0 in the panel, so a cursor at
        ' 210,150 gives a 210 by 150 panel.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not SizingVarde Then
                sender.parent.Left = System.Windows.Forms.Control.MousePosition.X - HuvudFormulär.off.X
                sender.parent.Top = System.Windows.Forms.Control.MousePosition.Y - HuvudFormulär.off.Y
            Else
                sender.parent.width = e.X
                sender.parent.height = e.Y
            End If
            ShowNewPanelPositionAndSize()
        End If

        Exit Sub


#End Region
    End Sub

    ''' <summary>
    ''' On release, refreshes the position text boxes of an open GrafikBildVinkelFormulär and gives
    ''' that form focus again.
    ''' </summary>
    Private Sub HandleDynamicBildVinkelPanelMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
#Region "Sektion, utför uppgiften"
        Dim MyFormName = GetType(GrafikBildVinkelFormulär).Name
        Dim MyForm = (From w In Application.OpenForms Where w.GetType.Name = MyFormName Select w).FirstOrDefault
        If Not MyForm Is Nothing Then
            CType(MyForm, GrafikBildVinkelFormulär).PopulatePosTextBoxes()
            MyForm.activate()
        End If

#End Region
    End Sub

    Private Sub HandleDynamicBildVinkelPanelResize(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
#Region "Sektion, utför uppgiften"
        Dim MyFormName = GetType(GrafikBildVisningFormulär).Name
        Dim MyForm = (From w In Application.OpenForms Where w.GetType.Name = MyFormName Select w).FirstOrDefault
        If Not MyForm Is Nothing Then
            CType(MyForm, GrafikBildVinkelFormulär).PopulatePosTextBoxes()
            MyForm.activate()
        End If

        Exit Sub

#End Region
    End Sub

    ''' <summary>
    ''' With the defaults 0.01 and 1.0 the slope is 0.0099, so an input of 50 gives a zoom of 50 *
    ''' 0.0099 + 0.01 = 0.505.
    ''' </summary>
    Public Sub CalculateScaleSlopeAndOffset()
        ScaleSlope = (ScaleMax - ScaleMin) / 100.0
        ScaleOffset = ScaleMin
    End Sub


    ''' <summary>
    ''' With the defaults 0 and 360 the slope is 3.6, so an input of 25 gives 90 degrees.
    ''' </summary>
    Public Sub CalculateRotationSlopeAndOffset()
        RotationSlope = (RotationMax - RotationMin) / 100.0
        RotationOffset = RotationMin
    End Sub


    ''' <summary>
    ''' Draws in place on the picture box's current bitmap, so that box must already hold an image
    ''' from LoadImage or the error bitmap; MyImage is the source drawn centred and transformed.
    ''' </summary>
    Public Sub DrawImage(ByRef MyImage As Image, ByRef MyPictureBox As PictureBox, ByVal MyRotation As Single, ByVal MyScalefactor As Single, ByVal DoScaling As Boolean, ByVal DoRotation As Boolean)
#Region "Sektion, deklarera variabler och konstanter"
        Dim ScaleXY As Single
#End Region


#Region "Sektion, starta upp"
        e = Graphics.FromImage(MyPictureBox.Image)
        Dim g As Graphics = e
#End Region

#Region "Sektion, sudda hela bitmapen eller bakgrundsfärglägga"
        If BGTransparent Then
            g.Clear(Color.Transparent)
        Else
            g.Clear(BGColor)
        End If
#End Region

#Region "Sektion, sätt upp koordinatsystemet för ritningen av den roterande markören"
        If DoScaling Then
            ' The zoom factor is floored at 0.001 so ScaleTransform always gets a positive factor.
            ScaleXY = MyScalefactor * ScaleSlope + ScaleOffset
            If ScaleXY <= 0.0 Then ScaleXY = 0.001
            g.ScaleTransform(ScaleXY, ScaleXY)
            ' VisibleClipBounds is in world units after scaling, so half of it scaled back lands
            ' exactly at the bitmap centre, for example width 160 at zoom 0.5 gives 320 and a
            ' shift of 160, which is 80 pixels; without scaling no shift is made and rotation
            ' turns about the top-left corner.
            g.TranslateTransform(g.VisibleClipBounds.Width / 2.0, g.VisibleClipBounds.Height / 2.0)
        End If
        If DoRotation Then
            ' Transforms added later apply first to the drawn points, so the image is rotated
            ' about its own centre before being moved and scaled; positive degrees turn clockwise
            ' on screen.
            g.RotateTransform(MyRotation * RotationSlope + RotationOffset)
        End If
#End Region

#Region "Sektion, rita bildobjektet"
        ' Offsets by half the image size so its centre sits at the origin; CInt rounds halves to
        ' even, so a 101-pixel width gives -50.
        g.DrawImage(MyImage, CInt((0 - MyImage.Width) / 2), CInt((0 - MyImage.Height) / 2))
#End Region

#Region "Sektion, uppdatera bildrutan"
        ' The bitmap was changed in place, so Refresh is needed to show it.
        MyPictureBox.Refresh()
        g.Dispose()
        e = Nothing
        g = Nothing
#End Region
    End Sub

    ''' <summary>
    ''' Each tick calls UpdateBildVinkelPanel, which draws only when an input changed, so steady
    ''' values cost no redraw.
    ''' </summary>
    Public Sub GrafikTimerTickHandler(ByVal sender As Object, ByVal e As EventArgs)
#Region "Programsektion, anropa proceduren för uppdatering av bildobjektet"
        UpdateBildVinkelPanel(BasicInfo.VBild, False)
#End Region
    End Sub

End Class
