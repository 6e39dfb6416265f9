Imports System.IO
Imports System.Windows.Forms
Imports System


<Serializable()> _
Public Class ClassGrafikBildVisning
    ''' <summary>
    ''' Constant type key that identifies this kind of graphics object; it is never read in this
    ''' class.
    ''' </summary>
    Public Const GrafikTyp As String = "bildvisning"

    Public SigTyp As Integer
    Public SigNummer As Integer
    Public Used As Boolean
    Public ToolTipText As String
    Public ThisItemNr As Integer

    ''' <summary>
    ''' The timer, panel and picture box are marked NonSerialized. After the object is deserialized
    ''' they are Nothing until they are assigned again, which is why PlaceBildVisningPanel and
    ''' SizeBildVisningPanel check the panel for Nothing first.
    ''' </summary>
    <NonSerialized()> Public GrafikTimer As Timer
    Public OwnTimerUsed As Boolean
    ''' <summary>
    ''' Timer interval setting for this object. It is set in the constructor, and the timer itself
    ''' is not created or started in this class.
    ''' </summary>
    Public UpdateRate As Single

    Public NewPictureFileName As String
    Public PictureDifferentPath As Boolean

    ''' <summary>
    ''' Panel geometry in main-form coordinates. These are the values that get serialized.
    ''' ShowNewPanelPositionAndSize copies the live panel bounds back into them after a drag or
    ''' resize.
    ''' </summary>
    Public XposP As Integer
    Public YposP As Integer
    Public BreddP As Integer
    Public LängdP As Integer
    Public FirstTime As Boolean

    <NonSerialized()> Public BildVisningPanel As Panel
    <NonSerialized()> Public BildVisningPictureBox As PictureBox
    Public Tag As Integer
    Public Comment As String

    ''' <summary>
    ''' NumberOfImages gates InitiateBildVisningPanel: at zero or below the panel is never parented
    ''' or shown.
    ''' </summary>
    Public NumberOfImages As Integer
    ''' <summary>
    ''' AIndex is the index into A that UpdateBildVisningPanel reads to get the image number to
    ''' show.
    ''' </summary>
    Public AIndex As Integer
    ''' <summary>
    ''' Last 1-based image number drawn. It starts at 0, so the first non-zero index always draws.
    ''' </summary>
    Public PrevImageNumber As Integer
    ''' <summary>
    ''' The four lists are read at the same position for one image, so they must have equal length.
    ''' Entry k-1 holds the image and options for signal value k.
    ''' </summary>
    Public MyImageList As List(Of Image)
    Public MyBorderList As List(Of Boolean)
    Public MyStretchList As List(Of Boolean)
    Public MyCenterList As List(Of Boolean)


    ''' <summary>
    ''' MyItemNr must be this object's position in its picture's graphics list.
    ''' UpdateBildVisningPanel uses it to look the object up again through Grafik.Grafiklista.
    ''' </summary>
    Public Sub New(ByVal MyItemNr As Integer)
        ThisItemNr = MyItemNr
        SigTyp = 5
        SigNummer = 0
        Used = True
        ToolTipText = ""
        OwnTimerUsed = False
        If Not IsNothing(Tider) Then
            'Notera att timerdefinitionerna måste vara klara innan grafikobjekten skapas
            UpdateRate = Tider.GrafikObjektUpdateRate(BasicInfo.VBild)
        Else
            ' Used when Tider has not been created yet.
            UpdateRate = 1.0
        End If

        NumberOfImages = 0
        AIndex = 0
        PrevImageNumber = 0
        MyImageList = New List(Of Image)
        MyBorderList = New List(Of Boolean)
        MyStretchList = New List(Of Boolean)
        MyCenterList = New List(Of Boolean)
        FirstTime = True
        PictureDifferentPath = False
        ' Default placement is 35 pixels right of and below the work area's top-left corner, with
        ' a 160 by 160 panel.
        XposP = BasicInfo.WorkArea.X + 35
        YposP = BasicInfo.WorkArea.Y + 35
        BreddP = 160
        LängdP = 160
        BildVisningPanel = New Panel
        BildVisningPictureBox = New PictureBox
        Tag = 0
        Comment = ""
    End Sub


    ''' <summary>
    ''' Puts the panel on the main form at the stored geometry and fills it with a picture box of
    ''' the same size. Border and size mode come from the first list entry, and image 0 is shown. It
    ''' must run after the lists are filled, because an empty list with NumberOfImages above zero
    ''' would fail on Item(0).
    ''' </summary>
    Public Sub InitiateBildVisningPanel()
        Dim MyDummy As String = ""
        Dim InitPictureFileName As String
        Dim PictureBoxTag As Integer
        Dim ParentPanelTag As Integer


        If Me.NumberOfImages <= 0 Then
            Exit Sub
        End If

        BildVisningPanel.Parent = HuvudFormulär
        BildVisningPanel.Top = YposP
        BildVisningPanel.Left = XposP
        BildVisningPanel.Width = BreddP
        BildVisningPanel.Height = LängdP

        BildVisningPictureBox.Parent = BildVisningPanel
        BildVisningPictureBox.Left = 0
        BildVisningPictureBox.Top = 0
        BildVisningPictureBox.Width = BildVisningPanel.Width
        BildVisningPictureBox.Height = BildVisningPanel.Height
        ' Only the first entry's options apply here. Later entries take effect through
        ' UpdatePictureBoxImage.
        If Me.MyBorderList.Item(0) Then
            BildVisningPictureBox.BorderStyle = BorderStyle.FixedSingle
        Else
            BildVisningPictureBox.BorderStyle = BorderStyle.None
        End If

        ' Stretch wins over center: if both are set, the image is stretched.
        If Me.MyStretchList.Item(0) Then
            BildVisningPictureBox.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            If Me.MyCenterList.Item(0) Then
                BildVisningPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
            Else
                BildVisningPictureBox.SizeMode = PictureBoxSizeMode.Normal
            End If
        End If

        ' When PMode is 2, both controls get a visible border so the panel's extent shows while it
        ' is being placed. This overrides the first entry's border choice.
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then
            BildVisningPanel.BorderStyle = BorderStyle.FixedSingle
            BildVisningPictureBox.BorderStyle = BorderStyle.FixedSingle
        End If

        If Me.MyImageList.Count > 0 Then
            BildVisningPictureBox.Image = Me.MyImageList.Item(0)
        End If
        BildVisningPictureBox.Refresh()
        ' The drag and resize handlers are attached only when PMode is 2. In any other mode the
        ' picture box does not react to the mouse.
        If BasicInfo.PMode = BasicInfo.ProgramMode.Design Then
            AddHandler BildVisningPictureBox.MouseDown, AddressOf HandleDynamicBildVisningPanelMouseDown
            AddHandler BildVisningPictureBox.MouseMove, AddressOf HandleDynamicBildVisningPanelMouseMove
            AddHandler BildVisningPictureBox.MouseUp, AddressOf HandleDynamicBildVisningPanelMouseUp
        End If

        ParentPanelTag = CInt(BildVisningPanel.Tag)
        PictureBoxTag = CInt(BildVisningPictureBox.Tag)

    End Sub

    ''' <summary>
    ''' Loads one file into the picture box and reports problems by message box. A name that is not
    ''' found under the image folder is tried again as a full path on its own.
    ''' </summary>
    Public Sub PopulatePictureBox(ByVal ImageFileName As String)
        Dim ReturnValue As Integer

        ' Return codes from LoadImageToPictureBox: 0 loaded, 1 empty name, 2 file not found, 3
        ' image not loaded.
        ReturnValue = Me.LoadImageToPictureBox(ImageFileName, True)
        Select Case ReturnValue
            Case 0
                ' Ladda bilden gick bra
            Case 1
                ' ImageName saknas
                MsgBox("Namn på bildfil saknas !", , "Grafikobjekt Bildvisning, Tag " & Str(Me.Tag) & _
                    " Grafiklista Bild " & Str(BasicInfo.VBild))

            Case 2
                ' Filen med namnet ImageName fanns inte i katalogen, prova igen utan att specificera path
            Case 3
                ' Bilden har inte laddats !
                MsgBox("Bildfilen " & ImageFileName & " gick inte att ladda !")

        End Select
        ' Only code 2 leads to the second attempt. For the retry, ImageFileName is used as given,
        ' so a full path stored in the name still loads.
        If ReturnValue = 2 Then
            ReturnValue = Me.LoadImageToPictureBox(ImageFileName, False) ' Försök utan path
            Select Case ReturnValue
                Case 2
                    ' Det såg inte bra ut här heller
                    MsgBox("Bildfilen " & ImageFileName & " gick inte att hitta !", , "Problem med bildfil för grafikobjekt för bildvisning")
                Case 3
                    MsgBox("Bildfilen " & ImageFileName & " gick inte att ladda !")
                Case 0
                    ' Det gick bra den här gången
                Case 1
                    ' ImageName saknas
                    MsgBox("Namn på bildfil saknas !", , "Grafikobjekt Bildvisning, Tag " & Str(Me.Tag) & _
                        " Grafiklista Bild " & Str(BasicInfo.VBild))
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Returns a status code instead of throwing for a missing name or a missing file. AddPath True
    ''' joins ProgramDatafolder, ImageFolder and the name with no separator added, so each part must
    ''' already end with one.
    ''' </summary>
    Public Function LoadImageToPictureBox(ByVal ImageName As String, _
                ByVal AddPath As Boolean) As Integer
        Dim MyImageHeight As Integer
        Dim MyImageWidth As Integer
        Dim MyImageAspect As Single = 0.0
        Dim MyFontSize As Integer = 0
        Dim MyImagePath As String
        Dim MyStringName As String

        If AddPath Then
            MyImagePath = BasicInfo.ProgramDatafolder & Grafik.ImageFolder & ImageName
        Else
            MyImagePath = ImageName
        End If

        ' The empty-name check comes after the path is built but before any file access, so an
        ' empty name always returns 1 and never reaches File.Exists.
        If ImageName = "" Then
            ' Bilden saknar namn
            LoadImageToPictureBox = 1
            Exit Function
        End If
        Me.BildVisningPictureBox.BackgroundImageLayout = ImageLayout.Stretch

        If System.IO.File.Exists(MyImagePath) Then
            Try
                Me.BildVisningPictureBox.Image = System.Drawing.Image.FromFile(MyImagePath)
            Catch ex As Exception
                LoadImageToPictureBox = 3 ' Bilden kunde inte laddas
                Exit Function
            End Try
            MyImageWidth = Me.BildVisningPictureBox.Image.Width
            MyImageHeight = Me.BildVisningPictureBox.Image.Height
        Else
            ' Bildfilen finns inte
            LoadImageToPictureBox = 2
            Exit Function
        End If
        If Me.BildVisningPictureBox.Image Is Nothing Then
            LoadImageToPictureBox = 3 ' Bilden kunde inte laddas
            Exit Function
        End If
        ' The aspect ratio is height divided by width, falling back to 1.0 for a zero width. For
        ' example, a 200 by 100 image gives 0.5.
        If MyImageWidth > 0 Then
            MyImageAspect = MyImageHeight / MyImageWidth
        Else
            MyImageAspect = 1.0
        End If

        Me.BildVisningPictureBox.BackgroundImageLayout = ImageLayout.Stretch


        LoadImageToPictureBox = 0

    End Function

    ''' <summary>
    ''' Maps the current signal value to an image and shows it. A value of 0 hides the picture box,
    ''' and a value of k shows list entry k-1. ForceUpdate redraws even when the value has not
    ''' changed.
    ''' </summary>
    Public Sub UpdateBildVisningPanel(ByVal BildNr As Integer, ByVal ForceUpdate As Boolean)
        Dim MyListLength As Integer
        Dim CurrentImageIndex As Integer
        Dim ImageStretch As Boolean
        Dim ImageBorder As Boolean
        Dim ImageCenter As Boolean
        Dim ImageToBeShown As Image

        MyListLength = Me.MyImageList.Count

        ' The entry for this object is found in the graphics list of picture BildNr, at position
        ' ThisItemNr. Its Aindex selects the value in A, which is converted to the 1-based image
        ' number.
        CurrentImageIndex = CInt(A(Grafik.Grafiklista(BildNr).Item(Me.ThisItemNr).Aindex))

        ' The bound is this object's own list count, while the image is read from the Grafiklista
        ' entry. With 3 images, a value of 5 becomes 0 and hides the picture; a value of 3 shows
        ' entry 2.
        If CurrentImageIndex > MyListLength Then
            CurrentImageIndex = 0 ' Index not available, set to zero
        End If

        ' Zero or negative numbers fall to the hide branch.
        If CurrentImageIndex > 0 Then
            ImageToBeShown = Grafik.Grafiklista(BildNr).Item(Me.ThisItemNr).MyImagelist(CurrentImageIndex - 1)
            ImageStretch = Grafik.Grafiklista(BildNr).Item(Me.ThisItemNr).MyStretchlist(CurrentImageIndex - 1)
            ImageBorder = Grafik.Grafiklista(BildNr).Item(Me.ThisItemNr).MyBorderlist(CurrentImageIndex - 1)
            ImageCenter = Grafik.Grafiklista(BildNr).Item(Me.ThisItemNr).MyCenterlist(CurrentImageIndex - 1)
            ' Skipping an unchanged number avoids resetting the image on every timer tick.
            ' PrevImageNumber is updated only when a draw happens.
            If CurrentImageIndex <> Me.PrevImageNumber Or ForceUpdate Then
                Me.UpdatePictureBoxImage(ImageToBeShown, ImageStretch, ImageCenter, ImageBorder)
                PrevImageNumber = CurrentImageIndex
            End If

        Else
            ' Index output value is zero, hide the image
            Me.BildVisningPictureBox.Visible = False
            PrevImageNumber = 0
        End If


    End Sub

    ''' <summary>
    ''' Applies one entry's size mode and border, sets the image and makes the box visible again
    ''' after a hide. Stretch takes precedence over center.
    ''' </summary>
    Public Sub UpdatePictureBoxImage(ByRef MyImage As Image, ByVal Stretch As Boolean, ByVal Center As Boolean, ByVal Border As Boolean)
        If Stretch Then
            Me.BildVisningPictureBox.SizeMode = PictureBoxSizeMode.StretchImage
        Else
            If Center Then
                Me.BildVisningPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
            Else
                Me.BildVisningPictureBox.SizeMode = PictureBoxSizeMode.Normal
            End If
        End If

        If Border Then
            Me.BildVisningPictureBox.BorderStyle = BorderStyle.FixedSingle
        Else
            Me.BildVisningPictureBox.BorderStyle = BorderStyle.None
        End If

        Me.BildVisningPictureBox.Image = MyImage
        Me.BildVisningPictureBox.Visible = True
    End Sub

    ''' <summary>
    ''' Copies the panel's live bounds back into the stored geometry fields. If a settings form for
    ''' this object type is open, its position text boxes are refreshed. The first open form whose
    ''' type name matches is used, and nothing happens when none is open.
    ''' </summary>
    Public Sub ShowNewPanelPositionAndSize()
        Dim ChildForm As GrafikBildVisningFormulär
        Dim ChildFormWindowText As String
        BreddP = BildVisningPanel.Width
        LängdP = BildVisningPanel.Height
        XposP = BildVisningPanel.Left
        YposP = BildVisningPanel.Top


        ChildFormWindowText = GetType(GrafikBildVisningFormulär).Name
        ChildForm = CType((From ff As Form In Application.OpenForms.Cast(Of Form)() _
                            Where ff.GetType().Name = ChildFormWindowText _
                            Select ff).FirstOrDefault(), GrafikBildVisningFormulär)
        If Not ChildForm Is Nothing Then
            ChildForm.PopulatePosTextBoxes()
        End If

    End Sub

    ''' <summary>
    ''' Moves the panel only. The stored XposP and YposP fields are not changed, because the
    ''' parameters shadow them.
    ''' </summary>
    Public Sub PlaceBildVisningPanel(ByVal XposP As Integer, ByVal YposP As Integer)
        If IsNothing(Me.BildVisningPanel) Then
            Exit Sub
        End If
        Me.BildVisningPanel.Top = YposP
        Me.BildVisningPanel.Left = XposP
    End Sub

    ''' <summary>
    ''' Takes the width and height from the stored fields of the object passed in, which may be a
    ''' different instance than Me.
    ''' </summary>
    Public Sub SizeBildVisningPanel(ByVal MyGrafikBildVisningObjekt As ClassGrafikBildVisning)

        If IsNothing(Me.BildVisningPanel) Then
            Exit Sub
        End If
        Me.BildVisningPanel.Width = MyGrafikBildVisningObjekt.BreddP
        Me.BildVisningPanel.Height = MyGrafikBildVisningObjekt.LängdP
    End Sub

    ''' <summary>
    ''' Records where inside the panel the mouse grabbed it: the screen position minus the panel's
    ''' Left and Top. MouseMove subtracts this offset so the panel keeps the same grab point while
    ''' dragging.
    ''' </summary>
    Private Sub HandleDynamicBildVisningPanelMouseDown(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.MouseEventArgs)


        HuvudFormulär.off.X = Control.MousePosition.X - sender.parent.Left
        HuvudFormulär.off.Y = Control.MousePosition.Y - sender.parent.Top
    End Sub

    ''' <summary>
    ''' A left-button drag moves the panel. Within 15 pixels of its bottom-right corner it resizes
    ''' the panel instead. Either way the picture box is kept at the panel's size.
    ''' </summary>
    Private Sub HandleDynamicBildVisningPanelMouseMove(ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim max As Point
        Dim DistX As Integer
        Dim DistY As Integer
        Dim InCorner As Boolean
        max.X = sender.parent.right
        max.Y = sender.parent.bottom

        DistX = Math.Abs(max.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
        ' The vertical distance is taken after subtracting the menu strip height and the form's
        ' Top from the mouse Y. The horizontal distance converts the mouse X to the form's client
        ' coordinates before comparing it with the panel's Right.
        DistY = Math.Abs(max.Y - (Control.MousePosition.Y - HuvudFormulär.MenuStrip1.Height - HuvudFormulär.Top))

        If DistX < 15 And DistY < 15 Then
            sender.Cursor = System.Windows.Forms.Cursors.Cross
            InCorner = True
        Else
            sender.Cursor = System.Windows.Forms.Cursors.Arrow
            InCorner = False
        End If

        Me.BildVisningPictureBox.Width = sender.parent.width
        Me.BildVisningPictureBox.Height = sender.parent.height

        If e.Button = MouseButtons.Left Then
            If Not InCorner Then
                ' Example: mouse down at screen X 500 on a panel at Left 300 gives an offset of
                ' 200. Moving the mouse to 520 puts Left at 320.
                sender.parent.Left = Control.MousePosition.X - HuvudFormulär.off.X
                sender.parent.Top = Control.MousePosition.Y - HuvudFormulär.off.Y
            Else
                ' e.X and e.Y are relative to the picture box, which sits at 0,0 in the panel, so
                ' the panel's new width and height equal the mouse position inside it.
                sender.parent.width = e.X
                sender.parent.height = e.Y
            End If

            ShowNewPanelPositionAndSize()
        End If

    End Sub

    ''' <summary>
    ''' When the mouse is released, the open settings form shows the final position and is brought
    ''' to the front.
    ''' </summary>
    Private Sub HandleDynamicBildVisningPanelMouseUp(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim ChildForm As GrafikBildVisningFormulär
        Dim ChildFormWindowText As String

        ChildFormWindowText = GetType(GrafikBildVisningFormulär).Name
        ChildForm = CType((From ff As Form In Application.OpenForms.Cast(Of Form)() _
                            Where ff.GetType().Name = ChildFormWindowText _
                            Select ff).FirstOrDefault(), GrafikBildVisningFormulär)
        If Not ChildForm Is Nothing Then
            ChildForm.PopulatePosTextBoxes()
            ChildForm.activate()
        End If

    End Sub


    ''' <summary>
    ''' Each tick redraws with ForceUpdate False, so the image only changes when the value for the
    ''' current picture VBild changes.
    ''' </summary>
    Public Sub GrafikTimerTickHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim MyTimer As Timer = DirectCast(sender, System.Windows.Forms.Timer)
        UpdateBildVisningPanel(BasicInfo.VBild, False)
    End Sub

End Class
