Option Explicit On
Option Strict Off

Public Class BlockABUsageFormulär
    ''' <summary>
    ''' Labels indexed by signal type code: 1 Bör, 2 Är, 3 Ut, 4 Last, 5 B, 6 A and 7 Fast Tid, with
    ''' index 0 blank. Callers append the signal number and a closing bracket to every label except
    ''' type 7, which has no number.
    ''' </summary>
    Dim SigTypText() As String = {"", "Bör (", "Är (", "Ut (", "Last (", "B(", "A(", "Fast Tid"}
    ''' <summary>
    ''' MouseDown sets MouseStartPoint and Moving, MouseMove reads them and MouseUp clears Moving.
    ''' Together they drag the host panel while the left edge of the form has no title bar to grab.
    ''' </summary>
    Dim MouseStartPoint As Point
    Dim Moving As Boolean = False
    ''' <summary>
    ''' A new instance is created each time printing is set up. PrintPage reads it page by page, so
    ''' it carries the paging position between PrintPage calls.
    ''' </summary>
    Public MyDataGridViewPrinter As ClassDataGridViewPrinter

    Private Sub BlockABUsageFormulär_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The grid is filled once, when the form loads, so it shows the buttons, graphics and
        ' alarms as they were at that moment.
        SetupDataGridView()
    End Sub


    ''' <summary>
    ''' Builds eight read-only, unsortable columns and then fills them. Columns 0–7 are type, page,
    ''' update rate, signals, text 1, text 2, block-list lines and comment.
    ''' </summary>
    Private Sub SetupDataGridView()
        Dim ColumnStyle As DataGridViewCellStyle = New DataGridViewCellStyle

        ' Set the column count to 8.
        DataGridView1.ColumnCount = 8

        ' Set the column widths.
        DataGridView1.Columns(0).Width = 125
        DataGridView1.Columns(1).Width = 80
        DataGridView1.Columns(2).Width = 80
        DataGridView1.Columns(3).Width = 105
        DataGridView1.Columns(4).Width = 100
        DataGridView1.Columns(5).Width = 100
        DataGridView1.Columns(6).Width = 100
        DataGridView1.Columns(7).Width = 150

        ' Center the column headers.
        ColumnStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.ColumnHeadersDefaultCellStyle = ColumnStyle

        ' Disable sorting.
        Dim item
        ' item is late-bound here under Option Strict Off. Disabling sorting keeps the rows in the
        ' grouped order they were added: buttons, binary boxes, graphics, binary alarms, then the
        ' new-alarm signal.
        For Each item In DataGridView1.Columns()
            item.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Insert header text.
        DataGridView1.Columns(0).HeaderText = "Typ"
        DataGridView1.Columns(1).HeaderText = "Bildsida"
        DataGridView1.Columns(2).HeaderText = "Uppdat ggr/S"
        DataGridView1.Columns(3).HeaderText = "Signaler"
        DataGridView1.Columns(4).HeaderText = "Text 1"
        DataGridView1.Columns(5).HeaderText = "Text 2"
        DataGridView1.Columns(6).HeaderText = "Blocklista Rader"
        DataGridView1.Columns(7).HeaderText = "Kommentar"
        ' Center the Typ column cells.
        DataGridView1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Cells are read-only, so a double-click opens an editor through CellContentDoubleClick
        ' instead of starting cell editing.
        For Each col As DataGridViewColumn In DataGridView1.Columns
            col.ReadOnly = True
        Next

        ' This must run after the columns exist, because every row is filled by column index 0–7.
        CreateDataGridViewInfo()

    End Sub

    ''' <summary>
    ''' Adds one row per use of a signal, in five groups. For each row it fills the type, page,
    ''' rate, signals and texts, then asks CreateColumn5Text for the block-list lines that use the
    ''' signal and writes them to column 6.
    ''' </summary>
    Private Sub CreateDataGridViewInfo()
        Dim Rad As Integer = 0
        Dim BildSida, i, j As Integer
        Dim Info As ClassGrafikInfoStrings
        Dim LarmB As ClassBinLarm

        Rad = 0
        ' One Info object is reused for all buttons and binary boxes. Text(5) is reset before each
        ' lookup because CreateColumn5Text appends to it.
        Info = New ClassGrafikInfoStrings
        ' This clears any earlier rows, so calling the method again rebuilds the list instead of
        ' duplicating it.
        DataGridView1.RowCount = 0

        ' Add Knappar
        For i = 1 To ClassBasicInfo.AntalKnappar
            ' Every button is checked on each of the 20 pages. A button used on pages 2 and 5
            ' gives two rows that differ only in the page and rate columns.
            For j = 1 To ClassBasicInfo.AntalBilder
                If BinKnapp(i).Använd(j) = True Then
                    ' Create a new Row

                    DataGridView1.Rows.Add()
                    ' The designer turns off AllowUserToAddRows, so the row just added is the last
                    ' one and RowCount - 1 is its index.
                    Rad = DataGridView1.RowCount - 1


                    DataGridView1.Rows(Rad).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    ' Str puts a leading space before a non-negative number, so button 3 reads
                    ' "Knapp  3". The double-click handler looks for "knapp" in this text and
                    ' takes the button number from it.
                    DataGridView1.Rows(Rad).Cells(0).Value = ("Knapp " & Str(i))
                    DataGridView1.Rows(Rad).Cells(1).Value = (Str(j) & " " & BildEgenskaper(j).ÖverskriftText)
                    DataGridView1.Rows(Rad).Cells(2).Value = Grafik.UpdateRate(j)
                    ' Signal 7 gives "B( 7)". Column 3 shows both button signals, but column 6
                    ' looks up only B_signal.
                    DataGridView1.Rows(Rad).Cells(3).Value = ("B(" & Str(BinKnapp(i).B_signal) & ")")
                    ' The second signal is shown only when it is positive; zero means it is not
                    ' set.
                    If BinKnapp(i).B_signal_2 > 0 Then
                        DataGridView1.Rows(Rad).Cells(3).Value = DataGridView1.Rows(Rad).Cells(3).Value + " B(" + Str(BinKnapp(i).B_signal_2) + ")"
                    End If
                    DataGridView1.Rows(Rad).Cells(4).Value = BinKnapp(i).TextOn
                    DataGridView1.Rows(Rad).Cells(5).Value = (BinKnapp(i).TextOff)
                    Info.Text(5) = ""
                    Info.SigTyp = 5
                    Info.SigNummer = BinKnapp(i).B_signal
                    CreateColumn5Text(Info)
                    DataGridView1.Rows(Rad).Cells(6).Value = Info.Text(5)
                    DataGridView1.Rows(Rad).Cells(7).Value = BinKnapp(i).Comment
                End If
            Next
        Next

        ' Add BinärRutor
        For i = 1 To ClassBasicInfo.AntalBinärRutor
            For j = 1 To ClassBasicInfo.AntalBilder
                If BinärRutaInfo(i).Synlig(j) = True Then
                    ' Create a new Row

                    DataGridView1.Rows.Add()
                    Rad = DataGridView1.RowCount - 1


                    DataGridView1.Rows(Rad).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    DataGridView1.Rows(Rad).Cells(0).Value = ("BinärRuta " & Str(i))
                    DataGridView1.Rows(Rad).Cells(1).Value = (Str(j) & " " & BildEgenskaper(j).ÖverskriftText)
                    DataGridView1.Rows(Rad).Cells(2).Value = Grafik.UpdateRate(j)
                    ' Both the key signal and the indicator signal of the binary box go into
                    ' column 3, separated by two spaces.
                    DataGridView1.Rows(Rad).Cells(3).Value = ("B(" & Str(BinärRutaInfo(i).Knapp_B_signal) & ")  " & "B(" & Str(BinärRutaInfo(i).Indikator_B_signal) & ")")
                    DataGridView1.Rows(Rad).Cells(4).Value = BinärRutaInfo(i).Överskrift
                    Info.Text(5) = ""
                    Info.SigTyp = 5
                    Info.SigNummer = BinärRutaInfo(i).Knapp_B_signal
                    CreateColumn5Text(Info)
                    DataGridView1.Rows(Rad).Cells(6).Value = Info.Text(5)

                    ' The second lookup starts again from an empty Text(5). Column 6 therefore
                    ' ends up as the key signal's lines, a space, then the indicator signal's
                    ' lines.
                    Info.Text(5) = ""
                    Info.SigNummer = BinärRutaInfo(i).Indikator_B_signal
                    CreateColumn5Text(Info)
                    DataGridView1.Rows(Rad).Cells(6).Value = DataGridView1.Rows(Rad).Cells(6).Value + " " + Info.Text(5)

                    DataGridView1.Rows(Rad).Cells(7).Value = (BinärRutaInfo(i).Comment)
                End If
            Next
        Next


        ' Add Grafikobjekt
        For BildSida = 1 To ClassBasicInfo.AntalBilder
            ' Reads indexes 1 to Count - 1 of each page's list, so index 0 is never listed. A page
            ' whose list has Count 1 or less adds no rows.
            For j = 1 To Grafik.Grafiklista(BildSida).Count - 1
                Info = CreateGrafikInfoString(BildSida, j)
                ' CreateGrafikInfoString returns Nothing for an item type it does not recognise,
                ' and such items get no row.
                If Info IsNot Nothing Then
                    ' Create a new Row
                    DataGridView1.Rows.Add()
                    Rad = DataGridView1.RowCount - 1

                    DataGridView1.Rows(Rad).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    DataGridView1.Rows(Rad).Cells(0).Value = Info.Text(1)
                    ' For page 3 this reads " 3 " followed by the page heading. The double-click
                    ' handler reads the page number from the first three characters of this text.
                    DataGridView1.Rows(Rad).Cells(1).Value = (Str(BildSida) & " " & BildEgenskaper(BildSida).ÖverskriftText)
                    DataGridView1.Rows(Rad).Cells(2).Value = Info.UpdRate
                    DataGridView1.Rows(Rad).Cells(3).Value = Info.Text(2)
                    DataGridView1.Rows(Rad).Cells(4).Value = (Info.Text(3))
                    DataGridView1.Rows(Rad).Cells(5).Value = (Info.Text(4))
                    ' Comparing a Color with Nothing compares it with the default Color. Only
                    ' binruta and färgruta items set a colour, so only their text columns get
                    ' tinted.
                    If Info.Color1 <> Nothing Then
                        DataGridView1.Rows(Rad).Cells(4).Style.BackColor = Info.Color1
                    End If
                    If Info.Color2 <> Nothing Then
                        DataGridView1.Rows(Rad).Cells(5).Style.BackColor = Info.Color2
                    End If


                    DataGridView1.Rows(Rad).Cells(6).Value = Info.Text(5)
                    DataGridView1.Rows(Rad).Cells(7).Value = Grafik.Grafiklista(BildSida)(j).Comment
                End If
            Next
        Next

        ' Add BinärLarm
        For i = 1 To LarmHantering.NumberOfBinAlarms
            ' Every binary alarm from 1 to NumberOfBinAlarms gets a row, with no page and no
            ' second text. Its rate is the shared alarm blink rate rather than a page rate.
            LarmB = LarmHantering.BinLarm(i)
            ' Create a new Row
            DataGridView1.Rows.Add()
            Rad = DataGridView1.RowCount - 1


            DataGridView1.Rows(Rad).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridView1.Rows(Rad).Cells(0).Value = ("BinärLarm " & Str(i))
            DataGridView1.Rows(Rad).Cells(2).Value = (Tider.AlarmBlinkUpdateRate)
            DataGridView1.Rows(Rad).Cells(3).Value = ("B(" & Str(LarmB.BIndex) & ")")
            DataGridView1.Rows(Rad).Cells(4).Value = (LarmB.LarmText)
            DataGridView1.Rows(Rad).Cells(7).Value = (LarmB.Kommentar)

            ' CreateBInfoString returns a fresh object. The shared Info used above is replaced
            ' here and not reused afterwards.
            Info = CreateBInfoString(LarmB.BIndex)
            DataGridView1.Rows(Rad).Cells(6).Value = Info.Text(5)
        Next

        'LarmToB
        If LarmHantering.LarmToB > 0 Then
            ' Create a new Row
            DataGridView1.Rows.Add()
            Rad = DataGridView1.RowCount - 1

            DataGridView1.Rows(Rad).Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' This row is added only when LarmToB is positive. Its type text contains
            ' "binärsignal", which is the word the double-click handler matches to open the
            ' alarm-installation window.
            DataGridView1.Rows(Rad).Cells(0).Value = "Nytt Larm Binärsignal"
            DataGridView1.Rows(Rad).Cells(2).Value = (Tider.AlarmBlinkUpdateRate)
            DataGridView1.Rows(Rad).Cells(3).Value = ("B(" & Str(LarmHantering.LarmToB) & ")")
            Info = CreateBInfoString(LarmHantering.LarmToB)
            DataGridView1.Rows(Rad).Cells(6).Value = Info.Text(5)
            DataGridView1.Rows(Rad).Cells(7).Value = (LarmHantering.Comment)
        End If

    End Sub

    ''' <summary>
    ''' Looks up a single B index in the block list and returns an info object in which only Text(5)
    ''' carries a result. Setting SigTyp to 5 is what routes CreateColumn5Text to the B lookup on
    ''' SigNummer.
    ''' </summary>
    Private Function CreateBInfoString(ByVal BIndex As Integer) As ClassGrafikInfoStrings
        Dim Str() As String = Nothing
        Dim Info As ClassGrafikInfoStrings
        Info = New ClassGrafikInfoStrings

        Info.SigTyp = 5
        Info.SigNummer = BIndex
        Info.Text(5) = ""
        CreateColumn5Text(Info)

        Return Info
    End Function

    ''' <summary>
    ''' Turns one item of a page's graphics list into display strings: Text(1) type label, Text(2)
    ''' signals, Text(3) and Text(4) item texts, Text(5) block-list lines, plus the rate and
    ''' optional colours. It returns Nothing when itemNr is past the last index or the item type is
    ''' not recognised.
    ''' </summary>
    Public Function CreateGrafikInfoString(ByVal Bild As Integer, itemNr As Integer) As ClassGrafikInfoStrings
        Dim itemType As String
        Dim TempText As String
        Dim Info As ClassGrafikInfoStrings
        Dim StrArray() As String = Nothing
        Dim UpdRate As String = ""
        Dim BStartIndex, BStopIndex, BSigIndex, j As Integer

        TempText = ""
        Info = New ClassGrafikInfoStrings
        BSigIndex = 0

        ' If no items in the list
        If Grafik.Grafiklista(Bild).Count - 1 < itemNr Then
            Return Nothing
        End If
        itemType = Grafik.Grafiklista(Bild)(itemNr).grafiktyp

        ' An item with its own timer reports its own rate; otherwise it reports its page's rate.
        ' Both go through Str, so they carry a leading space.
        If Grafik.Grafiklista(Bild)(itemNr).OwnTimerUsed = True Then
            UpdRate = Str(Grafik.Grafiklista(Bild)(itemNr).UpdateRate)
        Else
            UpdRate = Str(Grafik.UpdateRate(Bild))
        End If
        Info.UpdRate = UpdRate

        '-------------------------

        Select Case itemType
            Case "värdesvisning"
                ' "Grafik X Värdesvisning"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " " + "Värdesvisning "
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp

                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                ' SigTyp is held as a string, so it is converted before the comparison. For a
                ' binary signal the on/off texts are shown; any other type shows the texts placed
                ' before and after the value.
                If CDbl(Info.SigTyp) = 5 Then
                    ' The sigTyp is a binary signal
                    Info.Text(3) = Grafik.Grafiklista(Bild)(itemNr).TextOn
                    Info.Text(4) = Grafik.Grafiklista(Bild)(itemNr).TextOff
                Else
                    Info.Text(3) = Grafik.Grafiklista(Bild)(itemNr).PreText
                    Info.Text(4) = (Grafik.Grafiklista(Bild)(itemNr).EndText)
                End If
                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "stapel"
                ' "Grafik Stapel"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Stapel"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                BSigIndex = Grafik.Grafiklista(Bild)(itemNr).BIndex
                ' The bar's extra B signal is shown only when positive. Only the main signal,
                ' chosen by SigTyp, is looked up in the block list.
                If BSigIndex > 0 Then
                    Info.Text(2) = Info.Text(2) & " B(" & Str(BSigIndex) & ")"
                End If


                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "spray"
                ' "Grafik Spray"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Spray"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                ' The spray's A index goes into Text(3), which is column 4, and only when it is
                ' positive.
                If Grafik.Grafiklista(Bild)(itemNr).Aindex > 0 Then
                    Info.Text(3) = "A(" & Str(Grafik.Grafiklista(Bild)(itemNr).Aindex) & ")"
                End If

                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "linje"
                ' "Grafik Linje"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Linje"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"

                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "rotameter"
                ' "Grafik Rotameter"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Rotameter"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "binruta"
                ' "Grafik BinRuta"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " BinRuta"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                ' A binary box is always labelled as a B signal, whatever its sigtyp holds.
                Info.Text(2) = ("B(" & Str(Grafik.Grafiklista(Bild)(itemNr).signummer) & ")")
                Info.Color1 = Grafik.Grafiklista(Bild)(itemNr).BinRutaOffColor
                Info.Color2 = Grafik.Grafiklista(Bild)(itemNr).BinRutaOnColor
                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "manometer"
                ' "Grafik Manometer"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Manometer"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                Info.Text(3) = Grafik.Grafiklista(Bild)(itemNr).UnitText(1)
                Info.Text(4) = Grafik.Grafiklista(Bild)(itemNr).UnitText(2)
                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "färgruta"
                ' "Grafik FärgRuta"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " FärgRuta"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                ' Type 7 is a fixed time with no signal number, so only the label "Fast Tid" is
                ' shown.
                If CDbl(Info.SigTyp) = 7 Then
                    Info.Text(2) = SigTypText(Info.SigTyp)
                Else
                    ' The SigTyp is 5
                    Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                End If
                ' Color1 is the first colour and Color2 the last, at index NumberOfColors. With a
                ' single colour, only column 4 is tinted.
                j = Grafik.Grafiklista(Bild)(itemNr).NumberOfColors
                If j > 0 Then
                    Info.Color1 = Grafik.Grafiklista(Bild)(itemNr).ColorArraY(1)
                End If
                If j > 1 Then
                    Info.Color2 = Grafik.Grafiklista(Bild)(itemNr).ColorArraY(j)
                End If
                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "scrollbar"
                ' "Grafik Rullningslist, Slider or ScrollBar"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Rullningslist"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                Info.Text(3) = Grafik.Grafiklista(Bild)(itemNr).BarText
                Info.Text(5) = ""
                CreateColumn5Text(Info)

            Case "animering"
                BStartIndex = 0
                BStopIndex = 0
                ' "Grafik Animering"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Animering"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp

                BStartIndex = Grafik.Grafiklista(Bild)(itemNr).BStartIndex
                BStopIndex = Grafik.Grafiklista(Bild)(itemNr).BStopIndex
                ' Text(2) is built from the start signal and the stop signal, each only when
                ' positive. The stop signal is appended even when there is no start signal. An
                ' item marked always gets an empty signal text.
                If BStartIndex > 0 Then
                    Info.Text(2) = "B(" & Str(Grafik.Grafiklista(Bild)(itemNr).BStartIndex) & ")"
                End If
                If BStopIndex > 0 Then
                    Info.Text(2) += "  B(" & Str(Grafik.Grafiklista(Bild)(itemNr).BStopIndex) & ")"
                End If
                If Grafik.Grafiklista(Bild)(itemNr).always = True Then
                    Info.Text(2) = ""
                End If
                TempText = IO.Path.GetFileName(Grafik.Grafiklista(Bild)(itemNr).PictureFileName)
                Info.Text(3) = TempText
                ' Always and the start and stop indexes are copied because CreateColumn5Text
                ' chooses its B lookups from them.
                Info.Always = Grafik.Grafiklista(Bild)(itemNr).always

                Info.BStartIndex = BStartIndex
                Info.BStopIndex = BStopIndex

                Info.Text(5) = ""
                CreateColumn5Text(Info)


            Case "sound"
                BStartIndex = 0
                BStopIndex = 0
                BSigIndex = 0
                ' "Grafik Ljud"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Ljud"
                ' A sound is always treated as a binary-signal item, so CreateColumn5Text runs its
                ' B lookups whatever the item stores.
                Info.SigTyp = CStr(5)
                Info.Text(1) = Info.Grafiktyp

                BStartIndex = Grafik.Grafiklista(Bild)(itemNr).BStartIndex
                BStopIndex = Grafik.Grafiklista(Bild)(itemNr).BStopIndex
                BSigIndex = Grafik.Grafiklista(Bild)(itemNr).AIndexVolume

                If BStartIndex > 0 Then
                    ' With AutoStart the start signal is not shown. AutoStart is also stored in
                    ' Always, which changes which B index CreateColumn5Text searches.
                    If Grafik.Grafiklista(Bild)(itemNr).AutoStart = False Then
                        Info.Text(2) = "B(" & Str(Grafik.Grafiklista(Bild)(itemNr).BStartIndex) & ")"
                    End If
                End If
                If BStopIndex > 0 Then
                    Info.Text(2) += "  B(" & Str(Grafik.Grafiklista(Bild)(itemNr).BStopIndex) & ")"
                End If
                ' The A index that sets the volume is appended to the signal text and saved in
                ' AIndexVolume for the A lookup in CreateColumn5Text.
                If BSigIndex > 0 Then
                    Info.Text(2) += " A(" & Str(Grafik.Grafiklista(Bild)(itemNr).AIndexVolume) & ")"
                End If
                TempText = IO.Path.GetFileName(Grafik.Grafiklista(Bild)(itemNr).SoundPathAndFileName)
                Info.Text(3) = TempText
                Info.Always = Grafik.Grafiklista(Bild)(itemNr).AutoStart

                Info.BStartIndex = BStartIndex
                Info.BStopIndex = BStopIndex
                Info.AIndexVolume = BSigIndex

                Info.Text(5) = ""
                CreateColumn5Text(Info)
            Case "bildvinkel"
                ' "Grafik Bildvinkel (picturerotate)"
                Info.Grafiktyp = "Grafik" & Str(Grafik.Grafiklista(Bild)(itemNr).tag) & " Bildvinkel"
                Info.SigTyp = Grafik.Grafiklista(Bild)(itemNr).sigtyp
                Info.SigNummer = Grafik.Grafiklista(Bild)(itemNr).sigNummer
                Info.Text(1) = Info.Grafiktyp
                Info.Text(2) = SigTypText(Info.SigTyp) + Str(Info.SigNummer) + ")"
                Info.Text(5) = ""
                CreateColumn5Text(Info)
            Case Else
                ' Unknown types return Nothing, and the caller adds no row for them.
                Info = Nothing
        End Select


        Return Info

    End Function

    ' Double click --> open Gadget setup
    Private Sub DataGridView1_CellContentDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' Reads the text of whichever cell was double-clicked and runs the checks below one after
        ' another. Each keyword that matches opens its editor as a modal dialog. The keywords come
        ' from the type texts written in column 0.
        Dim Rad, Bild, KnappIndex, GrafikIndex As Integer
        Dim TempText As String

        Bild = 0
        GrafikIndex = 0
        KnappIndex = 0
        Rad = e.RowIndex + 1
        TempText = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

        ' Knapp
        If InStr(TempText.ToLower, "knapp") > 0 Then
            ' The number taken from the cell text is used as the button index for the button
            ' editor.
            KnappIndex = BasicMethod.GetNumericInt(TempText)
            ' Open knapp-setup
            Dim KnappSetup As KnappSetFormulär
            KnappSetup = New KnappSetFormulär(KnappIndex, 0)
            KnappSetup.ShowDialog()
        End If
        ' BinärRuta
        If InStr(TempText.ToLower, "binärruta") > 0 Then
            ' "Grafik n BinRuta" rows do not contain "binärruta", so they reach only the grafik
            ' branch below.
            KnappIndex = BasicMethod.GetNumericInt(TempText)
            ' Open binärruta-setup
            Dim BinarRutaSetup As BinärRutaSetFormulär
            BinarRutaSetup = New BinärRutaSetFormulär(KnappIndex, 0)
            BinarRutaSetup.ShowDialog()
        End If
        ' Grafik
        If InStr(TempText.ToLower, "grafik") > 0 Then
            GrafikIndex = BasicMethod.GetNumericInt(TempText)
            ' Get page number from next column
            TempText = Mid(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value.ToString, 1, 3)
            If IsNumeric(TempText) Then
                Bild = CInt(TempText)
            End If
            ' When the text is not numeric, Bild stays 0 and no editor opens.
            If Bild > 0 Then
                ' open the Grafik-object setup 
                GrafikListaFormulär.ObjectTag = GrafikIndex
                GrafikListaFormulär.OpenGrafikObjectForm(GrafikIndex, Bild)
            End If
        End If

        ' BinLarm setup open when clicking on any binärlarm row
        If InStr(TempText.ToLower, "binärlarm") > 0 Then

            ' Any binary-alarm row opens the general binary-alarm setup; the alarm number is not
            ' passed on.
            Dim Larms As BinLarmSetupFormulär
            Larms = New BinLarmSetupFormulär
            Larms.ShowDialog()
        End If

        ' LarmInst open when clicking on Nytt Binärsignal Larm row
        If InStr(TempText.ToLower, "binärsignal") > 0 Then

            ' This matches the "Nytt Larm Binärsignal" row added by CreateDataGridViewInfo.
            LarmInstForm.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Sets a column-specific tooltip on the cell under the mouse. The header row, index -1, is
    ''' skipped. Column 7 gets an empty text.
    ''' </summary>
    Private Sub DataGridView1_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        Dim txt As String = ""
        Dim col As Integer

        If e.RowIndex >= 0 Then
            col = e.ColumnIndex
            ' This control-level tooltip is set again on every cell entry; the cell's ToolTipText
            ' below then supplies the column text.
            ToolTip1.SetToolTip(Me.DataGridView1, "Skriv in numret på ett B-värde")


            If col = 0 Then
                txt = "Objekt som använder signalerna. För grafik visas radnumret i grafiklistan. Dubbeklicka för att öppna editeringsfönster."
            End If

            If col = 1 Then
                txt = "Nummer och namn på bildsidan där objektet används"
            End If

            If col = 2 Then
                txt = "Uppdateringshastighet ggr/Sekund"
            End If

            If col = 3 Then
                txt = "Signaler som används av objektet"
            End If

            If col = 4 Or col = 5 Then
                txt = "Text som tillhör objektet"
            End If
            If col = 6 Then
                txt = "Rader i blocklistan som använder signalerna"
            End If

            DataGridView1.Rows(e.RowIndex).Cells(col).ToolTipText = txt
        End If

    End Sub

    ''' <summary>
    ''' The designer makes the form borderless with no control box, so dragging its background is
    ''' how it is moved. The drag moves BlockForm.MyPanel, not the form itself.
    ''' </summary>
    Private Sub BlockABUsageFormulär_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        ' The start point is the mouse position plus the form's location, and MouseMove subtracts
        ' it from later mouse positions.
        MouseStartPoint = e.Location + Me.Location

        Moving = True
    End Sub


    Private Sub BlockABUsageFormulär_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim CurrentPos As Point = e.Location + Me.Location
        Dim x, y As Integer

        ' The panel moves only while a drag is active and the panel exists. Each move adds the
        ' difference between the mouse position and the stored start point to the panel's Top and
        ' Left.
        If Moving Then
            x = (e.X - MouseStartPoint.X)
            y = (e.Y - MouseStartPoint.Y)
            If Not IsNothing(BlockForm.MyPanel) Then
                BlockForm.MyPanel.Top = BlockForm.MyPanel.Top + e.Y - MouseStartPoint.Y
                BlockForm.MyPanel.Left = BlockForm.MyPanel.Left + e.X - MouseStartPoint.X
            End If
        End If
    End Sub


    Private Sub BlockABUsageFormulär_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' This ends the drag, so later mouse moves no longer shift the panel.
        Moving = False
    End Sub


    'Exit the Window
    Private Sub CloseButton_Click(sender As System.Object, e As System.EventArgs) Handles CloseButton.Click
        ' Closes the form, disposes every control on BlockForm.MyPanel and then the panel itself,
        ' and clears BlockForm's reference to this window.
        Dim MyControlObject As Control
        ' Close the AB info window
        Me.Close()
        For Each MyControlObject In BlockForm.MyPanel.Controls
            MyControlObject.Dispose()
        Next
        BlockForm.MyABInfoForm = Nothing
        BlockForm.MyPanel.Dispose()
    End Sub

    ''' <summary>
    ''' Fills Text(5) with the block-list lines that use the object's signals. Each lookup is chosen
    ''' by SigTyp: 6 A, 5 B start or signal, B stop, A volume, 1 Bör, 2 Är, 3 Ut, 4 Last. The
    ''' results are joined with trailing spaces, so lines {"12","40"} give "12 40 ".
    ''' </summary>
    Private Sub CreateColumn5Text(ByRef MyGrafikInfoObject As ClassGrafikInfoStrings)
        Dim Str() As String = Nothing
        Dim HoldString As String = ""
        Dim StrLenght As Integer = 0
        Dim i, ii, j, k, l, m, n, o As Integer

        ' Find all blocklist nr for the A_signals
        If MyGrafikInfoObject.SigTyp = 6 Then
            ' SigTyp is a string compared with a number under Option Strict Off.
            Str = BlockLista.FindAValueInBlockList(MyGrafikInfoObject.SigNummer)
        End If

        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For j = 0 To StrLenght
                HoldString = HoldString & Str(j) & " "
            Next j
            ' This first block assigns rather than appends. Every later block appends, which is
            ' why callers set Text(5) to "" before calling.
            MyGrafikInfoObject.Text(5) = HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If


        ' Now find all the used B_signals
        If MyGrafikInfoObject.SigTyp = 5 Then
            ' For an animation, or a sound without autostart, the start index is searched, and
            ' only when it is positive. Every other binary item has its SigNummer searched.
            If (InStr(MyGrafikInfoObject.Grafiktyp.ToLower, "animering")) > 0 Or
                (InStr(MyGrafikInfoObject.Grafiktyp.ToLower, "ljud") > 0) Then

                If MyGrafikInfoObject.BStartIndex > 0 And
                    Not (InStr(MyGrafikInfoObject.Grafiktyp.ToLower, "ljud") > 0 And MyGrafikInfoObject.Always) Then
                    Str = BlockLista.FindBValueInBlockList(MyGrafikInfoObject.BStartIndex)
                End If
            Else
                Str = BlockLista.FindBValueInBlockList(MyGrafikInfoObject.SigNummer)
            End If

        End If

        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For i = 0 To StrLenght
                HoldString = HoldString & Str(i) & " "
            Next i
            MyGrafikInfoObject.Text(5) = MyGrafikInfoObject.Text(5) & HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If

        ' Find all blocklist nr for the B stop signal
        If MyGrafikInfoObject.SigTyp = 5 Then
            ' The stop index is searched for animations and sounds, and only when the stop
            ' index is positive.
            If (InStr(MyGrafikInfoObject.Grafiktyp.ToLower, "animering")) > 0 Or
                (InStr(MyGrafikInfoObject.Grafiktyp.ToLower, "ljud") > 0) Then
                If MyGrafikInfoObject.BStopIndex > 0 Then
                    Str = BlockLista.FindBValueInBlockList(MyGrafikInfoObject.BStopIndex)
                End If
            End If
        End If
        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For k = 0 To StrLenght
                HoldString = HoldString & Str(k) & " "
            Next k
            MyGrafikInfoObject.Text(5) = MyGrafikInfoObject.Text(5) & HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If

        ' Find all blocklist _A for the used A_signals
        If MyGrafikInfoObject.SigTyp = 5 Then
            ' AndAlso skips the A lookup for a sound with no volume index.
            If (InStr(MyGrafikInfoObject.Grafiktyp.ToLower, "ljud") <> 0 AndAlso MyGrafikInfoObject.AIndexVolume > 0) Then
                Str = BlockLista.FindAValueInBlockList(MyGrafikInfoObject.AIndexVolume)
            End If
        End If
        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For l = 0 To StrLenght
                HoldString = HoldString & Str(l) & " "
            Next l
            MyGrafikInfoObject.Text(5) = MyGrafikInfoObject.Text(5) & HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If


        ' Find all BörValues
        If MyGrafikInfoObject.SigTyp = 1 Then
            Str = BlockLista.FindBörValueInBlockList(MyGrafikInfoObject.SigNummer)
        End If

        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For m = 0 To StrLenght
                HoldString = HoldString & Str(m) & " "
            Next m
            MyGrafikInfoObject.Text(5) = MyGrafikInfoObject.Text(5) & HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If

        ' Find all Ärvalues
        If MyGrafikInfoObject.SigTyp = 2 Then
            Str = BlockLista.FindÄrValueInBlockList(MyGrafikInfoObject.SigNummer)
        End If


        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For n = 0 To StrLenght
                HoldString = HoldString & Str(n) & " "
            Next n
            MyGrafikInfoObject.Text(5) = MyGrafikInfoObject.Text(5) & HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If

        ' Find all UtValues
        If MyGrafikInfoObject.SigTyp = 3 Then
            Str = BlockLista.FindUtValueInBlockList(MyGrafikInfoObject.SigNummer)
        End If

        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For ii = 0 To StrLenght
                HoldString = HoldString & Str(ii) & " "
            Next ii
            MyGrafikInfoObject.Text(5) = MyGrafikInfoObject.Text(5) & HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If

        ' Find all Belvalues
        If MyGrafikInfoObject.SigTyp = 4 Then
            Str = BlockLista.FindBelValueInBlockList(MyGrafikInfoObject.SigNummer)

        End If

        If Str IsNot Nothing Then
            ' Join the array
            StrLenght = Str.GetUpperBound(0)
            For o = 0 To StrLenght
                HoldString = HoldString & Str(o) & " "
            Next o
            MyGrafikInfoObject.Text(5) = MyGrafikInfoObject.Text(5) & HoldString
            StrLenght = 0
            Str = Nothing
            HoldString = ""
        End If
    End Sub

    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' Nothing is printed when the printer dialog is cancelled.
        If SetupThePrinting() Then
            MyPrintDocument.Print()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SetupThePrinting() Then
            ' A new preview dialog is built each time at 800 by 700 and shows the same document as
            ' printing does.
            MyPrintDocument.DefaultPageSettings.Landscape = True
            Dim PreviewDialog As New PrintPreviewDialog()
            PreviewDialog.Document = MyPrintDocument
            With PreviewDialog
                .Width = 800
                .Height = 700
                .ShowDialog()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Shows the printer dialog and returns False if the user cancels. Otherwise it copies the
    ''' chosen printer and page settings into MyPrintDocument, with 40-hundredths-of-an-inch margins
    ''' in landscape. It then creates a new grid printer whose title holds the configuration file
    ''' name and the current time, so each print or preview starts from the first page.
    ''' </summary>
    Private Function SetupThePrinting() As Boolean

        Dim MyPrintDialog As PrintDialog = New PrintDialog()
        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = False
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        If Not (MyPrintDialog.ShowDialog() = DialogResult.OK) Then
            Return False
        End If

        '
        ' Set the Document properties.
        '
        MyPrintDocument.DocumentName = "Customers Report"
        ' The page settings are taken from the chosen printer before the margins and orientation
        ' below override them.
        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        MyPrintDocument.DefaultPageSettings.Margins = New Printing.Margins(40, 40, 40, 40)
        MyPrintDocument.DefaultPageSettings.Landscape = True

        Dim TimeString As String
        Dim Runtime As DateTime = Now

        TimeString = String.Format("{0000}", Runtime.Year) + "-" +
                        String.Format("{00:00}", Runtime.Month) + "-" +
                        String.Format("{00:00}", Runtime.Day) + " " +
                        String.Format("{00:00}", Runtime.Hour) + ":" +
                        String.Format("{00:00}", Runtime.Minute)

        '
        ' Prepares the DataGridView control
        '
        MyDataGridViewPrinter = New ClassDataGridViewPrinter(
            DataGridView1, MyPrintDocument, True, True, "Lista med information om grafikobjekt mm. Konfigureringsfil " + KonfigFileMethods.ConfigFilename + "  " + TimeString,
            New Font("Tahoma", 12, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True, False, 0)

        Return True
    End Function
    ''' <summary>
    ''' The framework calls this once per page. DrawDataGridView draws the next page and returns
    ''' True while rows remain, and HasMorePages then asks for another call.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        Dim bMorePagesToPrint As Boolean

        bMorePagesToPrint = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)
        If (bMorePagesToPrint = True) Then e.HasMorePages = True
    End Sub

    ''' <summary>
    ''' Strings for one grid row. Text(1) is the type label, Text(2) the signals, Text(3) and
    ''' Text(4) the texts shown in columns 4 and 5, and Text(5) the block-list lines. SigTyp and
    ''' SigNummer are kept as strings.
    ''' </summary>
    Public Class ClassGrafikInfoStrings
        Public Grafiktyp As String
        Public SigTyp As String
        Public SigNummer As String
        Public Tag As Integer
        Public BStartIndex As Integer
        Public BStopIndex As Integer
        Public Always As Boolean
        Public AIndexVolume As Integer
        Public UpdRate As String
        Public Text() As String
        Public Color1 As Color
        Public Color2 As Color
        ' Constructor
        Public Sub New()
            ' ReDim Text(5) creates indexes 0 to 5. Only 1 to 5 are used and initialised, so
            ' Text(0) is left as Nothing.
            ReDim Text(5)

            Grafiktyp = ""
            BStartIndex = 0
            BStopIndex = 0
            Always = False
            AIndexVolume = 0
            UpdRate = ""

            Dim i As Integer
            For i = 1 To 5
                Text(i) = ""
            Next

            ' Under Option Strict Off, assigning 0 to these string fields stores "0".
            SigTyp = 0
            SigNummer = 0
            Tag = 0
            ' Nothing gives the default Color, which CreateDataGridViewInfo treats as no colour,
            ' so those cells keep their normal background.
            Color1 = Nothing
            Color2 = Nothing
        End Sub
    End Class
End Class
