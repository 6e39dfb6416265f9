Public Class TidForm

    ''' <summary>
    ''' Working copy of the update rates that every edit handler writes into. Only OKButton_Click
    ''' and SaveButton_Click pass it to Tider.SetNewUpdateRates; AvbrytButton_Click closes without
    ''' that call.
    ''' </summary>
    Dim TiderTemp As ClassTider

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' The order of the three calls matters. Tider is refreshed first, then cloned into TiderTemp,
    ''' and only then are the grids built. InitDataGridView ends in ShowUpdateRates, which reads
    ''' TiderTemp, and TiderTemp is Nothing until CreateTiderTemp has run.
    ''' </summary>
    Private Sub Tid_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ta reda på hur ofta värden uppdateras från reglercentralen och spara värdet i arrayen
        RegModul.Tider.GetActualUpdateRates() 'denna borde injiceras när formuläret laddas och inte efter som det tar mycket tid, 
        '(men ingen idé att få upp formuläret och inte visa de aktuella uppdateringstiderna i formuläret)

        ' Kopiera tiderfilen som finns i ClassTider till tiderfilen som finns i tidsformuläret (TidForm)
        ' Dessa kan sedan jämföras och om de är olika uppmärksammas användaren
        ' om den aktuella tidsfilen måste sparas då testfilen ej är sparad.

        CreateTiderTemp()

        ' Must come after CreateTiderTemp, because the grids are filled from TiderTemp at the end
        ' of this call.
        InitDataGridView()

    End Sub

    ''' <summary>
    ''' Closes without calling SetNewUpdateRates, so edits held in TiderTemp are never handed to
    ''' Tider.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        'Avbryt utan att spara
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds four one-row grids with the same layout. Column 0 holds a text label, and columns
    ''' 1..N hold one rate per numbered item, with N = 8, 14, 8 and 10. The same index i is used for
    ''' the header text, the cell and the TiderTemp array slot, both in ShowUpdateRates and in the
    ''' CellEndEdit handlers.
    ''' </summary>
    Public Sub InitDataGridView()
        ' Inställningar i tabellen genom att skriva kod
        ' En rad i taget
        ' Skapa och initiera det grafiska tidskontrolläment

        'Initiera och definiera kolumntexterna och andra egenskaper
        'Detta ser olika ut om man vill ha text i cellerna eller bara värden.
        'Dessa uppdaterar texten/värden i gridderna för att visa/ändra alla tider samtidigt.

        'GRID1
        ' Nine columns: index 0 is the label column and indexes 1-8 are the regulators. The loop
        ' below starts at 1, so the label column keeps the default alignment.
        DataGridView1.ColumnCount = 9          ' Sätt antalet kolumner 
        DataGridView1.AllowUserToAddRows = False  ' Under Mono the new row for adding keeps no values
        DataGridView1.RowCount = 1             ' Behövs en rad för texten och en rad för värden
        ' Fill spreads the columns over the grid width. Column 0 is later switched to AllCells, so
        ' it sizes to its text and columns 1-8 share the rest.
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        For I = 1 To 8
            DataGridView1.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font(DataGridView1.ColumnHeadersDefaultCellStyle.Font, FontStyle.Bold)
        Next
        ' Sizes the grid to show exactly its one row under the header, since the designer turns
        ' scrollbars off. For example, a row height of 22 and a header height of 23 give 22 * 1 +
        ' 23 + 3 = 48 pixels.
        DataGridView1.Height = (DataGridView1.Rows(0).Height * DataGridView1.Rows.Count) + DataGridView1.ColumnHeadersHeight + 3
        ' The label sits in column 0, which the CellEndEdit handler never parses because it only
        ' accepts Column > 0.
        DataGridView1.Rows.Item(0).Cells(0).Value = "Regulator reglering"

        'namngir kolumnerna
        DataGridView1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView1.Columns(0).HeaderText = "Regulatornummer"

        ' Header text equals the column index, so the column headed "3" shows and edits
        ' RegulatorRegleringUpdateRate(3).
        DataGridView1.Columns(1).HeaderText = "1"
        DataGridView1.Columns(2).HeaderText = "2"
        DataGridView1.Columns(3).HeaderText = "3"
        DataGridView1.Columns(4).HeaderText = "4"
        DataGridView1.Columns(5).HeaderText = "5"
        DataGridView1.Columns(6).HeaderText = "6"
        DataGridView1.Columns(7).HeaderText = "7"
        DataGridView1.Columns(8).HeaderText = "8"

        'GRID2
        ' Fifteen columns: index 0 is the label and indexes 1-14 are the pictures, matching the 1
        ' To 14 loops in ShowUpdateRates and DataGridView2_CellEndEdit.
        DataGridView2.ColumnCount = 15          ' Sätt antalet kolumner 
        DataGridView2.AllowUserToAddRows = False  ' Under Mono the new row for adding keeps no values
        DataGridView2.RowCount = 1             ' Behövs en rad för texten och en rad för värden
        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        For I = 1 To 14
            DataGridView2.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView2.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView2.ColumnHeadersDefaultCellStyle.Font = New Font(DataGridView2.ColumnHeadersDefaultCellStyle.Font, FontStyle.Bold)
        Next
        ' Same height rule as grid 1: one row, plus the header, plus 3 pixels.
        DataGridView2.Height = (DataGridView2.Rows(0).Height * DataGridView2.Rows.Count) + DataGridView2.ColumnHeadersHeight + 3
        DataGridView2.Rows.Item(0).Cells(0).Value = "Grafikobjekt"

        'namngir kolumnerna
        DataGridView2.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView2.Columns(0).HeaderText = "Bild Nummer"

        DataGridView2.Columns(1).HeaderText = "1"
        DataGridView2.Columns(2).HeaderText = "2"
        DataGridView2.Columns(3).HeaderText = "3"
        DataGridView2.Columns(4).HeaderText = "4"
        DataGridView2.Columns(5).HeaderText = "5"
        DataGridView2.Columns(6).HeaderText = "6"
        DataGridView2.Columns(7).HeaderText = "7"
        DataGridView2.Columns(8).HeaderText = "8"
        DataGridView2.Columns(9).HeaderText = "9"
        DataGridView2.Columns(10).HeaderText = "10"
        DataGridView2.Columns(11).HeaderText = "11"
        DataGridView2.Columns(12).HeaderText = "12"
        DataGridView2.Columns(13).HeaderText = "13"
        DataGridView2.Columns(14).HeaderText = "14"

        'GRID3
        ' Nine columns: index 0 is the label and indexes 1-8 map to RegulatorBildUpdateRate(1..8).
        DataGridView3.ColumnCount = 9          ' Sätt antalet kolumner 
        DataGridView3.AllowUserToAddRows = False  ' Under Mono the new row for adding keeps no values
        DataGridView3.RowCount = 1             ' Behövs en rad
        DataGridView3.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        For I = 1 To 8
            DataGridView3.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView3.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView3.ColumnHeadersDefaultCellStyle.Font = New Font(DataGridView3.ColumnHeadersDefaultCellStyle.Font, FontStyle.Bold)
        Next
        DataGridView3.Height = (DataGridView3.Rows(0).Height * DataGridView3.Rows.Count) + DataGridView3.ColumnHeadersHeight + 3
        DataGridView3.Rows.Item(0).Cells(0).Value = "Regulator Bilduppdatering"

        'namngir kolumnerna
        DataGridView3.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView3.Columns(0).HeaderText = "Bild Nummer"

        DataGridView3.Columns(1).HeaderText = "1"
        DataGridView3.Columns(2).HeaderText = "2"
        DataGridView3.Columns(3).HeaderText = "3"
        DataGridView3.Columns(4).HeaderText = "4"
        DataGridView3.Columns(5).HeaderText = "5"
        DataGridView3.Columns(6).HeaderText = "6"
        DataGridView3.Columns(7).HeaderText = "7"
        DataGridView3.Columns(8).HeaderText = "8"

        'GRID4
        ' Eleven columns: index 0 is the label and indexes 1-10 map to LastUpdateRate(1..10).
        DataGridView4.ColumnCount = 11          ' Sätt antalet kolumner 
        DataGridView4.AllowUserToAddRows = False  ' Under Mono the new row for adding keeps no values
        DataGridView4.RowCount = 1             ' Behövs en rad
        DataGridView4.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        For I = 1 To 10
            DataGridView4.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView4.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView4.ColumnHeadersDefaultCellStyle.Font = New Font(DataGridView4.ColumnHeadersDefaultCellStyle.Font, FontStyle.Bold)
        Next
        DataGridView4.Height = (DataGridView4.Rows(0).Height * DataGridView4.Rows.Count) + DataGridView4.ColumnHeadersHeight + 3
        DataGridView4.Rows.Item(0).Cells(0).Value = "Laster Uppdatering"

        'namngir kolumnerna
        DataGridView4.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        DataGridView4.Columns(0).HeaderText = "Lastnummer"

        DataGridView4.Columns(1).HeaderText = "1"
        DataGridView4.Columns(2).HeaderText = "2"
        DataGridView4.Columns(3).HeaderText = "3"
        DataGridView4.Columns(4).HeaderText = "4"
        DataGridView4.Columns(5).HeaderText = "5"
        DataGridView4.Columns(6).HeaderText = "6"
        DataGridView4.Columns(7).HeaderText = "7"
        DataGridView4.Columns(8).HeaderText = "8"
        DataGridView4.Columns(9).HeaderText = "9"
        DataGridView4.Columns(10).HeaderText = "10"

        ' Visa värdena i gridderna
        ShowUpdateRates()

        ' Visa knappen om variabeln är set.
        If Visa_Timers Then
            ' Visa_Timers is the same flag that CheckBox1_checkedChanged writes, so the box
            ' appears only when that flag was already set on entry.
            CheckBox1.Visible = True
        Else
            CheckBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Copies every rate from TiderTemp into the grids and text boxes, using array index i for cell
    ''' i. Array index 0 is never read here. Each CellEndEdit handler calls this afterwards, so a
    ''' rejected entry is overwritten by the value still stored in TiderTemp.
    ''' </summary>
    Public Sub ShowUpdateRates() 'denna behöver kallas när det sker en förändring av någon tid
        'Regul_Reglering
        For i = 1 To 8
            ' Column i of row 0 shows item i, so the columns run 1-8 and the label in column 0 is
            ' left untouched. The cells hold text, which takes whatever is typed, so the edit ends
            ' and the CellEndEdit check gets it (Mono's grid stays in edit mode on "abc" in a Single).
            DataGridView1.Rows(0).Cells(i).Value = CStr(TiderTemp.RegulatorRegleringUpdateRate(i))
        Next

        'grafikObjekt
        For i = 1 To 14
            DataGridView2.Rows(0).Cells(i).Value = CStr(TiderTemp.GrafikObjektUpdateRate(i))
        Next

        'regul_bilduppdatering
        For i = 1 To 8
            DataGridView3.Rows(0).Cells(i).Value = CStr(TiderTemp.RegulatorBildUpdateRate(i))

        Next

        'LastUpdateRate
        For i = 1 To 10
            DataGridView4.Rows(0).Cells(i).Value = CStr(TiderTemp.LastUpdateRate(i))
        Next

        'Last_Temp_AlarmLices_BilduppUdateRat - används ej i Regul3
        For i = 1 To 12
        Next

        ' CStr formats with the current culture, so 2.5 shows as "2,5" under a Swedish culture.
        ' Writing Text here can raise BlockListaTextBox_TextChanged, which parses the same value
        ' back into TiderTemp.
        BlockListaTextBox.Text = CStr(TiderTemp.BlockListaUpdateRate)

        ' As above: this may raise AlarmblinkTextBox_TextChanged, which stores the displayed value
        ' again if it is greater than 0.
        AlarmblinkTextBox.Text = CStr(TiderTemp.AlarmBlinkUpdateRate)

    End Sub

    ''' <summary>
    ''' Must run before ShowUpdateRates is first called, since all displayed values are read from
    ''' TiderTemp.
    ''' </summary>
    Public Sub CreateTiderTemp()
        ' Rebuilds TiderTemp from the module-level Tider through
        ' BasicMethod.CloneViaSerialization.
        TiderTemp = BasicMethod.CloneViaSerialization(Tider) 'Kopiera ClassTider till TiderTemp
    End Sub

    ''' <summary>
    ''' Applies the edited rates to Tider, then runs the performance-value copy, then closes.
    ''' CopyStaticPerformanceValuesToAValues is only reached after Tider has received TiderTemp.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Spara tiderna som är satta
        Tider.SetNewUpdateRates(TiderTemp)

        BasicMethod.CopyStaticPerformanceValuesToAValues()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Rates are applied to Tider before the file dialog opens. Cancelling the dialog therefore
    ''' still leaves the edited values in Tider, and the form stays open in both cases.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim KfgFN As String
        ' A new dialog is created on each click, and the file name is taken from it only when the
        ' result is OK.
        Dim KfgSFD As New SaveFileDialog

        Tider.SetNewUpdateRates(TiderTemp)
        ' Only one filter entry is offered, for files with the KFG extension.
        KfgSFD.Filter = "Konfigureringsfiler (*.KFG)|*.KFG"
        KfgSFD.FilterIndex = 2
        KfgSFD.RestoreDirectory = True
        ' The dialog starts in the program's data folder. RestoreDirectory puts the process's
        ' current directory back after the dialog closes.
        KfgSFD.InitialDirectory = BasicInfo.ProgramDatafolder
        If KfgSFD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            KfgFN = KfgSFD.FileName
            ' The chosen path is stored in ConfigFilenameAndPath before SaveConfigFile writes to
            ' the same path.
            KonfigFileMethods.ConfigFilenameAndPath = KfgFN
            KonfigFileMethods.SaveConfigFile(KfgFN)
        End If
        KfgSFD.Dispose()

    End Sub

    ''' <summary>
    ''' Visa_Timers is the flag that InitDataGridView reads to decide whether CheckBox1 is shown.
    ''' </summary>
    Private Sub CheckBox1_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            Visa_Timers = True
        Else
            Visa_Timers = False
        End If
    End Sub

    ''' <summary>
    ''' Validates one edited cell and stores it in TiderTemp, then redraws all grids from TiderTemp.
    ''' For example, typing "0" or "abc" in column 3 beeps and leaves
    ''' RegulatorRegleringUpdateRate(3) unchanged, and the redraw puts the old value back in the
    ''' cell. Typing "2,5" is passed through ConvertToCorrectDecimalSeparator first, then parsed
    ''' with CSng.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        'Kolla om det är 1-8 celler
        Dim ValueString As String
        Dim Column As Int32
        Dim Row As Int32

        Column = e.ColumnIndex
        Row = e.RowIndex

        'Kontrollera att datan är OK genom sträng-konvertering.
        ValueString = BasicMethod.ConvertToCorrectDecimalSeparator(DataGridView1.Rows.Item(Row).Cells(Column).Value)

        ' The grid has a single row, so only row 0 is a real case.
        Select Case Row
            Case 0 'Regulator Reglering
                ' Column 0 is the label column and is never stored.
                If Column > 0 And Column <= 8 Then 'Kolumn 1-8 motsvarar regulatorerna 1-8
                    ' AndAlso ensures CSng runs only on text that IsNumeric accepted. Otherwise,
                    ' text such as "abc" would throw on conversion.
                    If IsNumeric(ValueString) AndAlso CSng(ValueString) > 0 Then ' kontrollen att det är ett riktigt Decimaltal och även > 0
                        TiderTemp.RegulatorRegleringUpdateRate(Column) = CSng(ValueString)
                        ' Visa på formuläret också de nya värdena.
                    Else
                        ' Rejected input only beeps. The cell still shows what was typed until
                        ' ShowUpdateRates below rewrites it.
                        Beep()
                    End If
                End If
            Case Else
                'Ingen uppdatering av klassen, men uppdatera visningen.

        End Select

        ' Visa värdena i gridderna
        ShowUpdateRates()

    End Sub

    ''' <summary>
    ''' Same validate, store and redraw flow as grid 1, writing GrafikObjektUpdateRate(Column) for
    ''' columns 1-14. A value of 0 or less, or non-numeric text, beeps, and the stored rate is shown
    ''' again.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        'Kolla om det är 1-14 celler
        Dim ValueString As String
        Dim Column As Int32
        Dim Row As Int32

        Column = e.ColumnIndex
        Row = e.RowIndex

        'Kontrollera att datan är OK genom sträng-konvertering.
        ValueString = BasicMethod.ConvertToCorrectDecimalSeparator(DataGridView2.Rows.Item(Row).Cells(Column).Value)

        Select Case Row
            Case 0 'Grafikobjekt
                ' Columns 1-14 map to GrafikObjektUpdateRate(1..14).
                If Column > 0 And Column <= 14 Then 'Kolumn 1-14 motsvarar bilderna 1-14
                    If IsNumeric(ValueString) AndAlso CSng(ValueString) > 0 Then ' kontrollen att det är ett riktigt Decimaltal och även > 0
                        TiderTemp.GrafikObjektUpdateRate(Column) = CSng(ValueString)
                        ' Visa på formuläret också de nya värdena.
                    Else
                        Beep()
                    End If
                End If
            Case Else
                'Ingen uppdatering av klassen, men uppdatera visningen.

        End Select

        ' Visa värdena i gridderna
        ShowUpdateRates()

    End Sub

    ''' <summary>
    ''' Same flow as grid 1, but the accepted values go into RegulatorBildUpdateRate(Column). Values
    ''' that are not numeric or not above 0 beep and are redrawn from TiderTemp.
    ''' </summary>
    Private Sub DataGridView3_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellEndEdit
        'Kolla om det är 1-8 celler
        Dim ValueString As String
        Dim Column As Int32
        Dim Row As Int32

        Column = e.ColumnIndex
        Row = e.RowIndex

        'Kontrollera att datan är OK genom sträng-konvertering.
        ValueString = BasicMethod.ConvertToCorrectDecimalSeparator(DataGridView3.Rows.Item(Row).Cells(Column).Value)

        Select Case Row
            Case 0 'Regulator Bilduppdatering
                If Column > 0 And Column <= 10 Then
                    If IsNumeric(ValueString) AndAlso CSng(ValueString) > 0 Then ' kontrollen att det är ett riktigt Decimaltal och även > 0
                        TiderTemp.RegulatorBildUpdateRate(Column) = CSng(ValueString)
                        ' Visa på formuläret också de nya värdena.
                    Else
                        Beep()
                    End If
                End If
            Case Else
                'Ingen uppdatering av klassen, men uppdatera visningen.

        End Select

        ' Visa värdena i gridderna
        ShowUpdateRates()

    End Sub

    ''' <summary>
    ''' Same flow as grid 1, writing LastUpdateRate(Column) for columns 1-10. Invalid input beeps
    ''' and is then replaced by the stored rate.
    ''' </summary>
    Private Sub DataGridView4_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellEndEdit
        'Kolla om det är 1-10 celler
        Dim ValueString As String
        Dim Column As Int32
        Dim Row As Int32

        Column = e.ColumnIndex
        Row = e.RowIndex

        'Kontrollera att datan är OK genom sträng-konvertering.
        ValueString = BasicMethod.ConvertToCorrectDecimalSeparator(DataGridView4.Rows.Item(Row).Cells(Column).Value)

        Select Case Row
            Case 0 'Laster Uppdatering
                If Column > 0 And Column <= 10 Then 'Kolumn 1-10 motsvarar lasterna 1-10
                    ' A value such as "-1" passes IsNumeric but fails the > 0 test, so it beeps
                    ' and is not stored.
                    If IsNumeric(ValueString) AndAlso CSng(ValueString) > 0 Then ' kontrollen att det är ett riktigt Decimaltal och även > 0
                        TiderTemp.LastUpdateRate(Column) = CSng(ValueString)
                        ' Visa på formuläret också de nya värdena.
                    Else
                        Beep()
                    End If
                End If
            Case Else
                'Ingen uppdatering av klassen, men uppdatera visningen.

        End Select

        ' Visa värdena i gridderna
        ShowUpdateRates()

    End Sub

    ''' <summary>
    ''' Runs on every keystroke. Typing "12" first stores 1, then 12. Text that is empty,
    ''' non-numeric, zero or negative leaves TiderTemp.BlockListaUpdateRate at its last accepted
    ''' value, with no beep and no reset of the text.
    ''' </summary>
    Private Sub BlockListaTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockListaTextBox.TextChanged
        Dim BLtext As String
        Dim BL As Single

        BLtext = BlockListaTextBox.Text
        ' No ConvertToCorrectDecimalSeparator step here, unlike the grids. IsNumeric and CSng
        ' interpret the text with the current culture.
        If IsNumeric(BLtext) Then
            BL = CSng(BLtext)
            If BL > 0 Then TiderTemp.BlockListaUpdateRate = BL
        End If

    End Sub

    ''' <summary>
    ''' Same keystroke-by-keystroke rule as the block list box. Only numeric values greater than 0
    ''' reach TiderTemp.AlarmBlinkUpdateRate, and anything else keeps the previous value.
    ''' </summary>
    Private Sub AlarmblinkTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmblinkTextBox.TextChanged
        Dim ABtext As String
        Dim AB As Single

        ABtext = AlarmblinkTextBox.Text
        If IsNumeric(ABtext) Then
            AB = CSng(ABtext)
            If AB > 0 Then TiderTemp.AlarmBlinkUpdateRate = AB
        End If

    End Sub
End Class
