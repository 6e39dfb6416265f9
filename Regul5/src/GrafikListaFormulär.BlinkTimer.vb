Imports System.Math
Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form


    Private Sub BlinkTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlinkTimer.Tick
        ' Recomputed every tick, so the index always refers to the current list of the current
        ' picture.
        ItemIndex = Grafik.GetGrafikObjectItemIndex(BasicInfo.VBild, ObjectTag)

        ' Any index outside 0 to count-1 ends the tick before BlinkStatus flips, so the phase
        ' stays unchanged while the element cannot be found.
        If ItemIndex < 0 Or ItemIndex >= Grafik.AntalObjekt(BasicInfo.VBild) Then
            Exit Sub
        End If

        BlinkStatus = Not BlinkStatus

        ' There is no Case Else, so an unmatched grafiktyp changes nothing visible but still
        ' advances the phase.
        Select Case Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).grafiktyp

            Case "värdesvisning"

                ' Unlike the other types, the value label is made visible on both phases. It
                ' blinks its text by painting it Transparent and then restoring the element's
                ' TextColor.
                Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).VärdeLabel.visible = True

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).VärdeLabel.ForeColor = Color.Transparent
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).VärdeLabel.ForeColor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).TextColor
                End If
            Case "stapel"

                ' Visible is set only on the on phase. The off phase relies on the label already
                ' being shown from the previous tick and restores stapelcolor.
                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).stapelLabel.visible = True
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).stapelLabel.backcolor = Color.Transparent
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).stapelLabel.backcolor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).stapelcolor
                End If

            Case "spray"

                ' The colours are reversed compared with bars and lines. The on phase shows
                ' Spraycolor, and the off phase paints the picture's BGColor so the panel merges
                ' into the background.
                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).SprayPanel.visible = True
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).SprayPanel.backcolor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).Spraycolor
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).SprayPanel.backcolor = BildEgenskaper(BasicInfo.VBild).BGColor
                End If

            Case "linje"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).linjeLabel.visible = True
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).linjeLabel.backcolor = Color.Transparent

                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).linjeLabel.backcolor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).linjecolor

                End If

            Case "rotameter"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).RotameterPanel.visible = True
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).RotameterPanel.backcolor = Color.Transparent
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).RotameterPanel.backcolor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).RotameterColor
                End If
            Case "binruta"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BinRutaLabel.visible = True
                    ' A binary box blinks by alternating between its own on colour and off colour,
                    ' not by going transparent.
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BinRutaLabel.backcolor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BinRutaOncolor
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BinRutaLabel.backcolor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BinRutaOffcolor
                End If


            Case "manometer"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ManometerPanel.visible = True

                    ' Manometers blink their frame instead of a colour, switching between no
                    ' border and a single-line border.
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ManometerPanel.BorderStyle = BorderStyle.None
                Else

                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ManometerPanel.BorderStyle = BorderStyle.FixedSingle
                End If

            Case "färgruta"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).FärgRutaLabel.visible = True
                    ' The blink alternates ColorArray(1) and ColorArray(2), so both entries must
                    ' exist in the element's array.
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).FärgRutaLabel.backColor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ColorArray(1)
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).FärgRutaLabel.BackColor = Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ColorArray(2)
                End If

            Case "scrollbar"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ScrollBarPanel.visible = True
                    ' Scroll bars use fixed red and green, whatever colours the element stores.
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ScrollBarPanel.backColor = Color.Red
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).ScrollBarPanel.BackColor = Color.Green
                End If


            Case "animering"


                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).AnimatePanel.visible = True

                    ' Animation, picture display and picture-angle panels all blink the same way,
                    ' switching between no border and a Fixed3D border.
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).AnimatePanel.borderstyle = BorderStyle.None
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).AnimatePanel.borderstyle = BorderStyle.Fixed3D
                End If

            Case "bildvisning"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BildVisningPanel.visible = True

                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BildVisningPanel.borderstyle = BorderStyle.None
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BildVisningPanel.borderstyle = BorderStyle.Fixed3D
                End If


            Case "bildvinkel"

                If BlinkStatus = True Then
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BildvinkelPanel.visible = True

                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BildvinkelPanel.borderstyle = BorderStyle.None
                Else
                    Grafik.Grafiklista(BasicInfo.VBild).Item(ItemIndex).BildvinkelPanel.borderstyle = BorderStyle.Fixed3D
                End If
        End Select

    End Sub
End Class
