Imports System.Windows.Forms

Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' Saves the window position so that the next Load can place the form where it was closed.
    ''' </summary>
    Private Sub GrafikListaFormulär_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        RegModul.Grafik.GrafikListFormPos = Me.Location

    End Sub

    ''' <summary>
    ''' Restores the saved position, titles the form with the current page number (VBild) and fills
    ''' the grid. It then lists the pages in the combo box and selects the current page.
    ''' </summary>
    Private Sub GrafikListaFormulär_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Location = RegModul.Grafik.GrafikListFormPos  ' formulärets position

        Me.Text = "GrafikLista och ljud för bild" & Str(RegModul.BasicInfo.VBild)


        CopyToOtherListButton.Text = "Kopiera till" & vbCrLf & "Annan Bild"


        DisplayItems()


        CopyToPageComboBox.Items.Clear()
        For k As Integer = 1 To ClassBasicInfo.AntalBilder
            CopyToPageComboBox.Items.Add(Str(k) & " " & RegModul.BildEgenskaper(k).ÖverskriftText)
        Next k


        ' A start page of 0 is replaced with page 1, the first valid page index.
        If RegModul.BasicInfo.UppStartsBild = 0 Then
            RegModul.BasicInfo.UppStartsBild = 1 ' Starbild index = 1
        End If

        ' Selecting index VBild - 1 presets the target to the current page. This needs VBild to be
        ' between 1 and 20, or setting SelectedIndex throws.
        CopyToPageComboBox.SelectedIndex = RegModul.BasicInfo.VBild - 1

        SetToolTips()

        Me.TopMost = True ' Tvingar formuläret att hamna överst

    End Sub

#End Region

#Region "Metods"

    Public Sub SetToolTips()

        Me.ToolTip1.SetToolTip(Me.CopyToOtherListButton, "Kopiera markerat objekt i listan, till grafiklistan för en annan bild")
        Me.ToolTip1.SetToolTip(Me.CopyButton, "Gör en kopia av markerat objekt i listan. Kopian läggs till i slutet av listan")
        Me.ToolTip1.SetToolTip(Me.CopyToPageComboBox, "Val av bild att kopiera till.")

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the graphic list of the current page. For each object it calls
    ''' GetGrafikObjektProperties and then copies the shared text fields that call sets into a new
    ''' row.
    ''' </summary>
    Public Sub DisplayItems()
        Dim RowStyle As New DataGridViewCellStyle, x As Integer

        ' The widths are fixed pixel values and are set again on every refresh.
        DataGridView1.Columns(0).Width = 88
        DataGridView1.Columns(1).Width = 67
        DataGridView1.Columns(2).Width = 60
        DataGridView1.Columns(3).Width = 107
        DataGridView1.Columns(4).Width = 104
        DataGridView1.Columns(5).Width = 60
        DataGridView1.Columns(6).Width = 70
        DataGridView1.Columns(7).Width = 200
        DataGridView1.Columns(8).Width = 260


        RowStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).DefaultCellStyle.Alignment = RowStyle.Alignment
        DataGridView1.Columns(2).DefaultCellStyle.Alignment = RowStyle.Alignment
        DataGridView1.Columns(3).DefaultCellStyle.Alignment = RowStyle.Alignment
        DataGridView1.Columns(4).DefaultCellStyle.Alignment = RowStyle.Alignment
        DataGridView1.Columns(5).DefaultCellStyle.Alignment = RowStyle.Alignment
        DataGridView1.Columns(6).DefaultCellStyle.Alignment = RowStyle.Alignment
        DataGridView1.Columns(7).DefaultCellStyle.Alignment = RowStyle.Alignment
        DataGridView1.Columns(8).DefaultCellStyle.Alignment = RowStyle.Alignment

        MyFont = DataGridView1.ColumnHeadersDefaultCellStyle.Font

        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


        ' Label1 shows the description that CreateFontInfo builds for the control's default font.
        Label1.Text = RegModul.BasicMethod.CreateFontInfo(Control.DefaultFont)


        ' Cleaning out old items
        DataGridView1.Rows.Clear()


        ' With AntalObjekt = 4, Index gets slots 0 to 4. The loop reads list slots 1 to 3 into
        ' rows 0 to 2, so list slot 0 and the last counted slot are not shown. Rows.Add appends a
        ' row, and an empty slot gets an empty row so that Rows(x - 1) is always that new row.
        AntalObjekt = RegModul.Grafik.AntalObjekt(RegModul.BasicInfo.VBild)
        ReDim Index(AntalObjekt)
        For x = 1 To AntalObjekt - 1
            If Not IsNothing(RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x)) Then
                GetGrafikObjektProperties(RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x))
                DataGridView1.RowsDefaultCellStyle.Font = DefaultFont
                DataGridView1.Rows.Add()
                DataGridView1.Rows(x - 1).Cells(0).Value = GrafikTyp
                ' A negative position is shown as "-" rather than as a number.
                If RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x).xposp >= 0 Then
                    DataGridView1.Rows(x - 1).Cells(1).Value = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x).xposp
                Else
                    DataGridView1.Rows(x - 1).Cells(1).Value = "-"
                End If
                If RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x).yposp >= 0 Then
                    DataGridView1.Rows(x - 1).Cells(2).Value = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x).yposp
                Else
                    DataGridView1.Rows(x - 1).Cells(2).Value = "-"
                End If
                DataGridView1.Rows(x - 1).Cells(3).Value = SigTypText
                DataGridView1.Rows(x - 1).Cells(4).Value = SigNummerText
                DataGridView1.Rows(x - 1).Cells(5).Value = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x).Tag
                DataGridView1.Rows(x - 1).Cells(6).Value = UpdRateText
                DataGridView1.Rows(x - 1).Cells(7).Value = FileNameText
                DataGridView1.Rows(x - 1).Cells(8).Value = KommentarText
                ' Index maps each grid row to the Tag of its object, so a selected row can be
                ' traced back to its graphic object.
                Index(x - 1) = RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x).Tag
                ' SetRowEnable greys the row text and also hides or shows the object itself, so
                ' filling the grid has a visible effect on the page.
                SetRowEnable(x - 1, RegModul.Grafik.Grafiklista(RegModul.BasicInfo.VBild)(x).Used)
            Else
                DataGridView1.Rows.Add()
            End If
        Next x

        SetLabel2()

        ' The sound count has to be refreshed before it is read. The graphic count is the total
        ' minus the sounds, for example 10 - 3 = 7.
        RegModul.Grafik.CountNumberOfSounds(RegModul.BasicInfo.VBild)

        NumberOfSoundObjectsLabel.Text = "Antal ljudobjekt " & Str(RegModul.Grafik.AntalSoundObjekt(RegModul.BasicInfo.VBild))
        NumberOfGrafikObjectsLabel.Text = "Antal grafikobjekt " & Str(RegModul.Grafik.AntalObjekt(RegModul.BasicInfo.VBild) - RegModul.Grafik.AntalSoundObjekt(RegModul.BasicInfo.VBild))

        ' Delete, edit and copy stay disabled until a row is selected, and the selection is
        ' cleared to match.
        DeleteButton.Enabled = False
        EditButton.Enabled = False
        CopyButton.Enabled = False

        ' Turn off 'Copy to other Page' button if source page and destination page is same
        CopyToOtherListButton.Enabled = False
        DataGridView1.ClearSelection()

        ' Copying to another page is allowed only when the combo box points at a page other than
        ' the current one.
        If CopyToPageComboBox.SelectedIndex = RegModul.BasicInfo.VBild - 1 Then
            CopyToOtherListButton.Enabled = False
        Else
            CopyToOtherListButton.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Only columns 0 to 6 change colour, so the file and comment columns keep their colour. Row +
    ''' 1 converts the grid row back to the list slot, the inverse of x - 1 in DisplayItems.
    ''' </summary>
    Public Sub SetRowEnable(Row As Integer, Status As Boolean)
        Dim column As Integer

        For column = 0 To 6
            If Status = True Then
                DataGridView1.Rows(Row).Cells(column).Style.ForeColor = Color.Black
            Else
                DataGridView1.Rows(Row).Cells(column).Style.ForeColor = Color.LightGray
            End If
        Next column

        If Status = False Then
            RegModul.Grafik.HideGraphicObject(RegModul.BasicInfo.VBild, Row + 1)
        Else
            RegModul.Grafik.ShowGraphicObject(RegModul.BasicInfo.VBild, Row + 1)
        End If

    End Sub 'SetRowEnable

    ''' <summary>
    ''' Reads the AntalObjekt count set by DisplayItems, so it must run after that count is updated.
    ''' </summary>
    Public Sub SetLabel2()
        If AntalObjekt = 0 Then
            Label2.Text = "Det finns inga grafikobjekt på den här bilden."
        Else
            Label2.Text = "Markera rad för att hitta grafikobjekt."
        End If

    End Sub

    ''' <summary>
    ''' Reads the object through late binding, because it is typed as Object, and writes the results
    ''' into the form's shared fields GrafikTyp, SigTypText, SigNummerText, FileNameText,
    ''' KommentarText and UpdRateText. For a Nothing object it returns at once, and the fields keep
    ''' the previous object's values.
    ''' </summary>
    Public Sub GetGrafikObjektProperties(ByRef MyObject As Object)

        If IsNothing(MyObject) Then Exit Sub

        ' Grafiktyp

        GrafikTyp = MyObject.GrafikTyp

        ' The type names are translated before the first letter is uppercased, so all later
        ' comparisons use capitalised Swedish names such as "Ljud".
        If GrafikTyp = "scrollbar" Then
            GrafikTyp = "Rullningslist"
        End If
        If GrafikTyp = "sound" Then
            GrafikTyp = "Ljud"
        End If

        GrafikTyp = RegModul.BasicMethod.UppercaseFirstLetter(GrafikTyp)

        ' Signaltyp

        If GrafikTyp <> "Binruta" And GrafikTyp <> "Animering" And GrafikTyp <> "Ljud" Then

            SigTyp = MyObject.sigtyp

            SigTypText = RegModul.Grafik.SigTypText(SigTyp)

            ' Hantera sifferdelen i Signalnummer/Binär start Binärt startindex
            Select Case SigTyp
                ' Only signal types 1 to 6 set SigNummerText. Any other value leaves the text from
                ' the previously processed object.
                Case 1, 2, 3
                    SigNummerText = "Regulator " & Str(MyObject.signummer)

                Case 4
                    ' Last drar binär signal
                    SigNummerText = "Last " & Str(MyObject.signummer)

                Case 5
                    SigNummerText = "B " & Str(MyObject.signummer)

                Case 6
                    SigNummerText = "A " & Str(MyObject.signummer)

            End Select

        Else

            ' Binary boxes, animations and sounds use the B() signal: a binary box shows its
            ' signal number, and the others show their binary start index.
            SigTypText = "B()"
            If GrafikTyp = "Binruta" Then
                SigNummerText = Str(MyObject.SigNummer)
            Else
                SigNummerText = Str(MyObject.BStartIndex)
            End If

        End If

        Select Case GrafikTyp

            ' For animations, a repeating object is not driven by a signal, so both signal columns
            ' show "-".
            Case "Animering"

                FileNameText = MyObject.PictureFileName
                If MyObject.Repeat = True Then
                    SigTypText = "-"
                    SigNummerText = "-"
                Else
                    SigTypText = "B()"
                    SigNummerText = Str(MyObject.BStartindex)
                End If

            Case "Ljud"

                ' Only the file name is shown, and the directory part of the stored path is
                ' dropped.
                FileNameText = IO.Path.GetFileName(MyObject.SoundpathandFileName)

                If MyObject.Repeat = True Then
                    SigTypText = "-"
                    SigNummerText = "-"
                Else
                    SigTypText = "B()"
                    SigNummerText = Str(MyObject.Bstartindex)
                End If

            Case "Bildvisning"

                ' A picture display shows image number A(AIndex) and has one file per image, so
                ' the file cell stays empty.
                FileNameText = ""
                SigTypText = "A()"
                SigNummerText = "A " & Str(MyObject.AIndex)


            Case Else

                ' Types without a file get an empty file cell, so text from the previous row does
                ' not carry over.
                FileNameText = ""

        End Select

        KommentarText = MyObject.Comment

        ' Objects without their own timer show the page's update rate, and the others show their
        ' own rate.
        If MyObject.OwnTimerUsed = False Then
            UpdRateText = (RegModul.Grafik.UpdateRate(RegModul.BasicInfo.VBild))
        Else
            UpdRateText = MyObject.UpdateRate
        End If


    End Sub

#End Region

End Class
