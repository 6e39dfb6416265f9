Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The row must exist in both the grid and Index, or indexing throws.
    ''' </summary>
    Public Sub SetItemIndex(ByVal MyRowIndex As Integer)
        Dim k As Integer
        'sätter itemindexvärdet som ändras när raden markeras i gridview
        DataGridView1.Rows(RowIndex).DefaultCellStyle.Font = Control.DefaultFont
        ' The old row is unbolded before RowIndex is overwritten. On the first call RowIndex is
        ' still 0, so row 0 is the row reset.
        DataGridView1.Rows(MyRowIndex).DefaultCellStyle.Font = RegModul.BasicMethod.CreateFont(Control.DefaultFont.Name, CInt(Control.DefaultFont.Size), True, Control.DefaultFont.Italic)
        RowIndex = MyRowIndex
        ' ObjectTag is public, so callers can read the chosen object after this returns.
        ObjectTag = Index(RowIndex)
        ItemIndex = CInt(RegModul.Grafik.GetGrafikObjectItemIndex(RegModul.BasicInfo.VBild, ObjectTag))

        Dim Antal As Integer = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Count

        'återställ färgerna för all grafik på bilden

        If Antal > 0 Then
            ' An empty list (Antal 0) skips the loop. With 3 objects, k runs 0, 1, 2.
            For k = 0 To (Antal - 1)


                Select Case RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).grafiktyp
                    Case "värdesvisning"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).VärdeLabel.ForeColor = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).TextColor
                    Case "stapel"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).stapelLabel.backColor = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).stapelcolor
                    Case "spray"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).SprayPanel.backColor = Color.Transparent
                    Case "linje"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).linjeLabel.backColor = Color.Transparent
                    Case "rotameter"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).RotameterPanel.backColor = Color.Transparent
                    Case "binruta"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).BinRutaLabel.backColor = Color.Transparent
                    Case "manometer"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).ManometerPanel.backColor = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).ManometerBackColor
                    Case "färgruta"
                        ' The element at index 1 of ColorArray serves as the normal background.
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).FärgRutaLabel.backColor = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).ColorArray(1)

                    ' Scrollbar, bildvinkel and sound match here but change nothing, just like any
                    ' unlisted type.
                    Case "scrollbar"
                    Case "animering"
                        ' Animations and images get Chartreuse rather than Transparent.
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).AnimatePanel.backColor = Color.Chartreuse

                    Case "bildvisning"
                        RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild).Item(k).BildVisningPanel.backColor = Color.Chartreuse
                    Case "bildvinkel"
                    Case "sound"

                End Select

            Next
        End If

    End Sub

End Class
