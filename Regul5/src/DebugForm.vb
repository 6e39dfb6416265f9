''' <summary>
''' Shows one grid row per configured block and fills each row's fixed text once at load, then
''' rewrites only the value cells on each timer tick from the shared RegModul data. Static text is
''' built by CreateDebugRowStaticInfo into each block's DebugTextStatic array and copied into cells
''' 0–14. Live text goes through DebugTextDynamic into cells 3, 5, 7 and 9. The update flag, the
''' interval and the decimal count are kept in RegModul.BlockLista, so the form and its text boxes
''' stay in step through that shared state. Each sub-group gets a menu item that toggles a separate
''' form hosted in a movable, resizable panel on HuvudFormulär.
''' </summary>
Public Class DebugForm
    ''' <summary>
    ''' Relative print/display weights for the 15 grid columns; SetColumnWidths scales them to the
    ''' grid's client width, so only their ratios matter.
    ''' </summary>
    Private CWidths() As Single
    ''' <summary>
    ''' Rebuilt on every print or preview setup and read by the PrintPage handler, so it must exist
    ''' before MyPrintDocument prints.
    ''' </summary>
    Public MyDataGridViewPrinter As ClassDataGridViewPrinter
    ''' <summary>
    ''' Indexed by sub number starting at 1; slot 0 stays unused because AddSubMenuItemToMenuStrip
    ''' grows the array to the given index.
    ''' </summary>
    Private MenustripSubFolders() As ToolStripMenuItem
    Private DownPoint As Point
    ''' <summary>
    ''' Parallel to HuvudFormulär.DebugPanelSub: slot n holds the form hosted in panel n, and both
    ''' are created and disposed together.
    ''' </summary>
    Public DebugFormSub() As DebugFormulärSub

    Private Sub DebugForm_Click(sender As Object, e As EventArgs) Handles Me.Click
        ' Parent is the panel hosting this non-top-level form, so clicking the form raises the
        ' whole panel above its siblings.
        Parent.BringToFront()
    End Sub

    Private Sub DebugForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Fifteen entries, one per grid column (0 to 14); the weights below sum to 131.
        ReDim CWidths(14)

        CWidths(0) = 5.0
        CWidths(1) = 14.0
        CWidths(2) = 8.0
        CWidths(3) = 6.0
        CWidths(4) = 8.0
        CWidths(5) = 6.0
        CWidths(6) = 8.0
        CWidths(7) = 6.0
        CWidths(8) = 8.0
        CWidths(9) = 6.0
        CWidths(10) = 8.0
        CWidths(11) = 6.0
        CWidths(12) = 8.0
        CWidths(13) = 6.0
        CWidths(14) = 28.0


        '"setting up the Datagridview"
        Dim Block As Integer
        Dim Row As Integer

        ' Blocks are numbered from 1, so block n lives in grid row n - 1; the row must be added
        ' before its cells can be written.
        For Block = 1 To RegModul.BlockLista.NumberOfBlocks
            DataGridView1.Rows.Add()
            ' Fills the block's DebugTextStatic array, which the following lines copy into the
            ' non-value cells.
            CreateDebugRowStaticInfo(Block)
            DataGridView1.Rows(Block - 1).Cells(0).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(0) 'Rad
            DataGridView1.Rows(Block - 1).Cells(1).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(1) 'Block
            DataGridView1.Rows(Block - 1).Cells(2).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(2) 'Par1
            DataGridView1.Rows(Block - 1).Cells(4).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(4) 'Par2
            DataGridView1.Rows(Block - 1).Cells(6).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(6) 'Par3
            DataGridView1.Rows(Block - 1).Cells(8).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(8) 'Par4
            DataGridView1.Rows(Block - 1).Cells(13).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(13) 'Par5
            DataGridView1.Rows(Block - 1).Cells(10).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(10) 'Par6
            DataGridView1.Rows(Block - 1).Cells(11).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(11) 'Par7
            DataGridView1.Rows(Block - 1).Cells(12).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(12) 'Par8
            DataGridView1.Rows(Block - 1).Cells(14).Value = RegModul.BlockLista.Block(Block).DebugTextStatic(14) 'kommentar
            ' Only the row-number cell takes the block's row colour, leaving the other cells free
            ' for value and warning colours.
            DataGridView1.Rows(Block - 1).Cells(0).Style.BackColor = RegModul.BlockLista.Block(Block).RowColor
        Next

        ' Seting up the Timer according to settings
        DebugTimer.Interval = CInt(RegModul.BlockLista.DebugUpdateTime * 1000)
        ' Str puts a leading space before non-negative numbers (1 becomes " 1"); setting Text also
        ' fires UpdTextBox_TextChanged, which parses it back and reapplies the interval.
        UpdTextBox.Text = Str(RegModul.BlockLista.DebugUpdateTime)
        ' Assigning this text fires AntDecTextBox_TextChanged, which re-stores the same decimal
        ' count.
        AntDecTextBox.Text = Str(RegModul.BlockLista.DebugNmbrOfDec)

        ' Starts or stops the timer to match the stored update flag, so the form opens in the
        ' state last chosen.
        ShowUpdateStatus()


        ' Both arrays get upper bound NumberOfSubs, so valid sub indexes run 1 to NumberOfSubs and
        ' any previously opened sub panel references are dropped.
        ReDim HuvudFormulär.DebugPanelSub(RegModul.BlockLista.NumberOfSubs)
        ReDim DebugFormSub(RegModul.BlockLista.NumberOfSubs)
        '----- One menu item per sub list -----
        For Row = 1 To RegModul.BlockLista.NumberOfSubs
            ' Menu items are added in ascending order, which the ReDim Preserve in
            ' AddSubMenuItemToMenuStrip relies on to grow the array one slot at a time.
            AddSubMenuItemToMenuStrip(Row, RegModul.BlockListaSubs(Row).Name)
        Next

        ' Set the text of the longest headers - The column width sets automatically
        Label1.Text = "Uppdaterings" & vbCrLf & "tid [S]"
        ' The line breaks split the longest header texts over two lines so the labels keep their
        ' designer width.
        Label2.Text = "Antal" & vbCrLf & "Decimaler"
        Label3.Text = "Blocklista" & vbCrLf & "Uppdatering"

        ' Set ToolTips
        SetToolTips()


        ' Clears the default first-cell selection so no cell shows highlighted when the form
        ' appears.
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Filters window messages before normal processing so the user cannot close or drag the form
    ''' through its frame.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = &H112 Then   ' WM_SYSCOMMAND
            If m.WParam.ToInt32() = &HF060 Then     ' SC_CLOSE
                ' Swallowing the system close command means the window menu or Alt+F4 do nothing;
                ' CloseButton is the path that tears the form down.
                Return
            End If
        End If
        ' &HA1 is WM_NCLBUTTONDOWN and &H2 is HTCAPTION; dropping a left press on the caption
        ' keeps the form from being dragged inside its host panel.
        If m.Msg = &HA1 Then
            If m.WParam.ToInt32 = &H2 Then
                Return
            End If
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Index must be the next sub number in sequence; ReDim Preserve sizes the array to exactly
    ''' Index, so a later smaller index would truncate it.
    ''' </summary>
    Private Sub AddSubMenuItemToMenuStrip(ByVal Index As Integer, ByVal Name As String)
        ReDim Preserve MenustripSubFolders(Index)
        ' The leading ampersand makes the first letter of the sub name the item's keyboard
        ' mnemonic.
        MenustripSubFolders(Index) = New ToolStripMenuItem("&" & Name)
        ' The sub number travels in Tag as text; Str adds a leading space (3 becomes " 3"), which
        ' CInt in the click handler still parses.
        MenustripSubFolders(Index).Tag = Str(Index)
        MenustripSubFolders(Index).ForeColor = RegModul.BlockListaSubs(Index).DebugColor

        MenuStrip1.Items.Add(MenustripSubFolders(Index))
        AddHandler MenustripSubFolders(Index).Click, AddressOf MenustripSubFolders_Click
    End Sub

    ''' <summary>
    ''' Shared handler for every sub menu item; the item's Tag tells which sub list to toggle.
    ''' </summary>
    Private Sub MenustripSubFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MenuItem As ToolStripMenuItem
        Dim Index As Integer

        MenuItem = CType(sender, ToolStripMenuItem)
        Index = CInt(MenuItem.Tag)

        ShowDebugFormSub(Index)
    End Sub


    ''' <summary>
    ''' Builds the fixed text for one block into DebugTextStatic: index 0 the row number, 1 the
    ''' block type name, 14 the comment, and 2, 4, 6, 8, 10, 11, 12, 13 the texts for parameters 1
    ''' to 8.
    ''' </summary>
    Public Sub CreateDebugRowStaticInfo(ByVal Row As Integer)
        Dim Column As Integer
        Dim btyp As Integer
        Dim RowInfoStatic As String = ""
        Dim BlockName As String
        Dim entext As String
        Dim param_emp As String
        Dim Parameter As Integer
        Dim tmpString As String = ""

        ' Row 0 is not a block, because block numbering starts at 1.
        If Row = 0 Then
            Exit Sub
        End If

        Column = Row - 1

        btyp = RegModul.BlockLista.Block(Row).Btyp
        ' Writes the block's comment into the shared tBkommentar field as a side effect, so that
        ' field holds the last block processed when the load loop finishes.
        RegModul.BlockLista.tBkommentar = RegModul.BlockLista.Block(Row).Bkommentar
        BlockName = Trim(RegModul.BlockTyp(btyp).Namn)

        Dim first As String
        Dim parstart As String = CStr(0)
        Dim strpar As String = CStr(0)
        Dim i As Integer

        ' Each block type describes its eight parameters with fixed-width text fields: one
        ' character per parameter in ParameterTyp and Nollkoll, three characters per parameter in
        ' PreText and EndText.
        i = 1
        Do While i <= 8
            Parameter = CInt(Mid(RegModul.BlockTyp(btyp).ParameterTyp, i, 1))
            ' For parameter i the three-character slice starts at (i - 1) * 3 + 1; for i = 2 that
            ' is characters 4 to 6.
            entext = Mid(RegModul.BlockTyp(btyp).EndText, (i - 1) * 3 + 1, 3)
            ' Only the first character of each three-character slot is taken as the
            ' empty-parameter text.
            param_emp = Mid(RegModul.BlockTyp(btyp).ParamEmptyText, (i - 1) * 3 + 1, 1)
            first = Trim(Mid(RegModul.BlockTyp(btyp).PreText, (i - 1) * 3 + 1, 3)) + " "
            parstart = Mid(RegModul.BlockTyp(btyp).Nollkoll, i, 1)
            ' strpar is never reset inside the loop, so once any parameter's Nollkoll character is
            ' "1" it stays set for the remaining parameters, including the i = 5 check below.
            If parstart = "1" Then strpar = "1"

            ' Parameters 1 to 4 come from the integer fields and 5 to 8 from the floating-point
            ' fields.
            Select Case i
                Case 1
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).Ipar1))
                Case 2
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).Ipar2))
                Case 3
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).Ipar3))
                Case 4
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).Ipar4))
                Case 5
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).FPar1))
                Case 6
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).FPar2))
                Case 7
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).FPar3))
                Case 8
                    tmpString = Trim(Str(RegModul.BlockLista.Block(Row).FPar4))
            End Select

            ' Type 0 shows the empty text, types 1 and 2 show prefix, value and unit, and type 3
            ' shows a sub-group name.
            Select Case Parameter
                Case "0"                     'empty parameter
                    RowInfoStatic = param_emp
                Case "1"
                    RowInfoStatic = Trim(first + Trim(Str(tmpString)) + " " + entext)
                Case "2"
                    RowInfoStatic = Trim(first + Trim(Str(tmpString)) + " " + entext)
                Case "3"
                    ' For block types 51 and 52 a positive type-3 value is an index into
                    ' BlockListaSubs, so the sub's name is shown instead of the number.
                    If tmpString > 0 Then
                        If RegModul.BlockLista.Block(Row).Btyp = 51 Or RegModul.BlockLista.Block(Row).Btyp = 52 Then
                            RowInfoStatic = RegModul.BlockListaSubs(CInt(tmpString)).Name
                        End If
                    Else
                        RowInfoStatic = "?????"
                    End If

            End Select

            ' With strpar set and Ipar2 equal to 0, parameter 5 shows only the raw FPar1 number
            ' without prefix or unit text.
            If i = 5 And strpar = "1" And RegModul.BlockLista.Block(Row).Ipar2 = 0 Then
                RowInfoStatic = Str(RegModul.BlockLista.Block(Row).FPar1)

            End If

            ' Maps parameter number to DebugTextStatic slot: 1→2, 2→4, 3→6, 4→8, then 5→10, 6→11,
            ' 7→12, 8→13, leaving slots 3, 5, 7 and 9 for live values.
            Select Case i
                Case 1
                    RegModul.BlockLista.Block(Row).DebugTextStatic(2) = RowInfoStatic
                Case 2
                    RegModul.BlockLista.Block(Row).DebugTextStatic(4) = RowInfoStatic
                Case 3
                    RegModul.BlockLista.Block(Row).DebugTextStatic(6) = RowInfoStatic
                Case 4
                    RegModul.BlockLista.Block(Row).DebugTextStatic(8) = RowInfoStatic
                Case 5
                    RegModul.BlockLista.Block(Row).DebugTextStatic(10) = RowInfoStatic
                Case 6
                    RegModul.BlockLista.Block(Row).DebugTextStatic(11) = RowInfoStatic
                Case 7
                    RegModul.BlockLista.Block(Row).DebugTextStatic(12) = RowInfoStatic
                Case 8
                    RegModul.BlockLista.Block(Row).DebugTextStatic(13) = RowInfoStatic

            End Select

            i = i + 1
        Loop

        RegModul.BlockLista.Block(Row).DebugTextStatic(0) = Str(Row)
        RegModul.BlockLista.Block(Row).DebugTextStatic(1) = BlockName
        ' Quotes are stripped from the stored comment before it is shown.
        RegModul.BlockLista.Block(Row).DebugTextStatic(14) = RegModul.BasicMethod.RemoveQuotes(RegModul.BlockLista.Block(Row).Bkommentar)

    End Sub

    ''' <summary>
    ''' Scales each weight in CWidths by the grid's client width; with a client width of 1096,
    ''' column 0 gets 5 / 131 * 1095 ≈ 41.8, which CInt rounds to 42.
    ''' </summary>
    Public Sub SetColumnWidths()
        Dim Column As Integer
        Dim i As Integer
        Dim wid As Single
        Dim totwid As Single
        Dim Column_Count As Integer

        Column_Count = UBound(CWidths)

        totwid = 0.0

        For Column = 0 To Column_Count
            totwid = totwid + CWidths(Column)
        Next

        i = Me.ClientRectangle.Width

        For Column = 0 To Column_Count
            ' Subtracting 1 from the width keeps the summed column widths from overflowing the
            ' client area and forcing a horizontal scroll bar.
            wid = CWidths(Column) / totwid * (DataGridView1.ClientRectangle.Width - 1)
            DataGridView1.Columns(Column).Width = CInt(wid)

        Next
    End Sub


    ''' <summary>
    ''' Keeps the timer and the button caption in step with the shared update flag; every change of
    ''' that flag is followed by a call here.
    ''' </summary>
    Private Sub ShowUpdateStatus()
        If RegModul.BlockLista.DebugUpdateStatus Then
            DebugTimer.Enabled = True
            UpdateButton.Text = "Uppdatering är På"
        Else
            DebugTimer.Enabled = False
            UpdateButton.Text = "Uppdatering är AV"
        End If

    End Sub

    ''' <summary>
    ''' Places the settings panel just below the grid and the print panel to its right, so it must
    ''' run after the grid has its final size.
    ''' </summary>
    Public Sub PlacePanel1()
        Panel1.Left = 10
        Panel1.Top = DataGridView1.Bottom + 5
        PrintPanel.Top = Panel1.Top
        PrintPanel.Left = Panel1.Right + 10
    End Sub

    Private Sub DebugForm_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' Restores the normal arrow, since the sub panel handlers change cursors while the mouse
        ' is over their borders.
        sender.Cursor = Cursors.Arrow
    End Sub

    Private Sub DebugForm_Move(sender As Object, e As EventArgs) Handles Me.Move
    End Sub

    Private Sub DebugForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub DebugForm_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub UpdateButton_Click(sender As Object, e As EventArgs) Handles UpdateButton.Click
        ' The flag lives in BlockLista rather than on the form, so the chosen on/off state
        ' survives closing and reopening the form.
        RegModul.BlockLista.DebugUpdateStatus = Not (RegModul.BlockLista.DebugUpdateStatus)
        ShowUpdateStatus()

    End Sub

    ''' <summary>
    ''' Refreshes the live value of parameters 1 to 4 of every block; only parameters whose
    ''' ParameterTyp character is "1" are updated, the rest keep whatever is in their cells.
    ''' </summary>
    Private Sub DebugTimer_Tick(sender As Object, e As EventArgs) Handles DebugTimer.Tick
        Dim Block As Integer
        Dim btyp As Integer
        Dim ParaType As String
        Dim Parameter As Integer
        Dim i As Integer

        For Block = 1 To RegModul.BlockLista.NumberOfBlocks
            btyp = RegModul.BlockLista.Block(Block).Btyp

            For i = 1 To 4
                ParaType = Mid(RegModul.BlockTyp(btyp).ParameterTyp, i, 1)

                Select Case i
                    Case 1
                        ' Parameter holds the index into whichever live data array the masks or
                        ' ParameterSpec select below.
                        Parameter = RegModul.BlockLista.Block(Block).Ipar1
                    Case 2
                        Parameter = RegModul.BlockLista.Block(Block).Ipar2
                    Case 3
                        Parameter = RegModul.BlockLista.Block(Block).Ipar3
                    Case 4
                        Parameter = RegModul.BlockLista.Block(Block).Ipar4
                End Select

                If ParaType = "1" Then
                    ' A_mask picks an analog value from RegModul.A and B_mask a logic value from
                    ' RegModul.B; A_mask wins if both are set.
                    If RegModul.BlockTyp(btyp).A_mask(i) Or (RegModul.BlockTyp(btyp).B_mask(i)) Then
                        If (RegModul.BlockTyp(btyp).A_mask(i)) Then
                            ' Formats with the chosen decimal count, for example 3.14159 with 2
                            ' decimals gives "3.14".
                            RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.A(Parameter), RegModul.BlockLista.DebugNmbrOfDec)
                            ' Ipar2 equal to 0 means the second parameter is unused, so its value
                            ' cell is blanked instead of showing A(0).
                            If i = 2 And RegModul.BlockLista.Block(Block).Ipar2 = 0 Then
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = ""
                            End If
                        Else
                            If (RegModul.B(Parameter)) Then
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = RegModul.Reg.RegParamText.LogicTrue
                            Else
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = RegModul.Reg.RegParamText.LogicFalse
                            End If

                        End If
                    Else
                        ' With neither mask set, the type's ParameterSpec character chooses which
                        ' regulator value, or for 6 which Last value, the parameter index points
                        ' at.
                        Select Case Mid(RegModul.BlockTyp(btyp).ParameterSpec, i, 1)
                            Case 1
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(Parameter).Utsignal, RegModul.BlockLista.DebugNmbrOfDec)
                            Case 2
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(Parameter).Börvärde, RegModul.BlockLista.DebugNmbrOfDec)
                            Case 3
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(Parameter).Ärvärde, RegModul.BlockLista.DebugNmbrOfDec)
                            Case 4
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(Parameter).Externvärde, RegModul.BlockLista.DebugNmbrOfDec)
                            Case 5
                                ' Block type 22 shows the regulator's FF_value, every other type
                                ' its FF_du.
                                If RegModul.BlockLista.Block(Block).Btyp = 22 Then
                                    RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(Parameter).FF_value, RegModul.BlockLista.DebugNmbrOfDec)
                                Else
                                    RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(Parameter).FF_du, RegModul.BlockLista.DebugNmbrOfDec)
                                End If
                            Case 6
                                RegModul.BlockLista.Block(Block).DebugTextDynamic(i) = FormatNumber(RegModul.LastInfo.Last(Parameter).Värde, RegModul.BlockLista.DebugNmbrOfDec)

                        End Select
                    End If
                    ' Maps parameter number to its value column: 1→3, 2→5, 3→7, 4→9, matching the
                    ' Värde columns beside each parameter.
                    Select Case i
                        Case 1
                            DataGridView1.Rows(Block - 1).Cells(3).Value = RegModul.BlockLista.Block(Block).DebugTextDynamic(1)
                        Case 2
                            DataGridView1.Rows(Block - 1).Cells(5).Value = RegModul.BlockLista.Block(Block).DebugTextDynamic(2)
                        Case 3
                            DataGridView1.Rows(Block - 1).Cells(7).Value = RegModul.BlockLista.Block(Block).DebugTextDynamic(3)
                        Case 4
                            DataGridView1.Rows(Block - 1).Cells(9).Value = RegModul.BlockLista.Block(Block).DebugTextDynamic(4)

                    End Select
                End If
            Next
        Next

        ' Check for Timervarningar
        If RegModul.BlockLista.NumberOfJMP > 0 Then CheckJMPWarnings()

    End Sub

    ''' <summary>
    ''' Turns a one-shot flag set on a JMP block into a red highlight on its Par7 cell (column 11)
    ''' that lasts ten ticks.
    ''' </summary>
    Private Sub CheckJMPWarnings()
        Dim J As Integer
        Dim Block As Integer

        ' JMPList is indexed from 0 and holds block numbers, which map to grid rows as block - 1.
        For J = 0 To RegModul.BlockLista.NumberOfJMP - 1
            Block = RegModul.BlockLista.JMPList(J)
            If RegModul.BlockLista.Block(Block).BoolTemp1 Then ' Uppdatered by Runnerblock
                ' Loads a countdown of 10; on this same tick it drops to 9 and the cell turns red,
                ' and it stays red until the tick after the count reaches 0, ten red ticks in all
                ' (about ten seconds at a 1 s interval).
                RegModul.BlockLista.Block(Block).ITemp2 = 10
                ' Clearing the flag means a new warning is needed to restart the countdown; a
                ' repeated flag during the countdown resets it to 10.
                RegModul.BlockLista.Block(Block).BoolTemp1 = False
            End If

            If RegModul.BlockLista.Block(Block).ITemp2 > 0 Then
                RegModul.BlockLista.Block(Block).ITemp2 -= 1

                DataGridView1.Rows(Block - 1).Cells(11).Style.BackColor = Color.Red
            Else
                DataGridView1.Rows(Block - 1).Cells(11).Style.BackColor = Color.White
            End If

        Next
    End Sub

    ''' <summary>
    ''' Accepts only numeric text; values above 10 are clamped to 10 (so "12" becomes 10) and
    ''' negative values are ignored, leaving the previous decimal count in use.
    ''' </summary>
    Private Sub AntDecTextBox_TextChanged(sender As Object, e As EventArgs) Handles AntDecTextBox.TextChanged
        Dim tempString As String
        Dim antdec As Integer

        tempString = AntDecTextBox.Text
        If IsNumeric(tempString) Then
            antdec = CInt(tempString)
            If antdec > 10 Then
                antdec = 10
            End If

            If antdec >= 0 Then
                RegModul.BlockLista.DebugNmbrOfDec = antdec
            End If

        End If

    End Sub

    Private Sub UpdTextBox_TextChanged(sender As Object, e As EventArgs) Handles UpdTextBox.TextChanged
        Dim tempString As String
        Dim UpdTime As Single

        ' Separators are normalised first so the number parses with either decimal mark, for
        ' example "0,5" or "0.5" giving 0.5 s.
        tempString = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(UpdTextBox.Text)
        If IsNumeric(tempString) Then
            UpdTime = CSng(tempString)

            ' Zero or negative times are ignored, so the stored time and the interval set below
            ' keep their previous value.
            If UpdTime > 0.0 Then RegModul.BlockLista.DebugUpdateTime = UpdTime

            ' Seconds are converted to the timer's milliseconds, so 0.5 becomes 500 ms.
            DebugTimer.Interval = CInt(RegModul.BlockLista.DebugUpdateTime * 1000)

        End If

    End Sub

    Private Sub ListView1old_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1old.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Printing only starts when SetupThePrinting returns True, that is when the user confirms the
    ''' printer dialog.
    ''' </summary>
    Private Sub PrintButton_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        Dim Result As Boolean

        Result = SetupThePrinting()

        If Result = True Then MyPrintDocument.Print()

    End Sub

    ''' <summary>
    ''' Lets the user pick a printer, then configures MyPrintDocument and builds a new
    ''' MyDataGridViewPrinter; returns False without changing anything when the dialog is cancelled.
    ''' </summary>
    Private Function SetupThePrinting() As Boolean
        Dim MyPrintDialog As PrintDialog = New PrintDialog()
        Dim MyDateTime As DateTime
        Dim MyDateString As String


        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = False
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        ' The dialog must return before the document settings are read, because they are copied
        ' from the printer the user picked.
        If MyPrintDialog.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Return False
        End If


        MyPrintDocument.DocumentName = "Debugger"
        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        ' And our margins  top/left
        MyPrintDocument.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(40, 40, 40, 40)
        MyPrintDocument.DefaultPageSettings.Landscape = True

        MyDateTime = Now
        MyDateString = String.Format("{0000}", MyDateTime.Year) & "-" _
                      & String.Format("{00:00}", MyDateTime.Month) & "-" _
                      & String.Format("{00:00}", MyDateTime.Day) & " " _
                      & String.Format("{00:00}", MyDateTime.Hour) & ":" _
                      & String.Format("{00:00}", MyDateTime.Minute)

        ' The title line combines the configuration file name and the date-time string built
        ' above.
        MyDataGridViewPrinter = New ClassDataGridViewPrinter(DataGridView1, MyPrintDocument, True, True, "Debugger för blocklista, konfigureringsfil " + RegModul.KonfigFileMethods.ConfigFilename + "  " & MyDateString, New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True, True, 0)


        Return True

    End Function

    Private Sub MyPrintDocument_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        ' DrawDataGridView draws one page and reports whether rows remain; setting HasMorePages
        ' makes the document raise PrintPage again for the next page.
        Dim more As Boolean = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)
        If more = True Then e.HasMorePages = True

    End Sub

    ''' <summary>
    ''' Runs the same setup as printing, so the user must confirm the printer dialog before the
    ''' preview opens.
    ''' </summary>
    Private Sub PreViewButton_Click(sender As Object, e As EventArgs) Handles PreViewButton.Click
        Dim Result As Boolean

        Result = SetupThePrinting()
        If Result = False Then Exit Sub


        ' And our orientation
        MyPrintDocument.DefaultPageSettings.Landscape = True


        ' Then show the preview
        Dim MyPrintPreview As System.Windows.Forms.PrintPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        ' A new preview dialog is created for each preview; it renders MyPrintDocument through the
        ' same PrintPage handler as printing.
        MyPrintPreview.Document = MyPrintDocument
        With MyPrintPreview
            .Width = 800
            .Height = 700
            .ShowDialog()
        End With
        MyPrintPreview.Dispose()

    End Sub

    ''' <summary>
    ''' Disposes every open sub form and its hosting panel, then closes this form and disposes its
    ''' host panel, clearing every reference so the next open starts fresh.
    ''' </summary>
    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Dim Sub_Index As Integer

        For Sub_Index = 1 To RegModul.BlockLista.NumberOfSubs

            If DebugFormSub(Sub_Index) IsNot Nothing Then
                DebugFormSub(Sub_Index).Dispose()

            End If
            ' The slot is cleared even when it was already empty, so no disposed form stays
            ' referenced.
            DebugFormSub(Sub_Index) = Nothing


            If HuvudFormulär.DebugPanelSub(Sub_Index) IsNot Nothing Then
                HuvudFormulär.DebugPanelSub(Sub_Index).Dispose()
            End If
            HuvudFormulär.DebugPanelSub(Sub_Index) = Nothing

        Next

        ' MyDebugForm refers to this form instance; closing it before disposing the host panel
        ' lets the form shut down while still parented.
        MyDebugForm.Close()
        HuvudFormulär.DebugPanel.Dispose()

        MyDebugForm = Nothing
        HuvudFormulär.DebugPanel = Nothing


    End Sub

    ''' <summary>
    ''' Toggles a sub list: if its panel does not exist it is created and shown, otherwise the form
    ''' and panel are disposed.
    ''' </summary>
    Private Sub ShowDebugFormSub(ByVal SubIndex As Integer)
        If HuvudFormulär.DebugPanelSub(SubIndex) Is Nothing Then
            DebugFormSub(SubIndex) = New DebugFormulärSub(SubIndex)
            DebugFormSub(SubIndex).Tag = Str(SubIndex)
            ' A form must stop being top-level before it can be added to another control's
            ' Controls collection.
            DebugFormSub(SubIndex).TopLevel = False

            HuvudFormulär.DebugPanelSub(SubIndex) = New Panel
            HuvudFormulär.DebugPanelSub(SubIndex).BackColor = RegModul.BlockListaSubs(SubIndex).DebugColor
            HuvudFormulär.DebugPanelSub(SubIndex).Tag = Str(SubIndex)

            HuvudFormulär.DebugPanelSub(SubIndex).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            ' The panel carries the sub number in Tag so these shared handlers know which sub they
            ' serve; the handlers provide moving and resizing.
            AddHandler HuvudFormulär.DebugPanelSub(SubIndex).MouseDown, AddressOf Me.HandleDebugPanelSubMouseDown
            AddHandler HuvudFormulär.DebugPanelSub(SubIndex).MouseMove, AddressOf Me.HandleDebugPanelSubMouseMove
            AddHandler HuvudFormulär.DebugPanelSub(SubIndex).MouseUp, AddressOf Me.HandleDebugPanelSubMouseUp
            AddHandler HuvudFormulär.DebugPanelSub(SubIndex).Click, AddressOf Me.HandleDebugPanelSubClick

            HuvudFormulär.Controls.Add(HuvudFormulär.DebugPanelSub(SubIndex))
            ' Each sub panel starts at 60 % of the work area in each direction.
            HuvudFormulär.DebugPanelSub(SubIndex).Width = CInt(RegModul.BasicInfo.WorkArea.Width * 0.6)
            HuvudFormulär.DebugPanelSub(SubIndex).Height = CInt(RegModul.BasicInfo.WorkArea.Height * 0.6)

            HuvudFormulär.DebugPanelSub(SubIndex).Controls.Add(DebugFormSub(SubIndex))
            DebugFormSub(SubIndex).Show()
            HuvudFormulär.DebugPanelSub(SubIndex).BringToFront()

            ' Set location of the DebugPanel 
            HuvudFormulär.DebugPanelSub(SubIndex).Left = CInt(20 + SubIndex * 20 + RegModul.BasicInfo.WorkArea.Width / 2 - HuvudFormulär.DebugPanelSub(SubIndex).Width / 2)
            HuvudFormulär.DebugPanelSub(SubIndex).Top = CInt(20 + SubIndex * 20 + RegModul.BasicInfo.WorkArea.Height / 2 - HuvudFormulär.DebugPanelSub(SubIndex).Height / 2)

            ' Called after the panel has its size so the hosted form can fit itself to it.
            DebugFormSub(SubIndex).SetDebugFormSubSize()

        Else
            ' The panel and form are removed together, so a second click on the menu item closes
            ' the sub list.
            If DebugFormSub(SubIndex) IsNot Nothing Then
                DebugFormSub(SubIndex).Dispose()
                DebugFormSub(SubIndex) = Nothing
                HuvudFormulär.DebugPanelSub(SubIndex).Dispose()
                HuvudFormulär.DebugPanelSub(SubIndex) = Nothing
            End If
        End If
    End Sub

    Private Sub HandleDebugPanelSubMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim MyPanel As Panel
        Dim SubIndex As Integer

        MyPanel = CType(sender, Panel)
        SubIndex = CInt(MyPanel.Tag)

        ' Stores the offset between the screen mouse position and the panel's top-left corner,
        ' which the move branch in the MouseMove handler subtracts to drag without a jump.
        HuvudFormulär.DebugSubOff.X = MousePosition.X - HuvudFormulär.DebugPanelSub(SubIndex).Left
        HuvudFormulär.DebugSubOff.Y = MousePosition.Y - HuvudFormulär.DebugPanelSub(SubIndex).Top

    End Sub

    ''' <summary>
    ''' Chooses a cursor from how close the mouse is to the panel's right and bottom edges, and with
    ''' the left button down either moves or resizes the panel.
    ''' </summary>
    Private Sub HandleDebugPanelSubMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim MyPanel As Panel
        Dim Pt As Point
        Dim VSplit As Boolean
        Dim HSplit As Boolean
        Dim CornerResize As Boolean
        Dim SubIndex As Integer
        Dim DistToRight As Integer
        Dim DistToBottom As Integer

        MyPanel = CType(sender, Panel)
        SubIndex = CInt(MyPanel.Tag)

        Pt.X = HuvudFormulär.DebugPanelSub(SubIndex).Right
        Pt.Y = HuvudFormulär.DebugPanelSub(SubIndex).Bottom

        DistToRight = Math.Abs(Pt.X - MousePosition.X)
        ' MousePosition is in screen coordinates while Bottom is in the main form's client
        ' coordinates; adding the menu strip height and the form's Top brings them roughly into
        ' line.
        DistToBottom = Math.Abs(Pt.Y - MousePosition.Y + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)

        ' Within 25 pixels of both edges the corner is grabbed and both width and height follow
        ' the mouse.
        If (DistToRight < 25 And DistToBottom < 25) Then
            sender.Cursor = Cursors.Cross
            CornerResize = True
            HSplit = False
            VSplit = False
        ElseIf (DistToBottom < 25) Then
            sender.Cursor = Cursors.HSplit
            CornerResize = False
            HSplit = True
            VSplit = False
        ElseIf (DistToRight < 25) Then
            sender.Cursor = Cursors.VSplit
            CornerResize = False
            HSplit = False
            VSplit = True
        Else
            CornerResize = False
            HSplit = False
            VSplit = False
            sender.Cursor = Cursors.Arrow
        End If

        ' CornerResize, HSplit and VSplit were computed above from the current mouse position, so a drag
        ' that strays more than 25 pixels from an edge switches to moving the panel.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If (Not CornerResize) Then
                If (Not HSplit) Then
                    If (Not VSplit) Then
                        HuvudFormulär.DebugPanelSub(SubIndex).Left = MousePosition.X - HuvudFormulär.DebugSubOff.X
                        HuvudFormulär.DebugPanelSub(SubIndex).Top = MousePosition.Y - HuvudFormulär.DebugSubOff.Y
                    Else
                        ' e.X is relative to the panel, so setting the width to it puts the right
                        ' edge under the mouse.
                        HuvudFormulär.DebugPanelSub(SubIndex).Width = e.X
                    End If
                Else
                    HuvudFormulär.DebugPanelSub(SubIndex).Height = e.Y
                End If
            Else
                HuvudFormulär.DebugPanelSub(SubIndex).Width = e.X
                HuvudFormulär.DebugPanelSub(SubIndex).Height = e.Y
            End If
        End If

    End Sub

    Private Sub HandleDebugPanelSubMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim MyPanel As Panel
        Dim SubIndex As Integer

        MyPanel = CType(sender, Panel)
        SubIndex = CInt(MyPanel.Tag)

        ' Resizing ends on mouse up, so the hosted form is refitted to the panel only then rather
        ' than on every move.
        DebugFormSub(SubIndex).SetDebugFormSubSize()

    End Sub

    Private Sub HandleDebugPanelSubClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MyPanel As Panel
        Dim SubIndex As Integer

        MyPanel = CType(sender, Panel)
        SubIndex = CInt(MyPanel.Tag)

        ' Clicking a sub panel lifts it above the other panels on the main form.
        HuvudFormulär.DebugPanelSub(SubIndex).BringToFront()
    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' This form is hosted in HuvudFormulär.DebugPanel, so clicks in the grid raise that panel
        ' over any sub panels.
        HuvudFormulär.DebugPanel.BringToFront()

    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        HuvudFormulär.DebugPanel.BringToFront()
    End Sub

    ''' <summary>
    ''' Tooltips are set from code so the hint texts sit beside the label texts changed at load.
    ''' </summary>
    Private Sub SetToolTips()
        ToolTip1.SetToolTip(Label1, "Uppdateringstid för debuggerlistan")
        ToolTip1.SetToolTip(Label3, "Räknare för uppdatering av blocklistan")

    End Sub

End Class
