Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' For each "bildvisning" object in lists 1 to 20, reloads every picture from the image folder
    ''' by file name. It then pads the object's border, stretch and center lists with False so each
    ''' holds at least NumberOfImages entries. Objects are read at index k-1, so the lists are
    ''' zero-based.
    ''' </summary>
    Private Sub CreateGrafikImageList()
        Dim i As Integer
        Dim k As Integer
        Dim path As String
        Dim lastpart As String
        Dim Bildnr As Integer

        ' The file name is appended directly to this, so ImageSubDirectory has to end with a path
        ' separator for the result to be a valid path.
        path = BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory

        For i = 1 To 20
            For k = 1 To Grafik.Grafiklista(i).Count
                If Grafik.Grafiklista(i)(k - 1).grafiktyp = "bildvisning" Then
                    ' MyImagelist must already hold at least this many entries, each with a file
                    ' name or path in tag, because the indexing below sits outside the Try.
                    Bildnr = Grafik.Grafiklista(i)(k - 1).NumberOfImages

                    Dim chkitem As Integer
                    For chkitem = 1 To Bildnr
                        ' Any directory is dropped, so a tag of D:\pics\a.png is looked up as
                        ' a.png in the current image folder.
                        lastpart = System.IO.Path.GetFileName(Grafik.Grafiklista(i)(k - 1).MyImagelist(chkitem - 1).tag)

                        Dim Imagefile As String = path & lastpart

                        Try
                            Dim Image1 As System.Drawing.Image
                            Image1 = System.Drawing.Image.FromFile(Imagefile)
                            ' The new image replaces the entry, so its tag has to be set again.
                            Grafik.Grafiklista(i)(k - 1).MyImageList(chkitem - 1) = Image1

                            Grafik.Grafiklista(i)(k - 1).MyImageList(chkitem - 1).tag = lastpart

                        Catch ex As Exception
                            ' A load failure shows the list number i and object number k, then
                            ' fills the slot with an error bitmap naming the file, so every index
                            ' still has an image; that bitmap's tag is not set.
                            MsgBox("Problem att ladda bildfil " & System.IO.Path.GetFileName(Imagefile) & "  Grafiklista för bild nr" & Str(i) & " Tag Nr " & Str(k), vbOKOnly, "Bildfil " & Imagefile)
                            Grafik.Grafiklista(i)(k - 1).MyImageList(chkitem - 1) = BasicMethod.CreateErrorBitMap("Problem att ladda" & vbCrLf & System.IO.Path.GetFileName(Imagefile))

                        End Try
                    Next

                    ' The loop runs only when the count is short, and it adds one entry at a time,
                    ' so it stops exactly at Bildnr; longer lists are left alone. For example, 3
                    ' images and 1 border flag add two False entries.
                    If Grafik.Grafiklista(i)(k - 1).MyborderList.count < Bildnr Then
                        Do
                            Grafik.Grafiklista(i)(k - 1).MyborderList.add(False)

                        Loop Until Grafik.Grafiklista(i)(k - 1).MyborderList.count = Bildnr
                    End If

                    ' Same padding for stretch flags.
                    If Grafik.Grafiklista(i)(k - 1).MystretchList.count < Bildnr Then
                        Do
                            Grafik.Grafiklista(i)(k - 1).Mystretchlist.add(False)

                        Loop Until Grafik.Grafiklista(i)(k - 1).MystretchList.count = Bildnr
                    End If

                    ' Same padding for center flags.
                    If Grafik.Grafiklista(i)(k - 1).MycenterList.count < Bildnr Then
                        Do
                            Grafik.Grafiklista(i)(k - 1).Mycenterlist.add(False)

                        Loop Until Grafik.Grafiklista(i)(k - 1).MycenterList.count = Bildnr
                    End If
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Restores 12 trend charts, then curve settings shared by all of them. Each chart takes 23
    ''' single entries plus 6 for each of its 4 trend texts, along with what the area and font
    ''' readers consume. Thirteen more entries follow the loop.
    ''' </summary>
    Private Sub DecodeRegInfoSettings(ByRef pos As Integer, ByRef Mystrings() As String)
        ' VB converts the text to a number for this comparison, so a VersionMajor of "4" returns
        ' here having consumed nothing.
        If VersionMajor < 5 Then
            Exit Sub
        End If

        Dim strval As String

        For i As Integer = 1 To 12
            ' The chart's plot area is read from the current position before the field reads below
            ' step forward from pos.
            Reg.RegInfoSettings.DPlotArea.GetAreaFromMyStrings(pos, i)
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.Ymin(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.Ymax(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            ' DX_Range is assigned three times per chart and only the third value is kept, but
            ' every entry must still be read to keep positions aligned.
            Reg.RegInfoSettings.DX_Range(i) = strval
            ' The next field is read one entry after wherever pos stands when DecodeFont returns.
            Reg.RegInfoSettings.Font_g(i) = DecodeFont(BasicInfo.Mystrings, pos)

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            ' Colours are stored as signed ARGB integers in text; for example, "-16777216"
            ' converts to opaque black.
            Reg.RegInfoSettings.SkalColor(i) = System.Drawing.Color.FromArgb(strval)

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.DSkalColor(i) = System.Drawing.Color.FromArgb(strval)

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.plotarea_bgcolor(i) = System.Drawing.Color.FromArgb(strval)

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.DInfoChartBgColor(i) = System.Drawing.Color.FromArgb(strval)

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.gridcolor(i) = System.Drawing.Color.FromArgb(strval)

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.GridType_x(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.GridType_y(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.GridOn(i) = Convert.ToBoolean(BasicMethod.BrädgårdKoll(strval))
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.tickspace_x(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.tickspace_y(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.AutoAxis(i) = Convert.ToBoolean(BasicMethod.BrädgårdKoll(strval))
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.MinorTicksPerMajor_x(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.MinorTicksPerMajor_y(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.DX_enhet(i) = Convert.ToBoolean(BasicMethod.BrädgårdKoll(strval))
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.DX_Range(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.ScrollRescaleMargin(i) = strval

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.TrendCreated(i) = Convert.ToBoolean(BasicMethod.BrädgårdKoll(strval))

            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.DX_Range(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.NumPoints(i) = strval
            pos = pos + 1
            strval = BasicInfo.Mystrings(pos)
            Reg.RegInfoSettings.DCurveProperties.DLineLength(i) = strval

            ' Each trend text is stored as visibility, text, colour, x, y and direction, followed
            ' by its font.
            For n As Integer = 1 To 4
                'Trendtext info
                pos = pos + 1
                strval = BasicInfo.Mystrings(pos)
                Reg.RegInfoSettings.TrendText(i).Synlig(n) = Convert.ToBoolean(BasicMethod.BrädgårdKoll(strval))
                pos = pos + 1
                strval = BasicInfo.Mystrings(pos)
                Reg.RegInfoSettings.TrendText(i).Text(n) = strval
                pos = pos + 1
                strval = BasicInfo.Mystrings(pos)
                Reg.RegInfoSettings.TrendText(i).TextColor(n) = System.Drawing.Color.FromArgb(strval)

                pos = pos + 1
                strval = BasicInfo.Mystrings(pos)
                Reg.RegInfoSettings.TrendText(i).TextPos_x(n) = strval

                pos = pos + 1
                strval = BasicInfo.Mystrings(pos)
                ' This value and the other numeric fields are parsed using the current culture's
                ' decimal separator.
                Reg.RegInfoSettings.TrendText(i).TextPos_y(n) = CSng(strval)
                pos = pos + 1
                strval = BasicInfo.Mystrings(pos)
                Reg.RegInfoSettings.TrendText(i).TextDir(n) = strval
                Reg.RegInfoSettings.TrendText(i).TextFont(n) = DecodeFont(BasicInfo.Mystrings, pos)

            Next
        Next
        'Var tjocklek på Curver   
        pos = pos + 1
        ' After the 12 charts come five curve thicknesses, their five colours, the line thickness
        ' and colour, and finally pty.
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DMeasThickness = strval

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DLutningThickness = strval

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DduGainThickness = strval

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DduUnfilteredThickness = strval

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DduFinalThickness = strval

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DMeasColor = System.Drawing.Color.FromArgb(strval)

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DLutningColor = System.Drawing.Color.FromArgb(strval)

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DduGainColor = System.Drawing.Color.FromArgb(strval)

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DduUnfilteredColor = System.Drawing.Color.FromArgb(strval)

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DduFinalColor = System.Drawing.Color.FromArgb(strval)


        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DLineThickness = strval

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.DCurveProperties.DLineColor = System.Drawing.Color.FromArgb(strval)

        pos = pos + 1
        strval = BasicInfo.Mystrings(pos)
        Reg.RegInfoSettings.pty = strval

    End Sub
    ''' <summary>
    ''' Rebuilds every graphic object list. Each list stores its object count and update rate. For
    ''' each object it stores a type name that selects the decoder for that object's fields, which
    ''' reads from the shared position. The Gammal flags decide whether the tooltip update time, the
    ''' used flags and the tooltip texts are present, so those flags must match the data being read.
    ''' </summary>
    Private Sub DecodeGrafikLista_v5(ByRef Pos As Integer, ByRef Mystrings() As String)
        If VersionMajor < 5 Then
            Exit Sub
        End If

        Dim Value_obj_number As Integer
        Dim uppdateringsvärde As String
        Dim t As Integer

        ' When present, the tooltip update time comes before any list data.
        If Not GammalGrafikTooltipUpdatetime Then
            Pos = Pos + 1
            uppdateringsvärde = BasicInfo.Mystrings(Pos)
            Grafik.ToolTipUpdateTime = uppdateringsvärde
        End If

        ' The lists are emptied first so that objects from an earlier load do not remain.
        Grafik.ClearAllGraphicObjectsList()

        ' List 0 is skipped.
        For t = 1 To Grafik.Grafiklista.Count - 1
            Pos = Pos + 1
            uppdateringsvärde = BasicInfo.Mystrings(Pos)
            ' Val yields 0 for text with no leading number; such a list gets no objects, but its
            ' update rate is still read.
            Value_obj_number = Val(uppdateringsvärde)

            Pos = Pos + 1
            uppdateringsvärde = BasicInfo.Mystrings(Pos)
            Grafik.UpdateRate(t) = uppdateringsvärde


            If Value_obj_number > 0 Then
                For k As Integer = 1 To Value_obj_number
                    Pos = Pos + 1
                    Dim grafiktyp As String = BasicInfo.Mystrings(Pos)

                    ' Value displays match both capitalisations. For an unknown name no decoder is
                    ' called, so only the type entry is consumed before the reads below.
                    Select Case grafiktyp
                        Case "värdesvisning", "Värdesvisning"
                            DecodeGrafikObjektVärdesvisning(t, k, Mystrings, Pos)
                        Case "stapel"
                            DecodeGrafikObjektStapel(t, k, Mystrings, Pos)
                        Case "spray"
                            DecodeGrafikObjektSpray(t, k, Mystrings, Pos)
                        Case "linje"
                            DecodeGrafikObjektLinje(t, k, Mystrings, Pos)
                        Case "rotameter"
                            DecodeGrafikObjektRotameter(t, k, Mystrings, Pos)
                        Case "binruta"
                            DecodeGrafikObjektBinRuta(t, k, Mystrings, Pos)
                        Case "manometer"
                            DecodeGrafikObjektManometer(t, k, Mystrings, Pos)
                        Case "färgruta"
                            DecodeGrafikObjektFärgRuta(t, k, Mystrings, Pos)
                        Case "scrollbar"
                            DecodeGrafikObjektScrollBar(t, k, Mystrings, Pos)
                        Case "animering"
                            DecodeGrafikObjektAnimering(t, k, Mystrings, Pos)
                        Case "bildvisning"
                            DecodeGrafikObjektBildVisning(t, k, Mystrings, Pos)
                        Case "bildvinkel"
                            DecodeGrafikObjektBildVinkel(t, k, Mystrings, Pos)
                        Case "sound"
                            DecodeGrafikObjektSound(t, k, Mystrings, Pos)
                    End Select

                    ' The used flag follows the object's own fields unless
                    ' GammalTrendOnOff_grafikOnOff is set.
                    If Not GammalTrendOnOff_grafikOnOff Then
                        Pos = Pos + 1
                        uppdateringsvärde = Mystrings(Pos)
                        Grafik.Grafiklista(t)(k).used = Convert.ToBoolean(uppdateringsvärde)
                    End If

                    If Not GammalGrafikTootip Then

                        ' Sound objects have no tooltip entry, so reading one would shift every
                        ' later field.
                        If grafiktyp <> "sound" Then
                            Pos = Pos + 1
                            uppdateringsvärde = Mystrings(Pos)

                            Grafik.Grafiklista(t)(k).ToolTipText = uppdateringsvärde
                        End If
                    End If
                Next
            End If
        Next
    End Sub
End Class
