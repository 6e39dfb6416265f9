Option Explicit On
Imports System.Drawing.Drawing2D
Imports com.quinncurtis.rtgraphnet
Imports com.quinncurtis.chart2dnet

Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ItemIndex is a position in the screen's object list and MyBild selects the screen. The
    ''' parameter ItemIndex shadows the form field of the same name, so that field is neither read
    ''' nor changed here.
    ''' </summary>
    Public Sub CreateCopyOfGrafikObject(ByVal ItemIndex As Integer, _
                                        ByVal MyBild As Integer)
        '---Add selected object to copy list
        If ItemIndex < 0 Or ItemIndex >= Grafik.AntalObjekt(MyBild) Then Exit Sub

        ' A type string that matches no Case falls through the Select, and the method ends without
        ' adding anything.
        Dim GrafikTyp As String = Grafik.Grafiklista(MyBild)(ItemIndex).GrafikTyp

        Select Case GrafikTyp

            Case "värdesvisning"
                ' The instance created here is replaced by the clone on the next statement, so
                ' only the cloned field values reach the list.
                Dim objectcopy As New ClassGrafikVärde

                'Clone the object to a separate object
                objectcopy = CType( _
                     BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikVärde)

                ' The copy gets its own new Label in place of the one the clone carries, before
                ' the add call places it on the screen.
                objectcopy.VärdeLabel = New Label()

                ' Str puts a leading space before a non-negative number, so tag 7 gives "Kopia av
                ' grafikobjekt. Tag  7" with two spaces; every branch builds the same text.
                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                     " Tag " & Str(ObjectTag)

                ' The label and comment are set first, so the add call receives the finished copy.
                Grafik.AddVärdeObjectToList(objectcopy, MyBild)

            Case "stapel"
                Dim objectcopy As New ClassGrafikStapel(ItemIndex)

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikStapel)

                objectcopy.StapelLabel = New Label()

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                     " Tag " & Str(ObjectTag)

                Grafik.AddStapelObjectToList(objectcopy, MyBild)

            Case "spray"
                Dim objectcopy As New ClassGrafikSpray

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikSpray)

                objectcopy.SprayPanel = New Panel()

                ' Both brushes are rebuilt. The draw brush comes from the copy's own SprayColor,
                ' and the erase brush from the background colour of screen BasicInfo.VBild, which
                ' is read from BildEgenskaper rather than from MyBild.
                objectcopy.SprayDrawDropBrush = _
                New SolidBrush(objectcopy.SprayColor)
                objectcopy.SprayEraseDropBrush = _
                    New SolidBrush(BildEgenskaper(BasicInfo.VBild).BGColor)

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                     " Tag " & Str(ObjectTag)

                Grafik.AddSprayObjectToList(objectcopy, MyBild)

            Case "linje"
                Dim objectcopy As New ClassGrafikLinje(0)

                objectcopy = CType( _
                     BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikLinje)

                objectcopy.linjeLabel = New Label()

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                     " Tag " & Str(ObjectTag)

                Grafik.AddLinjeObjectToList(objectcopy, MyBild)

            Case "rotameter"
                Dim objectcopy As New ClassGrafikRotameter(ItemIndex)

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikRotameter)

                ' The panel and picture box are new, empty controls. The pen and the circle brush
                ' below are rebuilt from the cloned RotameterColor, while the erase brush takes
                ' the main form's BackColor.
                objectcopy.RotameterPanel = New Panel()
                objectcopy.BGPictureBox = New PictureBox

                objectcopy.RotameterRecPen = _
                    New Pen(objectcopy.RotameterColor)
                objectcopy.RotameterCircleBrusch = _
                    New SolidBrush(objectcopy.RotameterColor)
                objectcopy.RotameterEraseCircleBrusch = _
                    New SolidBrush(HuvudFormulär.BackColor)

                objectcopy.Comment = "Kopia av grafikobjekt." _
                & " Tag " & Str(ObjectTag)

                Grafik.AddRotameterObjectToList(objectcopy, MyBild)

            Case "binruta"
                Dim objectcopy As New ClassGrafikBinRuta(ItemIndex)

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikBinRuta)

                objectcopy.BinRutaLabel = New Label

                objectcopy.Comment = "Kopia av grafikobjekt." _
                & " Tag " & Str(ObjectTag)

                Grafik.AddBinRutaObjectToList(objectcopy, MyBild)

            Case "manometer"

                Dim objectcopy As New ClassGrafikManometer(ItemIndex)

                objectcopy = CType( _
                BasicMethod.CloneViaSerialization( _
               Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikManometer)

                objectcopy.ManometerPanel = New Panel()
                objectcopy.UserChartcontrol11 = New PIDtestUserChartControl1()

                ' The meter coordinates are rebuilt from the source object's arc settings (start
                ' angle, extent, scale ends, direction, centre and radius), each converted with
                ' CDbl or CBool. They must exist before the panel meter and the axis below, which
                ' both take Meterframe1.
                objectcopy.Meterframe1 = New RTMeterCoordinates( _
                CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).startarcangle), _
                CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).arcextent), _
                CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).startarcscale), _
                CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).endarcscale), _
                CBool(Grafik.Grafiklista(MyBild)(ItemIndex).arcdirection), _
                CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).centerX), _
                CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).centerY), _
                CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).arcradius))


                ' The needle attribute takes its edge colour and width from the source and its
                ' fill from ManometerNeedleColor.
                objectcopy.Attrib1 = New ChartAttribute(CType(Grafik.Grafiklista(MyBild)(ItemIndex).NeedleEdgeColor, Color), _
                                                         CDbl(Grafik.Grafiklista(MyBild)(ItemIndex).NeedleEdgeWidth), _
                                                         DashStyle.Solid, _
                                                         CType(Grafik.Grafiklista(MyBild)(ItemIndex).ManometerNeedleColor, Color))

                ' This points chartVu at the newly created chart control instead of the one held
                ' by the clone.
                objectcopy.chartVu = objectcopy.UserChartcontrol11

                objectcopy.defaultAttribute = New ChartAttribute( _
                    Color.SpringGreen, 1.0, DashStyle.Solid, Color.Black)
                ' The process variable is built from the copy's CreateUnitText and the SpringGreen
                ' default attribute. It must exist before panelmeter3 is created from it.
                objectcopy.ManometerVärde = _
                    New RTProcessVar( _
                        objectcopy.CreateUnitText, _
                        objectcopy.defaultAttribute)

                objectcopy.panelmetertagattrib = _
                    New ChartAttribute(Color.SteelBlue, _
                        3.0, DashStyle.Solid, Color.White)
                objectcopy.panelmeter3 = _
                    New RTStringPanelMeter(objectcopy.Meterframe1, _
                        objectcopy.ManometerVärde, _
                        objectcopy.panelmetertagattrib, 2)
                ' The string template's font comes from the copy's UnitFont.
                objectcopy.panelmeter3.StringTemplate.TextFont = objectcopy.UnitFont
                objectcopy.meteraxis1 = _
                    New RTMeterAxis(objectcopy.Meterframe1, _
                        objectcopy.meterneedle)
                ' When BGInvisible is true, the background is painted in the colour of screen
                ' BasicInfo.VBild so the meter face blends into the screen; otherwise
                ' ManometerBackColor is used.
                If objectcopy.BGInvisible = False Then
                    objectcopy.graphbackground = _
                        New Background(objectcopy.pTransform1, 0, objectcopy.ManometerBackColor)
                Else
                    objectcopy.graphbackground = _
                        New Background(objectcopy.pTransform1, 0, BildEgenskaper(BasicInfo.VBild).BGColor)
                End If

                ' The axis labels are built from meteraxis1, so they must come after it; SkalFont
                ' sets their text font.
                objectcopy.meteraxislabels1 = New RTMeterAxisLabels(objectcopy.meteraxis1)
                objectcopy.meteraxislabels1.SetTextFont(objectcopy.SkalFont)

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                    " Tag " & Str(ObjectTag)

                Grafik.AddManometerObjectToList(objectcopy, MyBild)

            Case "färgruta"
                Dim objectcopy As New ClassGrafikFärgRuta

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikFärgRuta)

                objectcopy.FärgRutaLabel = New Label

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                    " Tag " & Str(ObjectTag)

                Grafik.AddFärgRutaObjectToList(objectcopy, MyBild)

            Case "scrollbar"
                Dim objectcopy As New ClassGrafikScrollBar(ItemIndex)

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikScrollBar)

                ' All four controls and the chart control are new instances that replace those
                ' carried by the clone.
                objectcopy.IndikatorLabel = New Label
                objectcopy.BarTextLabel = New Label

                objectcopy.ScrollBarPanel = New Panel
                objectcopy.StyrTextLabel = New Label

                objectcopy.userchartcontrol11 = New PIDtestUserChartControl1()

                ' The set-point variable and the trackbar are recreated with fixed values rather
                ' than taken from the source. The trackbar must exist before formControlTrackBar1
                ' wraps it.
                objectcopy.Setpoint = New RTProcessVar("Set", _
                        New ChartAttribute( _
                            Color.Green, 1.0, _
                            DashStyle.Solid, Color.Green))

                objectcopy.RullningsList = New RTControlTrackBar(0, 100.0, 0.1, 0.1, 10)
                objectcopy.chartVu = objectcopy.userchartcontrol11

                ' The face plate and the trackbar attribute both take their fill from the copy's
                ' BGScrollBarColor, so the copy keeps the source's colour.
                objectcopy.facePlateAttrib = _
                    New ChartAttribute( _
                    Color.Silver, 0.0, _
                    DashStyle.Solid, objectcopy.BGScrollBarColor)

                ' The 3D frame is placed on a rectangle running from 0 to 1 on both axes of
                ' pTransform1 and uses facePlateAttrib, which is therefore built first.
                Dim rect2d As New Rectangle2D(0, 0, 1, 1)
                objectcopy.frame3d = _
                    New RT3DFrame(objectcopy.pTransform1, rect2d, _
                                  objectcopy.facePlateAttrib, _
                                  3)

                objectcopy.attrib1 = _
                    New ChartAttribute(Color.Black, 3.0, _
                                   DashStyle.Solid, _
                                       objectcopy.BGScrollBarColor)

                objectcopy.formControlTrackBar1 = _
                       New RTFormControlPanelMeter(objectcopy.pTransform1, _
                                                   objectcopy.RullningsList, _
                                                   objectcopy.attrib1)

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                    " Tag " & Str(ObjectTag)

                Grafik.AddScrollBarObjectToList(objectcopy, MyBild)

            Case "animering"
                Dim objectcopy As New ClassGrafikAnimering

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikAnimering)

                ' Animation copies need only a new panel and picture box; everything else comes
                ' from the clone.
                objectcopy.AnimatePanel = New Panel
                objectcopy.AnimatePictureBox = New PictureBox

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                    " Tag " & Str(ObjectTag)

                Grafik.AddAnimateObjectToList(objectcopy, MyBild)

            Case "bildvisning"
                Dim PicIndex As Integer

                Dim objectcopy As New ClassGrafikBildVisning(ItemIndex)

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassGrafikBildVisning)

                ' New panel and picture box for the image display, replacing those in the clone.
                objectcopy.BildVisningPanel = New Panel
                objectcopy.BildVisningPictureBox = New PictureBox

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                    " Tag " & Str(ObjectTag)

                ' Unlike the other branches, work continues after the add call: the copy's three
                ' lists are emptied and refilled here, so the add call sees them as they came from
                ' the clone.
                Grafik.AddBildVisningObjectToList(objectcopy, MyBild)
                objectcopy.MyImageList.Clear()
                objectcopy.MyBorderList.Clear()
                objectcopy.MyStretchList.Clear()

                Dim myImage As Image
                Dim myBorder As Boolean
                Dim myStretch As Boolean

                ' Entry PicIndex of the source's image, border and stretch lists is appended to
                ' the copy's lists, which keeps the three lists in step. The cast adds the same
                ' Image instance, not a new bitmap. With NumberOfImages 0 the loop does not run
                ' and the lists stay empty.
                For PicIndex = 0 To objectcopy.NumberOfImages - 1
                    myImage = CType(Grafik.Grafiklista(MyBild)(ItemIndex).MyImageList(PicIndex), System.Drawing.Image)
                    objectcopy.MyImageList.Add(myImage)

                    myBorder = CType(Grafik.Grafiklista(MyBild)(ItemIndex).MyborderList(PicIndex), Boolean)
                    objectcopy.MyBorderList.Add(myBorder)

                    myStretch = CType(Grafik.Grafiklista(MyBild)(ItemIndex).MystretchList(PicIndex), Boolean)
                    objectcopy.MyStretchList.Add(myStretch)
                Next

            Case "sound"
                ' Sound objects have no display parts, so only the comment is set before the add
                ' call.
                Dim objectcopy As New ClassRegulSound

                objectcopy = CType( _
                    BasicMethod.CloneViaSerialization( _
                    Grafik.Grafiklista(MyBild)(ItemIndex)), ClassRegulSound)

                objectcopy.Comment = "Kopia av grafikobjekt." & _
                                     " Tag " & Str(ObjectTag)

                Grafik.AddSoundObjectToList(objectcopy, MyBild)

        End Select

    End Sub

End Class
