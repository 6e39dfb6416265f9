Imports System.Drawing.Image
Imports System.Runtime.InteropServices
Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet

Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form

#Region "Copy Grafik Object"
    ''' <summary>
    ''' Copies the object at ItemIndex on screen MyBild into screen NyBild. A GrafikTyp that no Case
    ''' matches adds nothing.
    ''' </summary>
    Public Sub CreateCopyOfGrafikObjectAndAddToOtherList(ByVal ItemIndex As Integer, ByVal MyBild As Integer, ByVal NyBild As Integer)

        Dim värdesvisning As ClassGrafikVärde
        Dim stapel As ClassGrafikStapel
        Dim spray As ClassGrafikSpray
        Dim linje As ClassGrafikLinje
        Dim rotameter As ClassGrafikRotameter
        Dim binruta As ClassGrafikBinRuta
        Dim manometer As ClassGrafikManometer
        Dim färgruta As ClassGrafikFärgRuta
        Dim scrollbar As ClassGrafikScrollBar
        Dim rect2d As Rectangle2D
        Dim animering As ClassGrafikAnimering
        Dim bildvisning As ClassGrafikBildVisning
        Dim bildnr As Integer
        Dim stretch As Boolean
        Dim img As Image
        Dim border As Boolean
        Dim bildvinkel As ClassGrafikBildVinkel
        Dim ljud As ClassRegulSound

        ' The valid range is 0 to AntalObjekt(MyBild) - 1. For example, with 3 objects, index 3 or
        ' -1 returns without copying.
        If ItemIndex < 0 Or ItemIndex >= Grafik.AntalObjekt(MyBild) Then
            Exit Sub
        End If

        ' This local hides the class field, so the field keeps its value.
        Dim GrafikTyp As String = Grafik.Grafiklista(MyBild)(ItemIndex).GrafikTyp

        Select Case GrafikTyp
            Case "värdesvisning"

                värdesvisning = New ClassGrafikVärde()
                värdesvisning = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                värdesvisning.VärdeLabel = New Label
                Grafik.AddVärdeObjectToList(värdesvisning, NyBild)

            Case "stapel"

                stapel = New ClassGrafikStapel(ItemIndex)
                stapel = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                stapel.StapelLabel = New Label
                Grafik.AddStapelObjectToList(stapel, NyBild)

            Case "spray"

                spray = New ClassGrafikSpray()
                spray = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                spray.SprayPanel = New Panel
                ' The draw brush uses the copy's own spray colour. The erase brush uses the
                ' background colour of the screen at BasicInfo.VBild.
                spray.SprayDrawDropBrush = New SolidBrush(spray.SprayColor)
                spray.SprayEraseDropBrush = New SolidBrush(BildEgenskaper(BasicInfo.VBild).BGColor)
                Grafik.AddSprayObjectToList(spray, NyBild)

            Case "linje"

                linje = New ClassGrafikLinje(0)
                linje = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                linje.linjeLabel = New Label
                Grafik.AddLinjeObjectToList(linje, NyBild)

            Case "rotameter"

                rotameter = New ClassGrafikRotameter(ItemIndex)
                rotameter = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                rotameter.RotameterPanel = New Panel
                rotameter.BGPictureBox = New PictureBox
                rotameter.RotameterRecPen = New Pen(rotameter.RotameterColor)
                rotameter.RotameterCircleBrusch = New SolidBrush(rotameter.RotameterColor)
                ' The erase brush takes the main form's back colour rather than a screen colour.
                rotameter.RotameterEraseCircleBrusch = New SolidBrush(HuvudFormulär.BackColor)
                Grafik.AddRotameterObjectToList(rotameter, NyBild)

            Case "binruta"

                binruta = New ClassGrafikBinRuta(ItemIndex)
                binruta = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                binruta.BinRutaLabel = New Label
                Grafik.AddBinRutaObjectToList(binruta, NyBild)

            Case "manometer"

                manometer = New ClassGrafikManometer(ItemIndex)
                manometer = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                manometer.ManometerPanel = New Panel
                manometer.UserChartcontrol11 = New PIDtestUserChartControl1
                ' The meter frame is rebuilt from the source object's arc geometry, read through
                ' late binding: start angle, extent, scale start and end, direction, centre and
                ' radius. It must exist before the panel meter and axis below, which both take it
                ' as input.
                manometer.Meterframe1 = New RTMeterCoordinates(Grafik.Grafiklista(MyBild)(ItemIndex).startarcangle, _
                                                   Grafik.Grafiklista(MyBild)(ItemIndex).arcextent, _
                                                   Grafik.Grafiklista(MyBild)(ItemIndex).startarcscale, _
                                                   Grafik.Grafiklista(MyBild)(ItemIndex).endarcscale, _
                                                   Grafik.Grafiklista(MyBild)(ItemIndex).arcdirection, _
                                                   Grafik.Grafiklista(MyBild)(ItemIndex).centerX, _
                                                   Grafik.Grafiklista(MyBild)(ItemIndex).centerY, _
                                                   Grafik.Grafiklista(MyBild)(ItemIndex).arcradius)

                ' The needle attribute combines the source's needle edge colour and width with its
                ' fill colour.
                manometer.Attrib1 = New ChartAttribute(Grafik.Grafiklista(MyBild)(ItemIndex).NeedleEdgeColor, Grafik.Grafiklista(MyBild)(ItemIndex).NeedleEdgeWidth, 0, Grafik.Grafiklista(MyBild)(ItemIndex).ManometerNeedleColor)

                ' The chart view points at the new chart control, so the rebuilt parts below
                ' belong to the copy.
                manometer.chartVu = manometer.UserChartcontrol11
                manometer.defaultAttribute = New ChartAttribute(Color.SpringGreen, 1.0, Drawing2D.DashStyle.Solid, Color.Black)
                ' ManometerVärde has to be created before panelmeter3, which displays it.
                manometer.ManometerVärde = New RTProcessVar(manometer.CreateUnitText, manometer.defaultAttribute)
                manometer.panelmetertagattrib = New ChartAttribute(Color.SteelBlue, 3.0, Drawing2D.DashStyle.Solid, Color.White)
                manometer.panelmeter3 = New RTStringPanelMeter(manometer.Meterframe1, manometer.ManometerVärde, manometer.panelmetertagattrib, 2)
                manometer.panelmeter3.StringTemplate.TextFont = manometer.UnitFont
                ' The axis pairs the new frame with the needle object held by the clone. The axis
                ' has to exist before meteraxislabels1 is built from it.
                manometer.meteraxis1 = New RTMeterAxis(manometer.Meterframe1, manometer.meterneedle)

                ' When the gauge background is set to invisible, it is painted in the background
                ' colour of the screen at BasicInfo.VBild instead of ManometerBackColor.
                If Not manometer.BGInvisible Then
                    manometer.graphbackground = New Background(manometer.pTransform1, 0, manometer.ManometerBackColor)
                Else
                    manometer.graphbackground = New Background(manometer.pTransform1, 0, BildEgenskaper(BasicInfo.VBild).BGColor)
                End If

                manometer.meteraxislabels1 = New RTMeterAxisLabels(manometer.meteraxis1)
                manometer.meteraxislabels1.SetTextFont(manometer.SkalFont)
                Grafik.AddManometerObjectToList(manometer, NyBild)

            Case "färgruta"

                färgruta = New ClassGrafikFärgRuta()
                färgruta = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                färgruta.FärgRutaLabel = New Label
                Grafik.AddFärgRutaObjectToList(färgruta, NyBild)

            Case "scrollbar"

                scrollbar = New ClassGrafikScrollBar(ItemIndex)
                scrollbar = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                scrollbar.IndikatorLabel = New Label
                scrollbar.BarTextLabel = New Label
                scrollbar.ScrollBarPanel = New Panel
                scrollbar.StyrTextLabel = New Label
                scrollbar.userchartcontrol11 = New PIDtestUserChartControl1
                ' The setpoint process variable is created before the track bar and panel meter
                ' that use it.
                scrollbar.Setpoint = New RTProcessVar("Set", New ChartAttribute(Color.Green, 1.0, Drawing2D.DashStyle.Solid, Color.Green))
                ' RullningsList has to exist before formControlTrackBar1, which wraps it with
                ' attrib1.
                scrollbar.RullningsList = New RTControlTrackBar(0, 100, 0.1, 0.1, 10.0)
                scrollbar.chartVu = scrollbar.userchartcontrol11
                scrollbar.facePlateAttrib = New ChartAttribute(Color.Silver, 0.0, Drawing2D.DashStyle.Solid, scrollbar.BGScrollBarColor)
                ' The 3D face frame covers the rectangle starting at 0,0 with width and height 1
                ' in pTransform1's coordinates. It uses facePlateAttrib, so that attribute is set
                ' first.
                rect2d = New Rectangle2D(0.0, 0.0, 1.0, 1.0)
                scrollbar.frame3d = New RT3DFrame(scrollbar.pTransform1, rect2d, scrollbar.facePlateAttrib, 3)
                scrollbar.attrib1 = New ChartAttribute(Color.Black, 3.0, 0, scrollbar.BGScrollBarColor)
                scrollbar.formControlTrackBar1 = New RTFormControlPanelMeter(scrollbar.pTransform1, scrollbar.RullningsList, scrollbar.attrib1)
                Grafik.AddScrollBarObjectToList(scrollbar, NyBild)

            Case "animering"

                animering = New ClassGrafikAnimering()
                animering = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                animering.AnimatePanel = New Panel
                animering.AnimatePictureBox = New PictureBox
                Grafik.AddAnimateObjectToList(animering, NyBild)

            Case "bildvisning"

                bildvisning = New ClassGrafikBildVisning(ItemIndex)
                bildvisning = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                bildvisning.BildVisningPanel = New Panel
                bildvisning.BildVisningPictureBox = New PictureBox
                ' The object is added before its lists are refilled. The list holds this same
                ' instance, so the refill below still reaches the registered copy.
                Grafik.AddBildVisningObjectToList(bildvisning, NyBild)

                ' The three lists are emptied, so after the loop they hold exactly NumberOfImages
                ' entries, read index by index from the source. With zero images they stay empty.
                ' An index past the end of a source list raises an exception after the copy is
                ' already added.
                bildvisning.MyImageList.Clear()
                bildvisning.MyBorderList.Clear()
                bildvisning.MyStretchList.Clear()

                For bildnr = 0 To bildvisning.NumberOfImages - 1
                    ' Each entry adds a reference to the source's Image instance, so source and
                    ' copy point to the same image objects.
                    img = Grafik.Grafiklista(MyBild)(ItemIndex).MyImageList(bildnr)
                    bildvisning.MyImageList.Add(img)
                    border = Grafik.Grafiklista(MyBild)(ItemIndex).MyborderList(bildnr)
                    bildvisning.MyBorderList.Add(border)
                    stretch = Grafik.Grafiklista(MyBild)(ItemIndex).MystretchList(bildnr)
                    bildvisning.MyStretchList.Add(stretch)
                Next

            Case "bildvinkel"

                bildvinkel = New ClassGrafikBildVinkel()
                bildvinkel = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                ' Only the panel is replaced. All other members come from the clone.
                bildvinkel.BildVinkelPanel = New Panel
                Grafik.AddBildVinkelObjectToList(bildvinkel, NyBild)

            Case "sound"
                ' A sound object has no controls, so the clone is added as it is.
                ljud = New ClassRegulSound()
                ljud = BasicMethod.CloneViaSerialization(Grafik.Grafiklista(MyBild)(ItemIndex))
                Grafik.AddSoundObjectToList(ljud, NyBild)

        End Select

    End Sub
#End Region



End Class
