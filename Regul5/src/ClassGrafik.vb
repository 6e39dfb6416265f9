Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.IO
Imports System.Windows.Forms
Imports Softgroup.NetResize
Imports System.Math


Partial Public Class ClassGrafik
    ''' <summary>
    ''' Folder fragment inserted between BasicInfo.ProgramDatafolder and an image file name; the
    ''' parts are joined with plain concatenation, so this value must carry its own separators.
    ''' </summary>
    Public ImageFolder As String
    Public SoundFolder As String
    Public SigTypText() As String
    ''' <summary>
    ''' Per-page mirror of Grafiklista(page).Count, refreshed by every Add method, so it includes
    ''' the placeholder object held at index 0.
    ''' </summary>
    Public AntalObjekt() As Integer ' up to 20 pages
    Public AntalSoundObjekt() As Integer ' up to 20 pages
    ''' <summary>
    ''' Updates per second for each page; GetUpdateInterval turns it into milliseconds, and zero or
    ''' negative means one update per second.
    ''' </summary>
    Public UpdateRate() As Single
    ''' <summary>
    ''' One list per page, holding late-bound graphic objects. Index 0 is the placeholder added by
    ''' AddDummyObjectToList, which is why most drawing, timer and lookup loops start at index 1.
    ''' </summary>
    Public Grafiklista() As List(Of Object)
    Public ForceUpdate As Boolean
    Public ToolTipUpdateTime As Single
    ''' <summary>
    ''' While True, every double-click handler below refuses to open another edit dialog.
    ''' </summary>
    Public EditFormOpen As Boolean
    Public EditFormPos As Point
    Public GrafikListFormPos As Point
    ''' <summary>
    ''' Pixel offsets added to old-format coordinates during conversion; each Convert..._v4 method
    ''' applies them at its own point relative to the bounds check.
    ''' </summary>
    Public GrafikOffsetX_v4 As Integer
    Public GrafikOffsetY_v4 As Integer
    Public LoopCount As Long
    Private MyFrames() As ClassAnimationFrame
    ''' <summary>
    ''' Example: an UpdateRate of 4 gives 1 / 4 * 1000 = 250 ms, and 0.5 gives 2000 ms; any rate of
    ''' zero or below falls back to 1000 ms, so the caller never divides by zero.
    ''' </summary>
    Public Function GetUpdateInterval(Bildnr As Integer) As Single
        ' returns the time between updates i milliseconds
        If UpdateRate(Bildnr) > 0.0F Then
            Return (1.0F / UpdateRate(Bildnr) * 1000)
        Else
            Return 1000.0F
        End If
    End Function


    ''' <summary>
    ''' Counts objects whose GrafikTyp is "sound" from index 0 upward, after resetting the counter,
    ''' so repeated calls never accumulate.
    ''' </summary>
    Public Sub CountNumberOfSounds(ByVal Bild As Integer)
        Dim i As Integer
        ' Note: This procedure re-counts every time. But this puts
        '       less requirements on the caller and is only done in
        '       connection with doubleclik in design or Grafik > save file,
        '       not a big deal really.
        AntalSoundObjekt(Bild) = 0
        If AntalObjekt(Bild) > 0 Then
            For i = 0 To AntalObjekt(Bild) - 1
                ' The CType to Object keeps the GrafikTyp access late-bound, so the entry only
                ' needs a member of that name to be compared.
                If (CType(Grafiklista(Bild)(i), Object).GrafikTyp = "sound") Then
                    AntalSoundObjekt(Bild) += 1
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Removes the first object on page BildNr whose tag equals Tag, disposing its Windows Forms
    ''' controls before the list entry goes. Types with no case here are only dropped from the list.
    ''' If no tag matches, nothing changes.
    ''' </summary>
    Public Sub DeleteGraphicObject(BildNr As Integer, Tag As Integer)
        Dim i, AntalObjekt, TagNr, Andra As Integer
        Dim ObjektTyp As String
        TagNr = -1
        AntalObjekt = RegModul.Grafik.Grafiklista(BildNr).Count
        If (AntalObjekt > 0) Then
            For i = 0 To AntalObjekt - 1
                TagNr = RegModul.Grafik.Grafiklista(BildNr)(i).tag
                If (Tag = TagNr) Then
                    ObjektTyp = RegModul.Grafik.Grafiklista(BildNr)(i).grafiktyp
                    Select Case ObjektTyp
                        Case "värdesvisning"
                            ' Each case disposes exactly the controls that the matching
                            ' CreateAndPlace method created for that type; "linje" owns two labels
                            ' and both must go.
                            RegModul.Grafik.Grafiklista(BildNr)(i).värdelabel.dispose()
                        Case "stapel"
                            RegModul.Grafik.Grafiklista(BildNr)(i).Stapellabel.dispose()
                        Case "spray"
                            RegModul.Grafik.Grafiklista(BildNr)(i).SprayPanel.dispose()
                        Case "linje"
                            RegModul.Grafik.Grafiklista(BildNr)(i).Linjelabel.dispose()
                            RegModul.Grafik.Grafiklista(BildNr)(i).Strecklabel.dispose()
                        Case "rotameter"
                            RegModul.Grafik.Grafiklista(BildNr)(i).RotameterPanel.dispose()
                        Case "binruta"
                            RegModul.Grafik.Grafiklista(BildNr)(i).BinRutaLabel.dispose()
                        Case "manometer"
                            RegModul.Grafik.Grafiklista(BildNr)(i).ManometerPanel.dispose()
                        Case "färgruta"
                            RegModul.Grafik.Grafiklista(BildNr)(i).FärgRutaLabel.dispose()
                        Case "scrollbar"
                            RegModul.Grafik.Grafiklista(BildNr)(i).ScrollBarPanel.dispose()
                        Case "animering"
                            RegModul.Grafik.Grafiklista(BildNr)(i).AnimatePanel.dispose()
                        Case "bildvinkel"
                            RegModul.Grafik.Grafiklista(BildNr)(i).BildVinkelPanel.dispose()
                        Case "bildvisning"
                            RegModul.Grafik.Grafiklista(BildNr)(i).BildVisningPanel.dispose()
                        Case Else

                    End Select

                    ' The search stops right after RemoveAt because the later entries have shifted
                    ' down one place, so continuing the same loop would skip one entry and read
                    ' past the new end.
                    RegModul.Grafik.Grafiklista(BildNr).RemoveAt(i)
                    RegModul.Grafik.AntalObjekt(BildNr) = RegModul.Grafik.Grafiklista(BildNr).Count
                    Exit For
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Index is a position in the list, not a tag. The type string picks which control or controls
    ''' to hide; nothing happens on an empty list or an unknown type.
    ''' </summary>
    Public Sub HideGraphicObject(BildNr As Integer, Index As Integer)
        Dim i, AntalObjekt As Integer
        Dim ObjektTyp As String
        AntalObjekt = RegModul.Grafik.Grafiklista(BildNr).Count
        If (AntalObjekt > 0) Then
            ObjektTyp = RegModul.Grafik.Grafiklista(BildNr)(Index).grafiktyp
            Select Case ObjektTyp
                Case "värdesvisning"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).värdelabel.hide()
                Case "stapel"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Stapellabel.hide()
                Case "spray"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).SprayPanel.hide()
                Case "linje"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Linjelabel.hide()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Strecklabel.hide()
                Case "rotameter"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).RotameterPanel.hide()
                Case "binruta"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BinRutaLabel.hide()
                Case "manometer"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).ManometerPanel.Hide()
                Case "färgruta"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).FärgRutaLabel.hide()
                Case "scrollbar"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).ScrollBarPanel.hide()
                Case "animering"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).AnimatePanel.hide()
                Case "bildvinkel"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BildVinkelPanel.Hide()
                Case "bildvisning"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BildVisningPanel.Hide()
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of HideGraphicObject, also keyed by list position. Each control is brought to
    ''' the front after it is shown so it is not hidden behind the page background or controls added
    ''' later.
    ''' </summary>
    Public Sub ShowGraphicObject(BildNr As Integer, Index As Integer)
        Dim i, AntalObjekt As Integer
        Dim ObjektTyp As String
        AntalObjekt = RegModul.Grafik.Grafiklista(BildNr).Count
        If (AntalObjekt > 0) Then
            ObjektTyp = RegModul.Grafik.Grafiklista(BildNr)(Index).grafiktyp
            Select Case ObjektTyp
                Case "värdesvisning"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).värdelabel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).värdelabel.bringtofront()
                Case "stapel"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Stapellabel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Stapellabel.bringtofront()
                Case "spray"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).SprayPanel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).SprayPanel.bringtofront()
                Case "linje"
                    ' A "linje" object has two labels; both are shown and raised, with the Streck
                    ' label raised last so it ends up on top.
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Linjelabel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Strecklabel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Linjelabel.bringtofront()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).Strecklabel.bringtofront()
                Case "rotameter"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).RotameterPanel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).RotameterPanel.bringtofront()
                Case "binruta"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BinRutaLabel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BinRutaLabel.bringtofront()
                Case "manometer"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).ManometerPanel.Show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).ManometerPanel.BringToFront()
                Case "färgruta"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).FärgRutaLabel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).FärgRutaLabel.bringtofront()
                Case "scrollbar"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).ScrollBarPanel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).ScrollBarPanel.bringtofront()
                Case "animering"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).AnimatePanel.show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).AnimatePanel.bringtofront()
                Case "bildvinkel"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BildVinkelPanel.Show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BildVinkelPanel.BringToFront()
                Case "bildvisning"
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BildVisningPanel.Show()
                    RegModul.Grafik.Grafiklista(BildNr)(Index).BildVisningPanel.BringToFront()
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns the lowest tag from 1 upward that is not taken on the page, so tags stay small and
    ''' reused. Example with tags 0, 1, 2, 4: after sorting, positions 1 and 2 match, position 3
    ''' holds 4, so 3 is returned. With tags 0, 1, 2, 3 no gap exists and the count, 4, is returned.
    ''' </summary>
    Public Function FindFreeTag(BildNr As Integer) As Integer
        Dim AntalObjekter, i, FreeTag As Integer
        Dim CurrentTag() As Integer


        FreeTag = -1
        AntalObjekter = -1
        AntalObjekter = RegModul.Grafik.Grafiklista(BildNr).Count
        ' With exactly one object, which is the placeholder, the first real object gets tag 1.
        ' With an empty list FreeTag stays -1 and is then replaced by the count, 0.
        If (AntalObjekter > 1) Then
            ' ReDim with the count as upper bound makes one spare slot at the end; SortList is
            ' told the real count, so that slot stays 0 and is never read.
            ReDim CurrentTag(AntalObjekter)
            For i = 0 To AntalObjekter - 1
                CurrentTag(i) = RegModul.Grafik.Grafiklista(BildNr)(i).tag
            Next i


            ' Sort the list.
            Call SortList(CurrentTag, AntalObjekter)


            ' Leave room for the dummy
            For i = 1 To AntalObjekter - 1
                ' Position i of the sorted tags should hold i while there are no gaps. The first
                ' position that differs is the first free number, and position 0 is skipped
                ' because it belongs to the placeholder.
                If (i <> CurrentTag(i)) Then
                    FreeTag = i
                    Exit For
                End If
            Next i
        ElseIf (AntalObjekter = 1) Then
            FreeTag = 1
        End If


        ' No gap was found among positions 1 to count - 1, so the next number after the used range
        ' is the count itself.
        If (FreeTag = -1) Then
            FreeTag = AntalObjekter
        End If


        Return FreeTag
    End Function

    ''' <summary>
    ''' Bubble sort in ascending order over the first antalobjekt elements, in place. Passes repeat
    ''' until one pass makes no swap, so a sorted array costs one pass, and a count of 0 or 1 runs
    ''' an empty inner loop once.
    ''' </summary>
    Public Sub SortList(ByRef SortedList() As Integer, ByVal antalobjekt As Integer)
        Dim i, TempVal As Integer
        Dim ReOrdered As Boolean


        Do
            ReOrdered = False
            For i = 0 To antalobjekt - 2
                If (SortedList(i) > SortedList(i + 1)) Then
                    TempVal = SortedList(i)
                    SortedList(i) = SortedList(i + 1)
                    SortedList(i + 1) = TempVal
                    ReOrdered = True
                End If
            Next i
        Loop While True = ReOrdered
    End Sub

    ''' <summary>
    ''' Returns the list position of the first object on page BildNr with the given tag, or -1. The
    ''' search starts at 1, so the placeholder at index 0 is never returned. The value is typed
    ''' Object but always holds an Integer.
    ''' </summary>
    Public Function GetGrafikObjectItemIndex(BildNr As Integer, Tag As Integer) As Object
        Dim AntalObjekter, i As Integer
        Dim RetVal As Integer


        AntalObjekter = RegModul.Grafik.Grafiklista(BildNr).Count
        RetVal = -1
        For i = 1 To AntalObjekter - 1
            If (Tag = RegModul.Grafik.Grafiklista(BildNr)(i).Tag) Then
                RetVal = i
                Exit For
            End If
        Next i
        Return RetVal
    End Function

    ''' <summary>
    ''' Turns on the private timer of every non-placeholder object that asks for one. Object types
    ''' without OwnTimerUsed or GrafikTimer raise an error under late binding, and the empty Catch
    ''' lets the loop carry on to the next object.
    ''' </summary>
    Public Sub StartGrafikTimers(BildNr As Integer)
        Dim AntalObjekter, i As Integer
        Dim RetVal As Integer
        AntalObjekter = RegModul.Grafik.Grafiklista(BildNr).Count
        RetVal = -1
        For i = 1 To AntalObjekter - 1
            Try
                If (RegModul.Grafik.Grafiklista(BildNr)(i).OwnTimerUsed = True) Then
                    RegModul.Grafik.Grafiklista(BildNr)(i).GrafikTimer.Enabled = True
                End If
            Catch ex As Exception

            End Try
        Next i
    End Sub

    ''' <summary>
    ''' Stops the main form's shared graphics timer first and then each object's own timer. The
    ''' method returns without touching any timer when the page has no list.
    ''' </summary>
    Public Sub StopGrafikTimers(BildNr As Integer)
        Dim AntalObjekter, i As Integer
        Dim RetVal As Integer
        If (IsNothing(RegModul.Grafik.Grafiklista(BildNr))) Then
            Return
        End If
        ' The shared timer is stopped before the per-object loop so no draw tick runs while the
        ' objects are being walked.
        HuvudFormulär.GrafikTimer.Enabled = False
        If (IsNothing(RegModul.Grafik)) Then
            Return
        End If
        AntalObjekter = RegModul.Grafik.Grafiklista(BildNr).Count
        RetVal = -1
        For i = 1 To AntalObjekter - 1
            Try
                If (RegModul.Grafik.Grafiklista(BildNr)(i).OwnTimerUsed = True) Then
                    RegModul.Grafik.Grafiklista(BildNr)(i).GrafikTimer.Enabled = False
                End If
            Catch ex As Exception

            End Try
        Next i
    End Sub

    ''' <summary>
    ''' Puts the placeholder entry on the page. ClearAllGraphicObjectsList calls this right after
    ''' clearing, so it becomes index 0, which the loops starting at 1 rely on.
    ''' </summary>
    Public Sub AddDummyObjectToList(BildNr As Integer)
        Dim GObjekt As ClassGrafikDummy
        GObjekt = New ClassGrafikDummy
        Grafiklista(BildNr).Add(GObjekt)
    End Sub

    ''' <summary>
    ''' Every Add...ToList method follows the same order: take a free tag while the object is not
    ''' yet in the list, store it on the object, convert its coordinates where needed, append it,
    ''' then resync AntalObjekt with the list count.
    ''' </summary>
    Public Sub AddVärdeObjectToList(ByRef GObjekt As ClassGrafikVärde, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        ' Position is stored relative before the object is appended; value displays convert only
        ' their position, since their size comes from the text.
        GObjekt.ConvertPositionToRel()
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    Public Sub CreateSound(ByRef SoundObject As ClassRegulSound)
        Dim RetVal As Integer
        If (BasicInfo.PMode = BasicInfo.ProgramMode.Design) Then
        End If

    End Sub
    ''' <summary>
    ''' Draws image into a new Bitmap with bicubic interpolation. Example with preserveAspectRatio:
    ''' a 200x100 image into 50x50 gives width ratio 0.25 and height ratio 0.5; the smaller, 0.25,
    ''' wins, so the result is 50x25. Returns Nothing when either target side comes out as 0 or
    ''' less.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal image As Image, ByVal size As Size, Optional ByVal preserveAspectRatio As Boolean = False) As Image
        Dim newWidth As Integer
        Dim newHeight As Integer
        Dim newImage As Image = Nothing
        If (preserveAspectRatio) Then
            Dim originalWidth As Integer = image.Width
            Dim originalHeight As Integer = image.Height
            Dim percentWidth As Single = CType(size.Width, Single) / CType(originalWidth, Single)
            Dim percentHeight As Single = CType(size.Height, Single) / CType(originalHeight, Single)
            ' The smaller of the two ratios is taken so that both sides fit inside the requested
            ' size.
            Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
            newWidth = CInt((originalWidth * percent))
            newHeight = CInt((originalHeight * percent))
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        If (newWidth > 0 And newHeight > 0) Then
            newImage = New Bitmap(newWidth, newHeight)
            ' The Graphics is disposed by Using, but the returned Bitmap belongs to the caller.
            Using graphicsHandle As Graphics = graphics.FromImage(newImage)
                graphicsHandle.InterpolationMode = InterpolationMode.HighQualityBicubic
                graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
            End Using
        End If

        Return newImage
    End Function
    ''' <summary>
    ''' Loads the rotameter background image from disk into OriginalImage, into a copy stretched to
    ''' the panel's pixel size, and into the panel background. Returns False without loading when
    ''' the file is missing, after showing a message. A load error shows a message and is rethrown
    ''' to the caller.
    ''' </summary>
    Public Function RotameterLoadImage(ByRef MyRotameterObject As ClassGrafikRotameter) As Boolean
        Dim imageName As String
        Dim fileExists As Boolean

        Dim newSize As New Size
        Dim myBitmap As Bitmap
        Dim RetVal As Integer
        Dim picImage As Object
        Dim OrgBildBredd As Integer
        Dim OrgBildHöjd As Integer
        Dim Bredd As Integer
        Dim Höjd As Integer
        Dim ImageExists As Boolean
        Dim ImageLoadOK As Boolean
        Dim NewHeight, xstart, xend, ystart, yend, sx, sy As Int32
        Dim myBigBMP, newBMP As Bitmap
        Dim cropRect As System.Drawing.Rectangle
        Dim targetRect As System.Drawing.Rectangle
        Dim CmbType As Object
        Dim imagefactor As Single

        ' The data folder, ImageFolder and file name are joined with no separator added, so the
        ' stored parts must already contain them.
        imageName = BasicInfo.ProgramDatafolder & RegModul.Grafik.ImageFolder & MyRotameterObject.BGPictureFileName
        fileExists = False
        imageExists = False
        If File.Exists(imageName) Then

            fileExists = True
        Else
            MsgBox("Kan inte hitta bakgrundsbilden " & Path.GetFileName(imageName), MsgBoxStyle.OkOnly, "Problem med bakgrundsbild för rotameter")
        End If

        Dim OrgRotBredd, OrgRotHöjd As Integer

        If (FileExists) Then
            Try
                newSize.Width = MyRotameterObject.PanelBreddP
                newSize.Height = MyRotameterObject.PanelHöjdP
                MyRotameterObject.OriginalImage = Image.FromFile(ImageName)
                ' Aspect ratio is not kept: the image is stretched to exactly PanelBreddP x
                ' PanelHöjdP. A zero panel side makes ResizeImage return Nothing.
                MyRotameterObject.StretchedImage = ResizeImage(MyRotameterObject.OriginalImage, newSize, False)
                OrgRotBredd = MyRotameterObject.OriginalImage.Width
                OrgRotHöjd = MyRotameterObject.OriginalImage.Height
                MyRotameterObject.RotameterPanel.BackgroundImage = New Bitmap(MyRotameterObject.OriginalImage)
                imageExists = True
            Catch ex As Exception
                MsgBox("Kan inte ladda bakgrundsbilden " & Path.GetFileName(imageName))
                Throw ex
            End Try
        End If


        If (imageExists) Then
            If (OrgRotBredd > 0) Then
                imagefactor = OrgRotHöjd / OrgRotBredd
            Else
                imagefactor = 1.0F
            End If
        End If
        Return ImageExists
    End Function

    ''' <summary>
    ''' Bars convert both position and size to relative units, since their extent is stored with the
    ''' object rather than derived from content.
    ''' </summary>
    Public Sub AddStapelObjectToList(ByRef GObjekt As ClassGrafikStapel, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        GObjekt.ConvertPositionAndSizeToRel()
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    Public Sub AddLinjeObjectToList(ByRef GObjekt As ClassGrafikLinje, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        GObjekt.ConvertPositionAndSizeToRel()
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    ''' <summary>
    ''' Rotameters keep two rectangles, the moving area and the panel area, and both are turned
    ''' relative before the object joins the list.
    ''' </summary>
    Public Sub AddRotameterObjectToList(ByRef GObjekt As ClassGrafikRotameter, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        GObjekt.ConvertRotAreaToRel()
        GObjekt.ConvertPanelAreaToRel()
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    ''' <summary>
    ''' Stores a serialized clone, not the caller's object, so the tag and brushes are set on the
    ''' copy and GObject itself is left without a tag. Brushes are built after cloning, from the
    ''' spray colour and from the background colour of the page in BasicInfo.VBild.
    ''' </summary>
    Public Sub AddSprayObjectToList(ByRef GObject As ClassGrafikSpray, BildNr As Integer)
        Dim FreeTag As Integer
        Dim NewSprayPanel As New ClassGrafikSpray
        NewSprayPanel = BasicMethod.CloneViaSerialization(GObject)
        NewSprayPanel.SprayDrawDropBrush = New SolidBrush(GObject.SprayColor)
        NewSprayPanel.SprayEraseDropBrush = New SolidBrush(BildEgenskaper(BasicInfo.VBild).BGColor)
        NewSprayPanel.SetSprayColor()
        FreeTag = FindFreeTag(BildNr)
        NewSprayPanel.Tag = FreeTag
        NewSprayPanel.ConvertSprayAreaToRel()
        Grafiklista(BildNr).Add(NewSprayPanel)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    ''' <summary>
    ''' Check boxes, gauges, colour boxes, scroll bars, animations, sounds and pictures get only a
    ''' tag here; no coordinate conversion is done on the way into the list.
    ''' </summary>
    Public Sub AddBinRutaObjectToList(ByRef GObjekt As ClassGrafikBinRuta, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    Public Sub AddManometerObjectToList(ByRef GObjekt As ClassGrafikManometer, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    Public Sub AddFärgRutaObjectToList(ByRef GObjekt As ClassGrafikFärgRuta, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    Public Sub AddScrollBarObjectToList(ByRef GObjekt As ClassGrafikScrollBar, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    Public Sub AddAnimateObjectToList(ByRef GObjekt As ClassGrafikAnimering, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    ''' <summary>
    ''' The alias is derived from the tag: tag 7 gives "Sound7". Str puts a leading space before
    ''' positive numbers, and Trim removes it.
    ''' </summary>
    Public Sub AddSoundObjectToList(ByRef GObjekt As ClassRegulSound, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        GObjekt.SoundAlias = "Sound" & Trim(Str(GObjekt.Tag))
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub

    Public Sub AddBildVisningObjectToList(ByRef GObjekt As ClassGrafikBildVisning, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub
    Public Sub AddBildVinkelObjectToList(ByRef GObjekt As ClassGrafikBildVinkel, BildNr As Integer)
        Dim FreeTag As Integer
        FreeTag = FindFreeTag(BildNr)
        GObjekt.Tag = FreeTag
        Grafiklista(BildNr).Add(GObjekt)
        AntalObjekt(BildNr) = Grafiklista(BildNr).Count
    End Sub
    ''' <summary>
    ''' Builds the display text for a value object from live signal data, chosen by SigTyp. Types 1
    ''' and 2 show the raw value with " %" in percent mode, otherwise Slope * value + Offset.
    ''' Example: slope 2, value 50, offset 10 and DecAntal 1 give "110.0".
    ''' </summary>
    Public Function CreateVärdelabelText(ByRef VärdeLabelObject As ClassGrafikVärde) As String
        Dim LabelText, EndText As String


        LabelText = ""
        EndText = ""

        ' An unknown SigTyp leaves LabelText empty, so the result is just PreText followed by
        ' EndText.
        Select Case VärdeLabelObject.SigTyp
            Case 1 ' börvärdes
                ' RegModul.Reg.Procent is one global switch, so every set-point and actual-value
                ' display flips between percent and scaled units together.
                If (RegModul.Reg.Procent) Then
                    LabelText = FormatNumber(RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Abörvärde, VärdeLabelObject.DecAntal) & " %"
                Else
                    LabelText = FormatNumber(RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Slope * RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Abörvärde + RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Offset, VärdeLabelObject.DecAntal)
                End If


            Case 2 ' ärvärde
                If (RegModul.Reg.Procent) Then
                    LabelText = FormatNumber(RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Ärvärde, VärdeLabelObject.DecAntal) & " %"


                Else
                    LabelText = FormatNumber(RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Slope * RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Ärvärde + RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Offset, VärdeLabelObject.DecAntal)
                End If


            Case 3 ' Utsignal
                ' Types 3, 4 and 6 are formatted as they are, with no percent suffix and no
                ' scaling, whatever the Procent setting is.
                LabelText = FormatNumber(RegModul.Reg.Regulator(VärdeLabelObject.SigNummer).Utsignal, VärdeLabelObject.DecAntal)


            Case 4 ' Last sampled
                LabelText = FormatNumber(RegModul.LastInfo.Last(VärdeLabelObject.SigNummer).Värde, VärdeLabelObject.DecAntal)


            Case 5 ' Boolean
                ' Boolean signals pick TextOn or TextOff and wrap it in PreText and EndText here,
                ' which is why the shared wrapping below excludes type 5.
                If (RegModul.B(VärdeLabelObject.SigNummer) = True) Then
                    LabelText = VärdeLabelObject.PreText & VärdeLabelObject.TextOn & VärdeLabelObject.EndText
                Else
                    LabelText = VärdeLabelObject.PreText & VärdeLabelObject.TextOff & VärdeLabelObject.EndText
                End If


            Case 6 ' A-signal
                LabelText = FormatNumber(RegModul.A(VärdeLabelObject.SigNummer), VärdeLabelObject.DecAntal)
        End Select

        If (VärdeLabelObject.SigTyp <> 5) Then

            LabelText = VärdeLabelObject.PreText & LabelText & VärdeLabelObject.EndText

        End If


        Return LabelText


    End Function

    ''' <summary>
    ''' Creates the on-screen controls for every object on page BildNr except the placeholder.
    ''' Design mode builds only objects marked Used; execute mode builds all of them and then hides
    ''' the unused ones. An unset page list makes it return at once.
    ''' </summary>
    Public Sub CreateAndDrawAllObjects(BildNr As Integer)
        ' yes I know, I could just have called this "DrawAllObjects", but for practical reasons we are working with two things here:
        ' the ClassGrafik objects and the winfows forms objects. It seems that this editor work we do here are creating both these
        ' type of objects while showing the image the ClassGrafik objects are just drawn up from it's contained data.
        Dim AntalObjekter, i As Integer
        Dim GrafikTyp As String

        If (RegModul.Grafik.Grafiklista(BildNr) Is Nothing) Then
            Return
        End If
        AntalObjekter = RegModul.Grafik.Grafiklista(BildNr).Count
        For i = 1 To AntalObjekter - 1
            GrafikTyp = RegModul.Grafik.Grafiklista(BildNr)(i).grafiktyp
            If (((BasicInfo.PMode = BasicInfo.ProgramMode.Design) And (RegModul.Grafik.Grafiklista(BildNr)(i).Used = True)) Or (BasicInfo.PMode = BasicInfo.ProgramMode.Execute)) Then
                Select Case GrafikTyp
                    Case "värdesvisning"
                        Call RegModul.Grafik.CreateAndPlaceVärdeLabel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "stapel"
                        Call RegModul.Grafik.CreateAndPlaceStapelLabel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "spray"
                        Call RegModul.Grafik.CreateAndPlaceSprayPanel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "linje"
                        Call RegModul.Grafik.CreateAndPlaceLinjeLabel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "rotameter"
                        ' CircleFirstDraw is set before the panel is created, so the first paint
                        ' of the rotameter starts from its initial state.
                        RegModul.Grafik.Grafiklista(BildNr)(i).CircleFirstDraw = True
                        Call RegModul.Grafik.CreateAndPlacerotameterPanel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "binruta"
                        Call RegModul.Grafik.CreateAndPlaceBinRutaLabel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "manometer"
                        Call RegModul.Grafik.CreateAndPlaceManometerPanel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "färgruta"
                        Call RegModul.Grafik.CreateAndPlaceFärgRutaLabel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "scrollbar"
                        Call RegModul.Grafik.CreateAndPlaceScrollBarPanel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "animering"
                        Call RegModul.Grafik.CreateAndPlaceAnimatePanel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "bildvisning"
                        Call RegModul.Grafik.CreateAndPlaceBildVisningPanel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case "bildvinkel"
                        Call RegModul.Grafik.CreateAndPlaceBildVinkelPanel(RegModul.Grafik.Grafiklista(BildNr)(i))
                    Case Else
                End Select
            End If
        Next i

        ' In execute mode unused objects are first created and then hidden by list position, so
        ' they exist as controls but are not visible.
        If (BasicInfo.PMode = BasicInfo.ProgramMode.Execute) Then
            For i = 1 To AntalObjekter - 1
                If (RegModul.Grafik.Grafiklista(BildNr)(i).Used = False) Then
                    ' We don't want invisible objects to be visible
                    ' Exception: sound objects that are played at activation
                    Call RegModul.Grafik.HideGraphicObject(BildNr, i)
                End If
            Next i
            Call RegModul.Grafik.StartGrafikTimers(BildNr)
            ForceUpdate = True ' the new controls show their start state until the next tick redraws them
        End If
        ' The shared timer is turned on in design mode even when no object uses it.
        If (BasicInfo.PMode = BasicInfo.ProgramMode.Design) Then
            HuvudFormulär.GrafikTimer.Enabled = True ' Always even if no counter objects on screen
            ' To be able to remove Help Lines
        End If
    End Sub

    ''' <summary>
    ''' Detaches each object's controls from the main form without disposing them, so
    ''' CreateAndDrawAllObjects can later place the same objects again. Sound objects are stopped
    ''' instead, and AutoStarted is reset so they can start on their own the next time the page is
    ''' shown.
    ''' </summary>
    Public Sub RemoveAllGraphicObjectsOnScreen(BildNr As Integer)
        Dim AntalObjekter, i As Integer
        Dim GrafikTyp As String

        If (RegModul.Grafik.Grafiklista(BildNr) Is Nothing) Then
            Return
        End If
        AntalObjekter = RegModul.Grafik.Grafiklista(BildNr).Count
        For i = 1 To AntalObjekter - 1


            GrafikTyp = RegModul.Grafik.Grafiklista(BildNr)(i).grafiktyp
            With HuvudFormulär
                Select Case GrafikTyp
                    Case "värdesvisning"

                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).VärdeLabel)

                    Case "stapel"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).StapelLabel)

                    Case "spray"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).spraypanel)

                    Case "linje"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).linjeLabel)
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).StreckLabel)

                    Case "rotameter"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).RotameterPanel)

                    Case "binruta"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).BinRutaLabel)

                    Case "manometer"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).ManometerPanel)

                    Case "färgruta"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).FärgRutaLabel)

                    Case "scrollbar"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).ScrollBarPanel)

                    Case "animering"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).AnimatePanel)

                    Case "bildvisning"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).BildVisningPanel)

                    Case "bildvinkel"
                        .Controls.Remove(RegModul.Grafik.Grafiklista(BildNr)(i).BildVinkelPanel)

                    Case "sound"
                        RegModul.Grafik.Grafiklista(BildNr)(i).stopsound()
                        RegModul.Grafik.Grafiklista(BildNr)(i).AutoStarted = False

                    Case Else
                End Select

            End With
        Next i
    End Sub

    ''' <summary>
    ''' Unlike the other page loops this one starts at index 0, but only entries whose type is
    ''' "sound" are touched, so the placeholder has no effect.
    ''' </summary>
    Public Sub StopAllSound(BildNr As Integer)

        Dim AntalObjekter, i As Integer
        Dim GrafikTyp As String
        AntalObjekter = RegModul.Grafik.Grafiklista(BildNr).Count
        For i = 0 To AntalObjekter - 1


            GrafikTyp = RegModul.Grafik.Grafiklista(BildNr)(i).grafiktyp
            Select Case GrafikTyp
                Case "sound"
                    RegModul.Grafik.Grafiklista(BildNr)(i).stopsound()

            End Select
        Next i

    End Sub

    ''' <summary>
    ''' Resets pages 1 to 20, so the page arrays need an upper bound of at least 20. Each page is
    ''' taken off screen, emptied, its counter zeroed, and given a fresh placeholder at index 0.
    ''' </summary>
    Public Sub ClearAllGraphicObjectsList()
        Dim BNr As Integer

        For BNr = 1 To ClassBasicInfo.AntalBilder
            Call RegModul.Grafik.RemoveAllGraphicObjectsOnScreen(BNr)
            RegModul.Grafik.Grafiklista(BNr).Clear()
            RegModul.Grafik.AntalObjekt(BNr) = 0
            Call RegModul.Grafik.AddDummyObjectToList(BNr)
        Next BNr
    End Sub

    ''' <summary>
    ''' Walks the old-format object table, whose entries are numbered from 1 to AntalObjekt, and
    ''' sends each one to the converter for its type code. Codes other than 1 to 6 are skipped. Each
    ''' converter appends through the matching Add...ToList method, so converted objects get fresh
    ''' tags.
    ''' </summary>
    Public Sub ConvertGrafik_v4_To_v5(BildNr As Integer)
        'This is the place where we will take the screen v4 object definitions and convert them to screen v5 object definitions. Please note 
        'that this is
        'a one way conversion: I don't intend to create a v5 to v4 converter.
        Dim i As Integer
        Dim AntalObjekter As Integer
        AntalObjekter = RegModul.GrafikLista_v4(BildNr).AntalObjekt


        For i = 1 To AntalObjekter
            Select Case RegModul.GrafikLista_v4(BildNr).ObjektTyp(i)
                Case 1 ' Värdesvisning
                    Call ConvertGrafikVärdesvisning_v4(BildNr, i)
                Case 2 ' Stapel
                    Call ConvertGrafikStapel_v4(BildNr, i)
                Case 3 ' Spray
                    Call ConvertGrafikSpray_v4(BildNr, i)
                Case 4 ' Manometer
                    Call ConvertGrafikManometer_v4(BildNr, i)
                Case 5 ' Rotameter 
                    Call ConvertGrafikRotameter_v4(BildNr, i)
                Case 6 ' Linje 
                    Call ConvertGrafikLinje_v4(BildNr, i)

                Case Else

            End Select
        Next i
    End Sub


    ''' <summary>
    ''' Builds a value display from an old-format entry. Offsets are added before the bounds check,
    ''' and an entry outside the primary screen's working area is dropped with no message. Par3 to
    ''' Par6 hold signal type, signal number, decimals and font size, Par16 and Par17 hold bold and
    ''' italic.
    ''' </summary>
    Public Sub ConvertGrafikVärdesvisning_v4(bildNr As Integer, ObjektNr As Integer)
        Dim VärdeObjekt As ClassGrafikVärde
        Dim FontEmphasizeBold, FontEmphasizeItalic As Boolean
        Dim FontSize As Single
        Dim FontName As String
        Dim myrectangle As Rectangle


        VärdeObjekt = New ClassGrafikVärde
        myrectangle = Screen.PrimaryScreen.WorkingArea
        VärdeObjekt.XPosP = RegModul.GrafikLista_v4(BildNr).XOff(ObjektNr)
        VärdeObjekt.YPosP = RegModul.GrafikLista_v4(BildNr).YOff(ObjektNr)
        VärdeObjekt.XPosP = VärdeObjekt.XPosP + Grafik.GrafikOffsetX_v4
        VärdeObjekt.YPosP = VärdeObjekt.YPosP + Grafik.GrafikOffsetY_v4


        If (VärdeObjekt.XPosP < 0) Or (VärdeObjekt.XPosP > myrectangle.Right) Or (VärdeObjekt.YPosP < 0) Or (VärdeObjekt.YPosP > myrectangle.Bottom) Then
            Exit Sub
        End If
        VärdeObjekt.SigTyp = RegModul.GrafikLista_v4(BildNr).Par3(ObjektNr)
        VärdeObjekt.SigNummer = RegModul.GrafikLista_v4(BildNr).Par4(ObjektNr)
        VärdeObjekt.DecAntal = RegModul.GrafikLista_v4(BildNr).Par5(ObjektNr)
        FontSize = RegModul.GrafikLista_v4(BildNr).Par6(ObjektNr)
        FontEmphasizeBold = RegModul.GrafikLista_v4(BildNr).Par16(ObjektNr)
        FontEmphasizeItalic = RegModul.GrafikLista_v4(BildNr).Par17(ObjektNr)
        VärdeObjekt.TextColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        VärdeObjekt.EndText = RegModul.GrafikLista_v4(BildNr).Text1(ObjektNr)
        FontName = RegModul.GrafikLista_v4(BildNr).Text2(ObjektNr)

        ' A stored font size of zero or less falls back to Arial 18, plain; otherwise the stored
        ' name is used with the size rounded to a whole number.
        If (FontSize <= 0.0F) Then
            VärdeObjekt.TextFont = RegModul.BasicMethod.CreateFont("Arial", 18, False, False)
        Else
            VärdeObjekt.TextFont = RegModul.BasicMethod.CreateFont(FontName, CType(FontSize, Integer), FontEmphasizeBold, FontEmphasizeItalic)
        End If

        RegModul.Grafik.AddVärdeObjectToList(VärdeObjekt, BildNr)
    End Sub

    ''' <summary>
    ''' Old bar entries store the right and bottom edges in Par5 and Par6, so width and length are
    ''' those minus the left and top. Example: X 100 and Par5 140 give width 40. A direction (Par7)
    ''' of 0 or a position outside the working area drops the entry, checked before offsets are
    ''' added.
    ''' </summary>
    Public Sub ConvertGrafikStapel_v4(bildNr As Integer, ObjektNr As Integer)
        Dim stapelobjekt As New ClassGrafikStapel(0)
        Dim myrectangle As Rectangle

        myrectangle = Screen.PrimaryScreen.WorkingArea
        stapelobjekt.XposP = RegModul.GrafikLista_v4(BildNr).XOff(ObjektNr)
        stapelobjekt.YposP = RegModul.GrafikLista_v4(BildNr).YOff(ObjektNr)
        If (stapelobjekt.XposP < 0) Or (stapelobjekt.xposP > myrectangle.Right) Or
                (stapelobjekt.yposP < 0) Or (stapelobjekt.yposP > myrectangle.Bottom) Or (RegModul.GrafikLista_v4(BildNr).Par7(ObjektNr) = 0) Then
            Exit Sub
        End If
        stapelobjekt.SigTyp = RegModul.GrafikLista_v4(BildNr).Par3(ObjektNr)
        stapelobjekt.SigNummer = RegModul.GrafikLista_v4(BildNr).Par4(ObjektNr)
        stapelobjekt.bredDp = RegModul.GrafikLista_v4(BildNr).Par5(ObjektNr) - stapelobjekt.XposP
        stapelobjekt.längdP = RegModul.GrafikLista_v4(BildNr).Par6(ObjektNr) - stapelobjekt.YposP

        stapelobjekt.XposP += Grafik.GrafikOffsetX_v4
        stapelobjekt.YposP += Grafik.GrafikOffsetY_v4
        ' The pixel values are refreshed first; AddStapelObjectToList then turns them into
        ' relative units.
        stapelobjekt.ConvertPositionAndSizeToPixels()
        stapelobjekt.Riktning = RegModul.GrafikLista_v4(BildNr).Par7(ObjektNr)
        stapelobjekt.StapelColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        stapelobjekt.AlternativStapelColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        Call RegModul.Grafik.AddStapelObjectToList(stapelobjekt, BildNr)
    End Sub

    ''' <summary>
    ''' Old spray entries give the left edge, the top edge in Par5 and the bottom edge in Par6, with
    ''' the height end in Par7. Example: Xpos 100, Par5 130, Par6 140 give YDIFF 10, top width 30,
    ''' bottom width 50, left 90, and TopWidthRel 0.6.
    ''' </summary>
    Public Sub ConvertGrafikSpray_v4(bildNr As Integer, ObjektNr As Integer)
        Dim SprayObj As ClassGrafikSpray
        Dim myrectangle As Rectangle
        Dim Xpos As Single
        Dim Height, YDIFF As Integer
        Dim Breddförval As Integer
        Dim Breddefter As Integer
        Dim TopPix As Integer
        myrectangle = Screen.PrimaryScreen.WorkingArea
        SprayObj = New ClassGrafikSpray
        Xpos = RegModul.GrafikLista_v4(BildNr).XOff(ObjektNr)
        SprayObj.Yposp = RegModul.GrafikLista_v4(BildNr).YOff(ObjektNr)
        If (Xpos < 0) Or (xpos > myrectangle.Right) Or
                (SprayObj.Yposp < 0) Or (SprayObj.Yposp > myrectangle.Bottom) Then
            Exit Sub
        End If
        SprayObj.SigTyp = RegModul.GrafikLista_v4(BildNr).Par3(ObjektNr)
        SprayObj.SigNummer = RegModul.GrafikLista_v4(BildNr).Par4(ObjektNr)
        Breddförval = RegModul.GrafikLista_v4(BildNr).Par5(ObjektNr)
        Breddefter = RegModul.GrafikLista_v4(BildNr).Par6(ObjektNr)
        Height = RegModul.GrafikLista_v4(BildNr).Par7(ObjektNr)
        YDIFF = Breddefter - Breddförval
        SprayObj.TopWidthP = CType(Breddförval - Xpos, Integer)
        ' The bottom widens by YDIFF on each side, which is why twice YDIFF is added to the width
        ' and the left edge moves left by YDIFF.
        SprayObj.BottomWidthP = SprayObj.TopWidthP + YDIFF * 2
        SprayObj.XPosP = CType(Xpos - YDIFF, Integer)
        SprayObj.HeightP = Height - SprayObj.YPosP
        SprayObj.TopWidthRel = SprayObj.TopWidthP / SprayObj.BottomWidthP
        ' This converter shifts by the working area's top-left corner instead of the GrafikOffset
        ' values the other converters use.
        SprayObj.YPosP = SprayObj.YPosP + myrectangle.Top
        SprayObj.XPosP = SprayObj.XPosP + myrectangle.Left
        SprayObj.ConvertSprayAreaToPixels()
        SprayObj.SprayColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        Call RegModul.Grafik.AddSprayObjectToList(SprayObj, BildNr)
    End Sub

    ''' <summary>
    ''' Same edge-to-size rule as the bar converter, with Par5 and Par6 as right and bottom edges
    ''' and Par7 = 0 dropping the entry. No pixel or relative conversion is done before adding.
    ''' </summary>
    Public Sub ConvertGrafikManometer_v4(bildNr As Integer, ObjektNr As Integer)
        Dim manometerobjekt As New ClassGrafikManometer(0)
        Dim myrectangle As Rectangle
        myrectangle = Screen.PrimaryScreen.WorkingArea

        manometerobjekt.XposP = RegModul.GrafikLista_v4(BildNr).XOff(ObjektNr)
        manometerobjekt.YposP = RegModul.GrafikLista_v4(BildNr).YOff(ObjektNr)

        If (manometerobjekt.XposP < 0) Or (manometerobjekt.XposP > myrectangle.Right) Or
                (manometerobjekt.YposP < 0) Or (manometerobjekt.YposP > myrectangle.Bottom) Or (RegModul.GrafikLista_v4(BildNr).Par7(ObjektNr) = 0) Then
            Exit Sub
        End If
        manometerobjekt.SigTyp = RegModul.GrafikLista_v4(BildNr).Par3(ObjektNr)
        manometerobjekt.SigNummer = RegModul.GrafikLista_v4(BildNr).Par4(ObjektNr)
        manometerobjekt.BreddP = RegModul.GrafikLista_v4(BildNr).Par5(ObjektNr) - manometerobjekt.XposP
        manometerobjekt.LängdP = RegModul.GrafikLista_v4(BildNr).Par6(ObjektNr) - manometerobjekt.YposP
        manometerobjekt.XposP = manometerobjekt.XposP + Grafik.GrafikOffsetX_v4
        manometerobjekt.YposP = manometerobjekt.YposP + Grafik.GrafikOffsetY_v4
        manometerobjekt.ManometerNeedleColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        Call RegModul.Grafik.AddManometerObjectToList(manometerobjekt, BildNr)
    End Sub

    ''' <summary>
    ''' Line objects follow the bar layout: Par5 and Par6 are end coordinates turned into width and
    ''' length, Par7 is the direction, and the single old colour is used for both the normal and the
    ''' alternative colour.
    ''' </summary>
    Public Sub ConvertGrafikLinje_v4(bildNr As Integer, ObjektNr As Integer)
        Dim LinjeObjekt As ClassGrafikLinje
        Dim myrectangle As Rectangle
        myrectangle = Screen.PrimaryScreen.WorkingArea
        LinjeObjekt = New ClassGrafikLinje(ObjektNr)
        LinjeObjekt.XPosP = RegModul.GrafikLista_v4(BildNr).XOff(ObjektNr)
        LinjeObjekt.YPosP = RegModul.GrafikLista_v4(BildNr).YOff(ObjektNr)
        If (LinjeObjekt.XPosP < 0) Or (LinjeObjekt.xPosP > myrectangle.Right) Or
                (LinjeObjekt.yPosP < 0) Or (LinjeObjekt.yPosP > myrectangle.Bottom) Then
            Exit Sub
        End If
        LinjeObjekt.SigTyp = RegModul.GrafikLista_v4(BildNr).Par3(ObjektNr)
        LinjeObjekt.SigNummer = RegModul.GrafikLista_v4(BildNr).Par4(ObjektNr)
        LinjeObjekt.BreddP = RegModul.GrafikLista_v4(BildNr).Par5(ObjektNr) - LinjeObjekt.XPosP
        LinjeObjekt.LängdP = RegModul.GrafikLista_v4(BildNr).Par6(ObjektNr) - LinjeObjekt.YPosP
        LinjeObjekt.XPosP = LinjeObjekt.XPosP + Grafik.GrafikOffsetX_v4
        LinjeObjekt.YPosP = LinjeObjekt.YPosP + GrafikOffsetY_v4

        LinjeObjekt.ConvertPositionAndSizeToPixels()
        LinjeObjekt.Riktning = RegModul.GrafikLista_v4(BildNr).Par7(ObjektNr)
        LinjeObjekt.linjeColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        LinjeObjekt.AlternativlinjeColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        Call RegModul.Grafik.AddLinjeObjectToList(LinjeObjekt, BildNr)
    End Sub

    ''' <summary>
    ''' Old rotameters store the centre X, the bottom Y, the top in Par6 and the half-width in Par7.
    ''' Example: X 200, Y 300, Par6 100, Par7 15 give a panel 30 wide and 200 high, with its left
    ''' edge at 185 and its top at 100, each plus the v4 offsets.
    ''' </summary>
    Public Sub ConvertGrafikRotameter_v4(bildNr As Integer, ObjektNr As Integer)
        Dim RotameterObjekt As ClassGrafikRotameter
        Dim myrectangle As Rectangle
        myrectangle = Screen.PrimaryScreen.WorkingArea


        RotameterObjekt = New ClassGrafikRotameter(ObjektNr)
        RotameterObjekt.XPosP = RegModul.GrafikLista_v4(BildNr).Xoff(ObjektNr)
        RotameterObjekt.YPosP = RegModul.GrafikLista_v4(BildNr).Yoff(ObjektNr)
        If (RotameterObjekt.XPosP < 0) Or (RotameterObjekt.xPosP > myrectangle.Right) Or
                (RotameterObjekt.yPosP < 0) Or (RotameterObjekt.yPosP > myrectangle.Bottom) Then
            Exit Sub
        End If
        RotameterObjekt.SigTyp = RegModul.GrafikLista_v4(BildNr).Par3(ObjektNr)
        RotameterObjekt.SigNummer = RegModul.GrafikLista_v4(BildNr).Par4(ObjektNr)
        ' The height is taken from the old Y before YPosP is overwritten on the line that moves
        ' the top to Par6, so these two steps must stay in this order.
        RotameterObjekt.PanelHöjdP = RotameterObjekt.YPosP - RegModul.GrafikLista_v4(BildNr).Par6(ObjektNr)
        RotameterObjekt.PanelBreddP = RegModul.GrafikLista_v4(BildNr).Par7(ObjektNr) * 2
        RotameterObjekt.XPosP = RotameterObjekt.XPosP + Grafik.GrafikOffsetX_v4 - RegModul.GrafikLista_v4(BildNr).Par7(ObjektNr)
        RotameterObjekt.YPosP = Grafik.GrafikOffsetY_v4 + RegModul.GrafikLista_v4(BildNr).Par6(ObjektNr)
        RotameterObjekt.RotameterColor = RegModul.GrafikLista_v4(BildNr).GColor1(ObjektNr)
        RotameterObjekt.BGUsed = False
        ' The factors are set to 1, 1 and 0 with no background image, and CalcRotAreaOnPanel
        ' derives the moving area from them before it is converted to pixels.
        RotameterObjekt.RotBreddF = 1.0F
        RotameterObjekt.RotLängdF = 1.0F
        RotameterObjekt.RotTopF = 0.0F
        RotameterObjekt.CalcRotAreaOnPanel()
        RotameterObjekt.ConvertRotAreaToPixels()
        Call RegModul.Grafik.AddRotameterObjectToList(RotameterObjekt, BildNr)
    End Sub


    ''' <summary>
    ''' Opens the value edit dialog for the double-clicked label. It looks up the object on the
    ''' current page by the label's Tag, which holds the object's tag. While an edit form is open it
    ''' returns with no beep, unlike the other handlers.
    ''' </summary>
    Private Sub HandleDynamicVärdeLabelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim VärdeObject As Object
        Dim VärdeLabel As Label
        Dim FrmVärde As GrafikVärdeFormulär
        Dim TagNr, i As Integer
        If (Grafik.EditFormOpen) Then
            Exit Sub
        End If

        VärdeObject = New Object
        VärdeLabel = CType(sender, Label)
        TagNr = VärdeLabel.Tag
        For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
            If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                Exit For
            End If
        Next i
        VärdeObject = RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i)
        ' Only "värdesvisning" objects open this dialog; any other type found under that tag gives
        ' a beep.
        If (VärdeObject.GrafikTyp = "värdesvisning") Then
            FrmVärde = New GrafikVärdeFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmVärde.Show()
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' The same pattern holds for every handler below: refuse with a beep while an edit form is
    ''' open, find the current page's object by the control's Tag, and show its dialog topmost.
    ''' </summary>
    Private Sub HandleDynamicStapelLabelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim FrmStapel As GrafikStapelFormulär
        Dim TagNr, i As Integer
        Dim MyStapelLabel As Label


        MyStapelLabel = CType(sender, Label)
        If (Grafik.EditFormOpen) Then
            Beep()
            Exit Sub

        End If
        TagNr = MyStapelLabel.Tag
        For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
            If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                Exit For
            End If
        Next i
        ' TopMost is set after Show, so the dialog stays above the main form while the user edits.
        FRMStapel = New GrafikStapelFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
        GrafikListaFormulär.LetNextWindowKeepKeyboard()
        FRMStapel.Show()
        FRMStapel.TopMost = True
    End Sub

    Private Sub HandleDynamicLinjeLabelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim LinjeObject As Object
        Dim LinjeLabel As Label
        Dim FrmLinje As GrafikLinjeFormulär
        Dim TagNr, i As Integer

        LinjeObject = New Object


        LinjeLabel = CType(sender, Label)
        If (NOT(Grafik.EditFormOpen)) Then


            TagNr = LinjeLabel.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmLinje = New GrafikLinjeFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmLinje.Show()
            FrmLinje.TopMost = True


        Else
            Beep()
        End If
    End Sub

    Private Sub HandleDynamicRotameterMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim RotameterPanel As Panel
        Dim FrmRotameter As GrafikRotameterFormulär
        Dim TagNr, i As Integer


        RotameterPanel = CType(sender, Panel)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = RotameterPanel.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmRotameter = New GrafikRotameterFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FRMRotameter.Show()
            FRMRotameter.TopMost = True
        Else
            Beep()
        End If

    End Sub

    Private Sub HandleDynamicSprayMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim SprayPanel As Panel
        Dim FrmSpray As GrafikSprayFormulär
        Dim TagNr, i As Integer


        SprayPanel = CType(sender, Panel)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = SprayPanel.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmSpray = New GrafikSprayFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmSpray.Show()
            FrmSpray.TopMost = True
        Else
            Beep()
        End If
    End Sub

    Private Sub HandleDynamicBinRutaLabelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim FrmBinRuta As GrafikBinRutaFormular
        Dim binrutaLabel As Label
        Dim TagNr, i As Integer


        BinRutaLabel = CType(sender, Label)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = binrutaLabel.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmBinRuta = New GrafikBinRutaFormular(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FRMBinruta.Show()
            FrmBinRuta.TopMost = True
        Else
            Beep()
        End If
    End Sub


    ''' <summary>
    ''' Fits the check-box label's font to its box when the text changes. Font sizes 10 to 100 are
    ''' measured on a temporary label of the same size; the first size that overflows, minus 6, is
    ''' used. Example: if 40 is the first to overflow, the font becomes 34; if none overflows, 100.
    ''' </summary>
    Private Sub HandleDynamicLabelTexChanged(sender As System.Object, e As System.EventArgs)
        Dim CurrentLabel As Label = DirectCast(sender, Label)
        Dim FrmObjectNr, j, TagNr As Integer
        Dim BinRutaLabel As Label
        Dim TestText As String
        Dim MaxFontBredd As Integer
        Dim winNewFontHeight As Integer
        Dim BinRutaBredd As Integer
        Dim BinRutaHöjd As Integer
        Dim newGraphics As Graphics
        Dim FontHeight As Integer


        TagNr = CurrentLabel.Tag
        For FrmObjectNr = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
            If Grafiklista(BasicInfo.VBild)(FrmObjectNr).tag = TagNr Then
                Exit For
            End If
        Next FrmObjectNr


        ' The temporary label provides a Graphics and the default font family for measuring, so
        ' the real label is not touched until the final font is chosen.
        BinRutaLabel = New Label
        BinRutaLabel.AutoSize = False
        BinRutaLabel.TextAlign = ContentAlignment.MiddleCenter
        BinRutaLabel.Size = Grafiklista(BasicInfo.VBild)(FrmObjectNr).BinRutaLabel.Size
        TestText = Grafiklista(BasicInfo.VBild)(FrmObjectNr).BinRutaLabel.Text
        ' An empty text skips resizing, so the current font stays as it is.
        If (TestText.Length > 0) Then
            ' Resize BinRutaLabel font if necessary.
            winNewFontHeight = 100


            ' Three pixels are taken off each side of the display area as a margin, and the width
            ' is also passed to MeasureString so that long text wraps.
            BinRutaBredd = BinRutaLabel.DisplayRectangle.Width - 3
            BinRutaHöjd = BinRutaLabel.DisplayRectangle.Height - 3


            newGraphics = BinRutaLabel.CreateGraphics
            Try


                ' Run through the loop and determine the biggest font
                ' that will fit the text in the rectangle.
                For FontHeight = 10 To 100
                    Using MaxFont As Font = New Font(BinRutaLabel.Font.FontFamily, FontHeight)
                        Dim OwnSize As SizeF
                        OwnSize = newGraphics.MeasureString(TestText, MaxFont, BinRutaBredd)


                        ' A size overflows when either the wrapped height or the width is over the
                        ' limit. If 10 already overflows, the result is 4.
                        If (OwnSize.Height > BinRutaHöjd Or OwnSize.Width > BinRutaBredd) Then


                            ' We've found a font that's too big. Decrement the counter
                            ' and make a font that will fit.
                            winNewFontHeight = FontHeight - 6
                            Exit For
                        End If
                    End Using
                Next


            Finally
                ' Free your GDI+ resources by disposing of the Graphics object.
                newGraphics.Dispose()
            End Try
            ' Resize BinRutaLabel font if necessary.
            Grafiklista(BasicInfo.VBild)(FrmObjectNr).BinRutaLabel.Font = New Font(BinRutaLabel.Font.FontFamily, CType(winNewFontHeight, Single))
        End If

        ' The text is written back to the real label after the font is set, so the label is laid
        ' out once more with the new size.
        Grafiklista(BasicInfo.VBild)(FrmObjectNr).BinRutaLabel.Text = TestText
        BinRutaLabel.Dispose()
    End Sub

    ''' <summary>
    ''' The sender is the chart control drawn inside the gauge panel, so the tag is read from its
    ''' Parent, the panel that carries the object's tag.
    ''' </summary>
    Public Sub HandleDynamicManometerPanelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim ManometerPanel As PIDtestUserChartControl1
        Dim FrmManometer As GrafikManometerFormular
        Dim TagNr, i As Integer


        ManometerPanel = CType(sender, PIDtestUserChartControl1)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = ManometerPanel.Parent.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmManometer = New GrafikManometerFormular(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)

            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmManometer.Show()
            FrmManometer.TopMost = True
        Else
            Beep()
        End If
    End Sub

    Private Sub HandleDynamicFärgRutaLabelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim FrmFärgRuta As GrafikFärgRutaFormulär
        Dim FärgRutaLabel As Label
        Dim TagNr, i As Integer
        FärgRutaLabel = CType(sender, Label)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = FärgRutaLabel.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i


            FrmFärgRuta = New GrafikFärgRutaFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmFärgRuta.Show()
            FRMFärgRuta.TopMost = True
        Else
            Beep()
        End If
    End Sub

    Public Sub HandleDynamicScrollBarPanelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim FrmScrollBar As GrafikScrollBarFormulär
        Dim ScrollBarPanel As Panel
        Dim TagNr, i As Integer

        ScrollBarPanel = CType(sender, Panel)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = ScrollBarPanel.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmScrollBar = New GrafikScrollBarFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FRMScrollBar.Show()
            FrmScrollBar.TopMost = True
        Else
            Beep()
        End If


    End Sub

    ''' <summary>
    ''' Animation and picture objects are shown in PictureBox controls, so the sender is cast to
    ''' PictureBox before its Tag is read.
    ''' </summary>
    Public Sub HandleDynamicAnimatePanelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim FrmAnimate As GrafikAnimeringFormular
        Dim AnimeringPicBox As PictureBox
        Dim TagNr, i As Integer
        AnimeringPicBox = CType(sender, PictureBox)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = AnimeringPicBox.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmAnimate = New GrafikAnimeringFormular(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmAnimate.Show()
            FrmAnimate.TopMost = True
        Else
            Beep()
        End If
    End Sub


    ''' <summary>
    ''' Opens the picture-display edit dialog for the double-clicked picture box, using the same
    ''' lookup by tag on the current page as the other handlers.
    ''' </summary>
    Public Sub HandleDynamicBildVisningPanelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim FrmBildVisning As GrafikBildVisningFormulär
        Dim BildVisningPicBox As System.Windows.Forms.PictureBox
        Dim TagNr, i As Integer
        BildVisningPicBox = CType(sender, System.Windows.Forms.PictureBox)


        If (Not (Grafik.EditFormOpen)) Then
            TagNr = BildVisningPicBox.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmBildVisning = New GrafikBildVisningFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmBildVisning.Show()
            FrmBildVisning.TopMost = True
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Image-angle objects also use a PictureBox as their double-click sender, and their dialog is
    ''' opened topmost in the same way.
    ''' </summary>
    Public Sub HandleDynamicBildVinkelPanelMouseDoubleclick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        Dim FrmBildVinkel As GrafikBildVinkelFormulär
        Dim BildVinkelPicBox As System.Windows.Forms.PictureBox
        Dim TagNr, i As Integer
        BildVinkelPicBox = CType(sender, System.Windows.Forms.PictureBox)
        If (Not (Grafik.EditFormOpen)) Then
            TagNr = BildVinkelPicBox.Tag
            For i = 0 To RegModul.Grafik.Grafiklista(BasicInfo.VBild).Count - 1
                If Grafiklista(BasicInfo.VBild)(i).tag = TagNr Then
                    Exit For
                End If
            Next i
            FrmBildVinkel = New GrafikBildVinkelFormulär(BasicInfo.VBild, RegModul.Grafik.Grafiklista(BasicInfo.VBild)(i), TagNr)
            GrafikListaFormulär.LetNextWindowKeepKeyboard()
            FrmBildVinkel.Show()
            FrmBildVinkel.TopMost = True
        Else
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Sizes the page arrays for pages 0 to AntalBilder, gives every page its list with the
    ''' placeholder at index 0 and one update per second, and sets the folder fragments and the
    ''' signal type names shown in the graphics list.
    ''' </summary>
    Public Sub New()
        Dim BNr As Integer
        ReDim Grafiklista(ClassBasicInfo.AntalBilder)
        ReDim AntalObjekt(ClassBasicInfo.AntalBilder)
        ReDim AntalSoundObjekt(ClassBasicInfo.AntalBilder)
        ReDim UpdateRate(ClassBasicInfo.AntalBilder)
        For BNr = 0 To ClassBasicInfo.AntalBilder
            Grafiklista(BNr) = New List(Of Object)
            AddDummyObjectToList(BNr)
            AntalObjekt(BNr) = Grafiklista(BNr).Count
            UpdateRate(BNr) = 1.0F
        Next BNr
        ImageFolder = "\Bilder\"
        SoundFolder = "\Ljud\"
        SigTypText = {"", "Börvärde", "Ärvärde", "Utsignal", "Last()", "B()", "A()", "Tid"}
    End Sub

    ''' <summary>
    ''' Creates the object's own update timer once, joined to its tick handler, and sets its
    ''' interval from the object's update rate (zero or less gives one second).
    ''' </summary>
    Private Sub SetGrafikTimer(ByRef MyTimer As Timer, ByVal Rate As Single, ByVal TickHandler As EventHandler)
        If IsNothing(MyTimer) Then
            MyTimer = New Timer
            AddHandler MyTimer.Tick, TickHandler
        End If
        If Rate > 0.0F Then
            MyTimer.Interval = Max(1, CInt(1000.0F / Rate))
        Else
            MyTimer.Interval = 1000
        End If
    End Sub

    ''' <summary>
    ''' List index of the object on the page shown, for the objects whose timer handler updates
    ''' Grafiklista(VBild)(ThisItemNr); the old value stays when the tag is not in the list.
    ''' </summary>
    Private Function ItemNrOf(ByVal Tag As Integer, ByVal OldItemNr As Integer) As Integer
        Dim Index As Integer = GetGrafikObjectItemIndex(BasicInfo.VBild, Tag)
        If Index > 0 Then Return Index
        Return OldItemNr
    End Function

    Private Function ControlGone(ByVal MyControl As Control) As Boolean
        Return IsNothing(MyControl) OrElse MyControl.IsDisposed
    End Function

    ''' <summary>
    ''' Each CreateAndPlace method builds (or rebuilds, after DeleteGraphicObject disposed them) the
    ''' object's controls, places them on HuvudFormulär through the object's own Initiate method,
    ''' gives them the object's tag and tooltip text, joins the double-click handler that opens its
    ''' editor, and creates the object's own update timer.
    ''' </summary>
    Public Sub CreateAndPlaceVärdeLabel(ByVal MyObject As ClassGrafikVärde)
        If ControlGone(MyObject.VärdeLabel) Then MyObject.VärdeLabel = New Label
        MyObject.InitiateVärdeLabel()
        MyObject.VärdeLabel.Tag = MyObject.Tag
        RemoveHandler MyObject.VärdeLabel.MouseDoubleClick, AddressOf HandleDynamicVärdeLabelMouseDoubleclick
        AddHandler MyObject.VärdeLabel.MouseDoubleClick, AddressOf HandleDynamicVärdeLabelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.VärdeLabel, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.VärdeLabel)
        MyObject.VärdeLabel.BringToFront()
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceStapelLabel(ByVal MyObject As ClassGrafikStapel)
        If ControlGone(MyObject.StapelLabel) Then MyObject.StapelLabel = New Label
        MyObject.InitiateStapelLabel()
        MyObject.StapelLabel.Tag = MyObject.Tag
        RemoveHandler MyObject.StapelLabel.MouseDoubleClick, AddressOf HandleDynamicStapelLabelMouseDoubleclick
        AddHandler MyObject.StapelLabel.MouseDoubleClick, AddressOf HandleDynamicStapelLabelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.StapelLabel, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.StapelLabel)
        MyObject.StapelLabel.BringToFront()
        MyObject.ThisItemNr = ItemNrOf(MyObject.Tag, MyObject.ThisItemNr)
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceSprayPanel(ByVal MyObject As ClassGrafikSpray)
        If ControlGone(MyObject.SprayPanel) Then MyObject.SprayPanel = Nothing
        If IsNothing(MyObject.SprayPolygonPen) Then MyObject.SetSprayColor()
        If IsNothing(MyObject.SprayDrawDropBrush) Then MyObject.SprayDrawDropBrush = New SolidBrush(MyObject.SprayColor)
        If IsNothing(MyObject.SprayEraseDropBrush) Then MyObject.SprayEraseDropBrush = New SolidBrush(BildEgenskaper(BasicInfo.VBild).BGColor)
        MyObject.InitiateSprayPanel()
        MyObject.SprayPanel.Tag = MyObject.Tag
        RemoveHandler MyObject.SprayPanel.MouseDoubleClick, AddressOf HandleDynamicSprayMouseDoubleclick
        AddHandler MyObject.SprayPanel.MouseDoubleClick, AddressOf HandleDynamicSprayMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.SprayPanel, MyObject.ToolTipText)
        MyObject.ConvertSprayAreaToPixels()
        MyObject.SprayPanel.BringToFront()
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceLinjeLabel(ByVal MyObject As ClassGrafikLinje)
        If ControlGone(MyObject.linjeLabel) Then MyObject.linjeLabel = New Label
        If ControlGone(MyObject.StreckLabel) Then MyObject.StreckLabel = New Label
        MyObject.InitiatelinjeLabel()
        MyObject.linjeLabel.Tag = MyObject.Tag
        HuvudFormulär.Controls.Add(MyObject.linjeLabel)
        ' The drag handler finds the stroke among the form's controls by this name and the tag.
        MyObject.StreckLabel.Name = "strecklabel"
        MyObject.StreckLabel.Tag = MyObject.Tag
        HuvudFormulär.Controls.Add(MyObject.StreckLabel)
        MyObject.InitiateStreckLabel(MyObject)
        RemoveHandler MyObject.linjeLabel.MouseDoubleClick, AddressOf HandleDynamicLinjeLabelMouseDoubleclick
        AddHandler MyObject.linjeLabel.MouseDoubleClick, AddressOf HandleDynamicLinjeLabelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.linjeLabel, MyObject.ToolTipText)
        MyObject.ThisItemNr = ItemNrOf(MyObject.Tag, MyObject.ThisItemNr)
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlacerotameterPanel(ByVal MyObject As ClassGrafikRotameter)
        If ControlGone(MyObject.RotameterPanel) Then MyObject.RotameterPanel = Nothing
        If MyObject.BGUsed Then
            MyObject.InitiateRotameterWithBG()
        Else
            MyObject.InitiateRotameterNoBG()
        End If
        MyObject.RotameterPanel.Tag = MyObject.Tag
        RemoveHandler MyObject.RotameterPanel.MouseDoubleClick, AddressOf HandleDynamicRotameterMouseDoubleclick
        AddHandler MyObject.RotameterPanel.MouseDoubleClick, AddressOf HandleDynamicRotameterMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.RotameterPanel, MyObject.ToolTipText)
        MyObject.RotameterPanel.BringToFront()
        MyObject.ThisItemNr = ItemNrOf(MyObject.Tag, MyObject.ThisItemNr)
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceBinRutaLabel(ByVal MyObject As ClassGrafikBinRuta)
        If ControlGone(MyObject.BinRutaLabel) Then
            MyObject.BinRutaLabel = New Label
            MyObject.BinRutaLabel.TextAlign = ContentAlignment.MiddleCenter
        End If
        MyObject.InitiateBinRutaLabel()
        MyObject.BinRutaLabel.Tag = MyObject.Tag
        RemoveHandler MyObject.BinRutaLabel.MouseDoubleClick, AddressOf HandleDynamicBinRutaLabelMouseDoubleclick
        AddHandler MyObject.BinRutaLabel.MouseDoubleClick, AddressOf HandleDynamicBinRutaLabelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.BinRutaLabel, MyObject.ToolTipText)
        RemoveHandler MyObject.BinRutaLabel.TextChanged, AddressOf HandleDynamicLabelTexChanged
        AddHandler MyObject.BinRutaLabel.TextChanged, AddressOf HandleDynamicLabelTexChanged
        HuvudFormulär.Controls.Add(MyObject.BinRutaLabel)
        MyObject.BinRutaLabel.BringToFront()
        MyObject.ThisItemNr = ItemNrOf(MyObject.Tag, MyObject.ThisItemNr)
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceManometerPanel(ByVal MyObject As ClassGrafikManometer)
        If ControlGone(MyObject.ManometerPanel) Then MyObject.ManometerPanel = New Panel
        ' The double-click handler reads the tag from the chart control's parent, this panel.
        MyObject.ManometerPanel.Tag = MyObject.Tag
        MyObject.InitiateManometerControl()
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.UserChartcontrol11, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.ManometerPanel)
        MyObject.ManometerPanel.BringToFront()
        MyObject.ThisItemNr = ItemNrOf(MyObject.Tag, MyObject.ThisItemNr)
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceFärgRutaLabel(ByVal MyObject As ClassGrafikFärgRuta)
        If ControlGone(MyObject.FärgRutaLabel) Then
            MyObject.FärgRutaLabel = New Label
            MyObject.FärgRutaLabel.TextAlign = ContentAlignment.MiddleCenter
        End If
        MyObject.InitiateFärgRutaLabel()
        MyObject.FärgRutaLabel.Tag = MyObject.Tag
        RemoveHandler MyObject.FärgRutaLabel.MouseDoubleClick, AddressOf HandleDynamicFärgRutaLabelMouseDoubleclick
        AddHandler MyObject.FärgRutaLabel.MouseDoubleClick, AddressOf HandleDynamicFärgRutaLabelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.FärgRutaLabel, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.FärgRutaLabel)
        MyObject.FärgRutaLabel.BringToFront()
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
        ' The time type (SigTyp 7) cycles its colours on ColorTimer, one tick each 0.1 s.
        If IsNothing(MyObject.ColorTimer) Then MyObject.ColorTimer = New Timer
        RemoveHandler MyObject.ColorTimer.Tick, AddressOf MyObject.HandleDynamicTimer_Tick
        AddHandler MyObject.ColorTimer.Tick, AddressOf MyObject.HandleDynamicTimer_Tick
        MyObject.ColorTimer.Interval = CInt(ClassGrafikFärgRuta.TimerInterval)
        If MyObject.SigTyp = 7 Then
            MyObject.NextColor()
            MyObject.ColorTimer.Enabled = True
        Else
            MyObject.ColorTimer.Enabled = False
        End If
    End Sub

    Public Sub CreateAndPlaceScrollBarPanel(ByVal MyObject As ClassGrafikScrollBar)
        If ControlGone(MyObject.ScrollBarPanel) Then MyObject.ScrollBarPanel = New Panel
        MyObject.ScrollBarPanel.Tag = MyObject.Tag
        MyObject.InitiateScrollBarPanel()
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.ScrollBarPanel, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.ScrollBarPanel)
        MyObject.ScrollBarPanel.BringToFront()
        MyObject.ThisItemNr = ItemNrOf(MyObject.Tag, MyObject.ThisItemNr)
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceAnimatePanel(ByVal MyObject As ClassGrafikAnimering)
        If ControlGone(MyObject.AnimatePanel) Then MyObject.AnimatePanel = New Panel
        If ControlGone(MyObject.AnimatePictureBox) Then MyObject.AnimatePictureBox = New PictureBox
        MyObject.AnimatePanel.Tag = MyObject.Tag
        MyObject.AnimatePictureBox.Tag = MyObject.Tag
        MyObject.InitiateAnimatePanel()
        RemoveHandler MyObject.AnimatePictureBox.MouseDoubleClick, AddressOf HandleDynamicAnimatePanelMouseDoubleclick
        AddHandler MyObject.AnimatePictureBox.MouseDoubleClick, AddressOf HandleDynamicAnimatePanelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.AnimatePictureBox, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.AnimatePanel)
        MyObject.AnimatePanel.BringToFront()
        ' In run mode the start and stop bits are polled on AnimateTimer; the clip length
        ' (ClipAnimateTime) comes from splitting the animated image into its frames.
        If IsNothing(MyObject.AnimateTimer) Then
            MyObject.AnimateTimer = New Timer
            AddHandler MyObject.AnimateTimer.Tick, AddressOf MyObject.HandleAnimateTimer_Tick
        End If
        MyObject.AnimateTimer.Interval = Max(1, CInt(MyObject.TimerInterval * 1000))
        If BasicInfo.PMode = BasicInfo.ProgramMode.Execute Then
            MyFrames = MyObject.SeparateGif(MyObject.PictureFileName)
            MyObject.MyFrames = MyFrames
            MyObject.AnimateTimer.Enabled = True
        Else
            MyObject.AnimateTimer.Enabled = False
        End If
    End Sub

    Public Sub CreateAndPlaceBildVisningPanel(ByVal MyObject As ClassGrafikBildVisning)
        If ControlGone(MyObject.BildVisningPanel) Then MyObject.BildVisningPanel = New Panel
        If ControlGone(MyObject.BildVisningPictureBox) Then MyObject.BildVisningPictureBox = New PictureBox
        MyObject.BildVisningPanel.Tag = MyObject.Tag
        MyObject.BildVisningPictureBox.Tag = MyObject.Tag
        MyObject.InitiateBildVisningPanel()
        RemoveHandler MyObject.BildVisningPictureBox.MouseDoubleClick, AddressOf HandleDynamicBildVisningPanelMouseDoubleclick
        AddHandler MyObject.BildVisningPictureBox.MouseDoubleClick, AddressOf HandleDynamicBildVisningPanelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.BildVisningPictureBox, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.BildVisningPanel)
        MyObject.BildVisningPanel.BringToFront()
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

    Public Sub CreateAndPlaceBildVinkelPanel(ByVal MyObject As ClassGrafikBildVinkel)
        If ControlGone(MyObject.BildVinkelPanel) Then MyObject.BildVinkelPanel = New Panel
        If ControlGone(MyObject.BildVinkelPictureBox) Then MyObject.BildVinkelPictureBox = New PictureBox
        MyObject.BildVinkelPanel.Tag = MyObject.Tag
        MyObject.BildVinkelPictureBox.Tag = MyObject.Tag
        If MyObject.ImageNameValidated > "" Then
            MyObject.InitiateBildVinkelPanel(MyObject.ImageNameValidated)
        Else
            MyObject.InitiateBildVinkelPanel(MyObject.NewImageFileName)
        End If
        RemoveHandler MyObject.BildVinkelPictureBox.MouseDoubleClick, AddressOf HandleDynamicBildVinkelPanelMouseDoubleclick
        AddHandler MyObject.BildVinkelPictureBox.MouseDoubleClick, AddressOf HandleDynamicBildVinkelPanelMouseDoubleclick
        HuvudFormulär.ToolTip1.SetToolTip(MyObject.BildVinkelPictureBox, MyObject.ToolTipText)
        HuvudFormulär.Controls.Add(MyObject.BildVinkelPanel)
        MyObject.BildVinkelPanel.BringToFront()
        SetGrafikTimer(MyObject.GrafikTimer, MyObject.UpdateRate, AddressOf MyObject.GrafikTimerTickHandler)
    End Sub

End Class
