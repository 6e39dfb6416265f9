Imports System.Drawing.Printing

''' <summary>
''' Shows one subroutine's blocks, chosen by SubIndex, as one grid row per block. On Load,
''' CreateDebugRowStaticInfo fills each block's DebugTextStatic slots and the grid copies them into
''' the parameter columns. Each DebugTimer tick writes live values from A, B, the regulators and the
''' loads into DebugTextDynamic and into the "Värde" columns, then CheckJMPWarnings colours the jump
''' rows. On Shown, the form is sized to its host panel in HuvudFormulär, and the CWidths weights
''' are spread over the grid's width. Printing and preview both go through SetupThePrinting, which
''' builds the ClassDataGridViewPrinter that PrintPage draws from.
''' </summary>
Public Class DebugFormulärSub

    ''' <summary>
    ''' Relative weights, one per grid column in column order. SetColumnWidths indexes
    ''' DataGridView1.Columns with the same index, so the array needs exactly as many entries as the
    ''' grid has columns (15). Only the ratios between the weights matter.
    ''' </summary>
    Private CWidths() As Single 'används för att defninera kolumbredderna
    ''' <summary>
    ''' Replaced by a new instance on each successful SetupThePrinting call; PrintPage reads it, so
    ''' it must be set before Print or the preview runs.
    ''' </summary>
    Public MyDataGridViewPrinter As ClassDataGridViewPrinter

    ''' <summary>
    ''' Blocks the two ways a user can move a window, so the form stays where SetDebugFormSubSize
    ''' placed it inside its host panel.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Intercept WM_SYSCOMMAND messages...
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_MOVE As Integer = &HF010
        Const WM_NCLBUTTONDOWN As Integer = &HA1
        Const HTCAPTION As Integer = 2
        ' Intercept message:
        If m.Msg = WM_SYSCOMMAND Then
            ' Returning without calling MyBase.WndProc drops the move command entirely.
            If m.WParam.ToInt32 = SC_MOVE Then
                Exit Sub
            End If
        End If
        If m.Msg = WM_NCLBUTTONDOWN Then
            ' Swallowing a left-button press on the caption keeps a title-bar drag from ever
            ' starting.
            If m.WParam.ToInt32 = HTCAPTION Then
                Exit Sub
            End If
        End If
        ' Every other message gets the normal form handling.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Builds the static text for one block, using its 1-based block row, and stores it in
    ''' DebugTextStatic. Slot 0 holds the row number and slot 1 the block type name. Slots 2, 4, 6
    ''' and 8 hold Ipar1 to Ipar4, slots 10 to 13 hold FPar1 to FPar4, and slot 14 holds the
    ''' comment. Slots 3, 5, 7 and 9 line up with the grid's live-value columns.
    ''' </summary>
    Public Sub CreateDebugRowStaticInfo(ByVal Row As Integer)

        'Skapar rader med statisk information

        Dim Blocknr As Integer ' radnummer för blocket, nollbaserat medans det andra är 1 baserat
        Dim BTyp As Integer 'blocktyp
        Dim EndString As String 'innehåller slutdelen för varje parameter
        Dim NoStart As String 'Slutsträngen ifall satsen inte inleds korrekt utifrån en JMP typ, börjar och eller nollstartas
        Dim BlockName As String
        Dim i As Integer 'Loop

        Dim DebugValue As String = ""

        Dim NollkollLatch As String
        Dim ParameterText As String = ""
        Dim NollkollChar As String
        Dim Parametertyp As Integer

        ' Row 0 is never filled; Load passes 1 to NumberOfBlocks.
        If Row = 0 Then Exit Sub

        Blocknr = Row - 1

        ' Blocks are indexed from 1 by Row, while grid rows are indexed from 0.
        BTyp = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp

        'kommentaren för blocket
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.tBkommentar = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Bkommentar

        'namnet för funktionen
        BlockName = Trim(RegModul.BlockTyp(BTyp).Namn)

        Dim Pretext As String
        NollkollChar = 0
        NollkollLatch = 0

        'hantera bara de parametrar som hålls synliga
        For i = 1 To 8

            ' The digit at position i of ParameterTyp picks the format below. 0 uses the
            ' ParamEmptyText character alone, 1 and 2 join prefix, value and end text, and 3 shows
            ' a subroutine name. ParameterTyp needs a digit at each of the eight positions for
            ' CInt to succeed.
            Parametertyp = CInt((Mid$(RegModul.BlockTyp(BTyp).ParameterTyp, i, 1)))

            'kolla ifall satsen har rätt början 
            EndString = Mid$(RegModul.BlockTyp(BTyp).EndText, (i - 1) * 3 + 1, 3)
            'hämta ut informationen om felaktig start
            NoStart = Mid$(RegModul.BlockTyp(BTyp).ParamEmptyText, (i - 1) * 3 + 1, 1)

            ' Each parameter owns a three-character chunk starting at (i-1)*3+1; for i = 3 that is
            ' characters 7 to 9. Example: prefix chunk "A  " becomes "A ", so with value 12 and
            ' end chunk "ms " case 1 yields "A 12 ms". An empty prefix leaves a leading space that
            ' the outer Trim removes.
            Pretext = Trim(Mid$(RegModul.BlockTyp(BTyp).PreText, (i - 1) * 3 + 1, 3)) & " "

            ' NollkollLatch latches to "1" at the first parameter whose Nollkoll character is "1" and is
            ' never reset inside the loop. A flag at position 2, for example, is still set when i
            ' reaches 5.
            NollkollChar = Mid$(RegModul.BlockTyp(BTyp).Nollkoll, i, 1)
            If NollkollChar = "1" Then
                NollkollLatch = "1"
            End If

            'Hämta ut värdet som skall visas på skärmen
            Select Case i
                ' Parameters 1 to 4 come from the integer fields and 5 to 8 from the float fields.
                ' Str puts a leading space before non-negative numbers, and Trim strips it.
                Case 1
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar1))
                Case 2
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar2))
                Case 3
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar3))
                Case 4
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar4))
                Case 5
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar1))
                Case 6
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar2))
                Case 7
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar3))
                Case 8
                    ParameterText = Trim(Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar4))
            End Select

            Select Case Parametertyp
                Case 0
                    'lägg till slutsträngen
                    DebugValue = NoStart
                Case 1
                    ' Types 1 and 2 currently produce identical text.
                    DebugValue = Trim(Pretext & Trim(Str(ParameterText)) & " " & EndString)
                Case 2
                    DebugValue = Trim(Pretext & Trim(Str(ParameterText)) & " " & EndString)
                Case 3
                    'jmp till funktioner för reglering
                    'hämta ut information från listan över namnen för jmp reglerfunktionerna.
                    If ParameterText > 0 Then
                        'hantera enbart blocktyperna jump och sub
                        'läs in namnet och spara detta i parametern
                        If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp = 51 Or RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Btyp = 52 Then
                            ' The parameter value is used as an index into BlockListaSubs to show
                            ' the name of the subroutine it refers to, only for block types 51 and
                            ' 52.
                            DebugValue = RegModul.BlockListaSubs(ParameterText).Name
                        End If
                    Else
                        ' A value of zero or below shows question marks instead of a name.
                        DebugValue = "?????"
                    End If
            End Select

            ' For the first float parameter, when the Nollkoll latch is set and Ipar2 is zero, the
            ' bare FPar1 number replaces the formatted text. It drops the prefix and end text and
            ' keeps Str's leading space.
            If i = 5 And NollkollLatch = "1" And RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Ipar2 = 0 Then DebugValue = Str(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).FPar1)

            ' DebugValue
            Select Case i
                ' Integer parameters go to even slots so the odd slot after each stays free for
                ' its live value; the float parameters take the consecutive slots 10 to 13.
                Case 1
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(2) = DebugValue
                Case 2
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(4) = DebugValue
                Case 3
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(6) = DebugValue
                Case 4
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(8) = DebugValue
                Case 5
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(10) = DebugValue
                Case 6
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(11) = DebugValue
                Case 7
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(12) = DebugValue
                Case 8
                    RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(13) = DebugValue
            End Select
        Next

        'sätter samma kod i datagridview

        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(0) = Str(Row) ' radnummer
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(1) = BlockName 'blocktypens namn
        ' The comment goes to column 14 with quotes removed.
        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).DebugTextStatic(14) = RegModul.BasicMethod.RemoveQuotes(RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Row).Bkommentar) 'kommentar

    End Sub

    ''' <summary>
    ''' Scales the CWidths weights to fill the grid's client width minus one pixel. The weights sum
    ''' to 131, so with a client width of 1001, column 0 gets 5/131*1000 ≈ 38.2, which rounds to 38.
    ''' The last column gets 28/131*1000 ≈ 213.7, which rounds to 214. CWidths must already be set,
    ''' which Load does before Shown calls this.
    ''' </summary>
    Public Sub SetColumnWidths()

        'skapa variabler som behövs för att anpassa kolumbredden

        Dim DifferensHogerVidd As Integer
        Dim DifferensVidd As Single
        Dim i As Integer
        Dim UB As Integer
        Dim totWidth As Single

        'summera alla kolumnbredderna i arrayen och krymp dessa på lika många pixlar som som dataGridView vidden är mindre än fomulärets normala bredd.

        UB = UBound(CWidths)
        ' First pass sums the weights so each column's share can be taken as a fraction of the
        ' total.
        For i = 0 To UB
            totWidth = totWidth + CWidths(i) 'varje lagers bredd summeras i totalbredden
        Next i

        'räkna ut skillnaden i pixlar mellan denna dataGridView och det normala värde som är inställt som huvudformulärets bredd

        DifferensHogerVidd = Me.ClientRectangle.Width
        For i = 0 To UB

            'Sätt pixelbredden genom att multiplicera andelen av totalbredden gånger differensbredd
            DifferensVidd = (CWidths(i) / totWidth) * (DataGridView1.ClientRectangle.Width - 1)
            DataGridView1.Columns(i).Width = DifferensVidd
        Next

    End Sub

    ''' <summary>
    ''' SubIndex has to be stored here, because Load and every later handler read it to find the
    ''' subroutine.
    ''' </summary>
    Public Sub New(ByVal MySubIndex As Integer) 'ny metod för att hantera forms
        MyBase.New() ' kör den basklass eller klass där denna ärvdes 

        InitializeComponent()

        ' DebugUpdateTime is in seconds and Interval is in milliseconds; the product must be at
        ' least 1, or the Interval setter throws.
        DebugTimer.Interval = RegModul.BlockLista.DebugUpdateTime * 1000
        SubIndex = MySubIndex

    End Sub

    ''' <summary>
    ''' Index into RegModul.BlockListaSubs for all data read and written, and into
    ''' HuvudFormulär.DebugPanelSub for the host panel.
    ''' </summary>
    Dim SubIndex As Integer

    Private MenustripSubFolders() As ToolStripMenuItem
    Private DownPoint As Point

    ''' <summary>
    ''' The timer state and button text follow the subroutine's stored DebugUpdateStatus flag. A new
    ''' form for the same subroutine therefore starts in the state the last one left.
    ''' </summary>
    Private Sub ShowUpdateStatus()

        'Visar meny och på skärm status
        If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.DebugUpdateStatus Then
            DebugTimer.Enabled = True
            UpdateButton.Text = "Uppdatering är På"
        Else
            DebugTimer.Enabled = False
            UpdateButton.Text = "Uppdatering är AV"
        End If

    End Sub

    ''' <summary>
    ''' Reads DataGridView1.Bottom, so it must run after the grid's top and height are set.
    ''' </summary>
    Public Sub PlacePanel1()

        'lägger Panel1&Printpanel@bottomen på Datagriden inom formuläret
        Panel1.Left = 10
        Panel1.Top = DataGridView1.Bottom + 5

        PrintPanel.Top = Panel1.Top
        PrintPanel.Left = Panel1.Right + 10

    End Sub

    ''' <summary>
    ''' Adds one grid row per block and fills its static cells, then starts or stops the timer and
    ''' sets the title.
    ''' </summary>
    Private Sub DebugFormulärSub_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Skapa arrayen för att hålla kolumnbredden
        CWidths = New Single() {5, 14, 8, 6, 8, 6, 8, 6, 8, 6, 8, 6, 8, 6, 28}

        'Lägger till raderna och texten som är statisk från start 
        Dim i As Integer
        ' Rows are added in block order, so grid row i-1 is block i; the timer and
        ' CheckJMPWarnings rely on this mapping.
        For i = 1 To RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks 'lista alla rader

            DataGridView1.Rows.Add()

            'sätter den statiska informationen

            CreateDebugRowStaticInfo(i) 'lägger till de statisk raden

            ' Only static slots are copied. Columns 3, 5, 7 and 9 stay empty until the first timer
            ' tick fills them.
            DataGridView1.Rows(i - 1).Cells(0).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(0)
            DataGridView1.Rows(i - 1).Cells(1).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(1)
            DataGridView1.Rows(i - 1).Cells(2).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(2)
            DataGridView1.Rows(i - 1).Cells(4).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(4)
            DataGridView1.Rows(i - 1).Cells(6).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(6)
            DataGridView1.Rows(i - 1).Cells(8).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(8)
            DataGridView1.Rows(i - 1).Cells(10).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(10)
            DataGridView1.Rows(i - 1).Cells(11).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(11)
            DataGridView1.Rows(i - 1).Cells(12).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(12)
            DataGridView1.Rows(i - 1).Cells(13).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(13)
            DataGridView1.Rows(i - 1).Cells(14).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).DebugTextStatic(14)

            ' Only the row-number cell takes the block's colour.
            DataGridView1.Rows(i - 1).Cells(0).Style.BackColor = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(i).RowColor

        Next

        ' Starts the timer immediately if the stored flag is on.
        ShowUpdateStatus()
        Me.Text = "Debugger Subrutin " & RegModul.BlockListaSubs(SubIndex).Name

    End Sub

    ''' <summary>
    ''' Resets the pointer to the arrow whenever it moves over the form's own surface.
    ''' </summary>
    Private Sub DebugForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        sender.Cursor = Cursors.Arrow
    End Sub

    Private Sub DebugForm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move

    End Sub

    Private Sub DebugForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub DebugForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    ''' <summary>
    ''' Flips the subroutine's stored flag; ShowUpdateStatus then starts or stops the timer to
    ''' match.
    ''' </summary>
    Private Sub UpdateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click

        'ta bort information om titlerna

        RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.DebugUpdateStatus = Not RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.DebugUpdateStatus

        'visa status
        ShowUpdateStatus()

    End Sub

    ''' <summary>
    ''' For every block, takes each of the four integer parameters whose ParameterTyp digit is "1"
    ''' and uses the parameter value as an index to fetch a live value. The value is formatted with
    ''' DebugNmbrOfDec decimals, stored in DebugTextDynamic(i) and shown in grid column 2*i+1, so
    ''' parameter 1 goes to column 3 and parameter 4 to column 9.
    ''' </summary>
    Private Sub DebugTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebugTimer.Tick

        Dim BTyp As Integer

        Dim ParameterTypString As String 'Innehåller parametertypen
        Dim ParInt As Integer 'Anger vilket parametervärde i blocket som avses.
        Dim i As Integer
        Dim Radnummer As Integer

        Dim ValueA As Single
        Dim ValueB As Integer
        Dim DebugDynamisk As String

        For Radnummer = 1 To RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfBlocks 'lista alla rader
            'hantera enbart jumphoppblocken
            BTyp = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).Btyp

            ' Only the integer parameters have live values.
            For i = 1 To 4
                ParameterTypString = Mid$(RegModul.BlockTyp(BTyp).ParameterTyp, i, 1)

                'Hämta ut värdet som skall visas på skärmen

                Select Case i
                    Case 1
                        ParInt = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).Ipar1
                    Case 2
                        ParInt = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).Ipar2
                    Case 3
                        ParInt = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).Ipar3
                    Case 4
                        ParInt = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).Ipar4
                End Select

                ' Parameters of any other type keep their previous dynamic text and grid cell.
                If ParameterTypString = "1" Then
                    'kolla parameterns typ

                    If (RegModul.BlockTyp(BTyp).A_mask(i) Or RegModul.BlockTyp(BTyp).B_mask(i)) Then
                        'Hantera blockparametrar
                        If (RegModul.BlockTyp(BTyp).A_mask(i)) Then
                            'plocka ut variabeln A
                            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = FormatNumber(RegModul.A(ParInt), RegModul.BlockLista.DebugNmbrOfDec)
                            ' A second parameter of zero shows a blank instead of A(0).
                            If i = 2 And RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).Ipar2 = 0 Then
                                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = ""
                            End If
                        ElseIf RegModul.B(ParInt) Then
                            ' Reached only when B_mask is set without A_mask; the boolean is shown
                            ' as the configured true or false text.
                            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = RegModul.Reg.RegParamText.LogicTrue
                        Else
                            RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = RegModul.Reg.RegParamText.LogicFalse
                        End If
                    Else
                        ' Without a mask, the digit at position i of ParameterSpec chooses which
                        ' regulator field, or a load value, to show. A digit outside 1 to 6 leaves
                        ' the previous text in place, which is still written to the grid.
                        DebugDynamisk = Mid$(RegModul.BlockTyp(BTyp).ParameterSpec, i, 1)
                        Select Case DebugDynamisk
                            Case "1"
                                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(ParInt).Utsignal, RegModul.BlockLista.DebugNmbrOfDec)
                                'utsignal
                            Case "2"
                                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(ParInt).Börvärde, RegModul.BlockLista.DebugNmbrOfDec)
                                'börvädet
                            Case "3"
                                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(ParInt).Ärvärde, RegModul.BlockLista.DebugNmbrOfDec)
                                'ärvärde
                            Case "4"
                                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(ParInt).Externvärde, RegModul.BlockLista.DebugNmbrOfDec)
                                'externvärde
                            Case "5"
                                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = FormatNumber(RegModul.Reg.Regulator(ParInt).FF_value, RegModul.BlockLista.DebugNmbrOfDec)
                            ' Case 6 reads the Värde of entry ParInt in the load list, not a
                            ' regulator.
                            Case "6"
                                'Visa alarmstatus
                                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(i) = FormatNumber(RegModul.LastInfo.Last(ParInt).Värde, RegModul.BlockLista.DebugNmbrOfDec)
                        End Select
                    End If

                    ' Maps parameter i to its "Värde" column: 1→3, 2→5, 3→7, 4→9.
                    Select Case i
                        Case 1
                            DataGridView1.Rows(Radnummer - 1).Cells(3).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(1)
                        Case 2
                            DataGridView1.Rows(Radnummer - 1).Cells(5).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(2)
                        Case 3
                            DataGridView1.Rows(Radnummer - 1).Cells(7).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(3)
                        Case 5
                        Case 4
                            DataGridView1.Rows(Radnummer - 1).Cells(9).Value = RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(Radnummer).DebugTextDynamic(4)
                    End Select

                End If

            Next

        Next

        'kolla om några blcck har en felaktig jmp

        If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.NumberOfJMP > 0 Then
            ' Jump highlighting runs only when the subroutine has recorded jumps.
            CheckJMPWarnings()
        End If

    End Sub

    ''' <summary>
    ''' JMPList holds the 1-based block rows of the jump blocks. A set BoolTemp1 flag is consumed
    ''' and turned into a countdown of 10 in ITemp2, and each call lowers the count by one and
    ''' paints cell 11 red while it is above zero. The flag then goes ten calls in a row red and
    ''' white on the eleventh unless it is set again, which restarts the count. This method never
    ''' sets BoolTemp1; it only clears it.
    ''' </summary>
    Private Sub CheckJMPWarnings()
        Dim i As Integer
        Dim R As Integer
        For i = 0 To RegModul.BlockListaSubs(SubIndex).NumberOfJMP - 1
            R = RegModul.BlockListaSubs(SubIndex).JMPList(i)

            'sätt färg för de som inte existerar
            If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(R).BoolTemp1 Then
                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(R).ITemp2 = 10
                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(R).BoolTemp1 = False
            End If
            If RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(R).ITemp2 > 0 Then
                RegModul.BlockListaSubs(SubIndex).SubRoutineBlockList.Block(R).ITemp2 -= 1
                DataGridView1.Rows(R - 1).Cells(11).Style.BackColor = Color.Red
            Else
                DataGridView1.Rows(R - 1).Cells(11).Style.BackColor = Color.White
            End If

        Next i
    End Sub

    Private Sub ListView1old_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1old.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Prints straight away once setup succeeds; cancelling the dialog prints nothing.
    ''' </summary>
    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click

        If (Not SetupThePrinting()) Then
            Return
        End If

        MyPrintDocument.Print()

    End Sub

    ''' <summary>
    ''' Asks for a printer, limited to whole-document printing, and copies its settings into
    ''' MyPrintDocument with 40-unit margins (hundredths of an inch) in landscape. It then builds a
    ''' new grid printer whose title has the file name, the subroutine name and a time stamp.
    ''' Returns False on cancel so callers skip printing.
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

        If (MyPrintDialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK) Then
            Return False
        End If

        MyPrintDocument.DocumentName = "DebuggerSub"
        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        ' Margins are set after this line because assigning DefaultPageSettings brings in the
        ' printer's own margins.
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        MyPrintDocument.DefaultPageSettings.Margins = New Margins(40, 40, 40, 40)

        'sätter den till att bli liggande med 720 pixels bredd
        MyPrintDocument.DefaultPageSettings.Landscape = True

        Dim CurrentDate As DateTime = Now

        ' In "{0000}" the zeros are only the argument index, so the year is written as is.
        ' "{00:00}" pads to two digits, so month 3 becomes "03" and hour 9 becomes "09".
        Dim MyDateStamp = _
        String.Format("{0000}", CurrentDate.Year) _
          & "-" & String.Format("{00:00}", CurrentDate.Month) _
          & "-" & String.Format("{00:00}", CurrentDate.Day) _
          & " " & String.Format("{00:00}", CurrentDate.Hour) _
          & ":" & String.Format("{00:00}", CurrentDate.Minute)

        'skapa objektet som hanterar utskriften
        MyDataGridViewPrinter = New ClassDataGridViewPrinter(DataGridView1, MyPrintDocument, True, True, "Debugger för konfigureringsfil " & RegModul.KonfigFileMethods.ConfigFilename & ". " & "Subrutin " & RegModul.BlockListaSubs(SubIndex).Name & "  " & MyDateStamp, New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True, True, SubIndex)

        Return True

    End Function

    ''' <summary>
    ''' The grid printer draws one page per call and reports whether rows remain. HasMorePages
    ''' starts False on each page, so leaving it unset ends the job.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage

        'If there is more lines use it your print it on a new page until is finished 

        Dim HasMorePages As Boolean

        ' The printer remembers how far it got, which is why SetupThePrinting creates a new one
        ' before each job.
        HasMorePages = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)

        ' If more lines exist, print another page.
        If HasMorePages = True Then e.HasMorePages = True

    End Sub

    ''' <summary>
    ''' Runs the same setup as printing, then shows the pages in a new preview window of 800 by 700
    ''' pixels.
    ''' </summary>
    Private Sub PreViewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreViewButton.Click
        If (Not SetupThePrinting()) Then
            Exit Sub
        End If

        ' Landscape is set again here even though SetupThePrinting already set it.
        MyPrintDocument.DefaultPageSettings.Landscape = True

        Dim MyPrintPreviewDialog As New PrintPreviewDialog
        MyPrintPreviewDialog.Document = MyPrintDocument
        With MyPrintPreviewDialog
            .Width = 800 ' I make this form 800 pixels wide
            .Height = 700 ' and 700 pixels high
            .ShowDialog()  ' Display the form modally
        End With
        MyPrintPreviewDialog.Dispose()

    End Sub

    ''' <summary>
    ''' The form is hosted in a parent control; disposing the parent first removes the host, then
    ''' disposing the form also disposes DebugTimer through the components container.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Parent.Dispose()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Sizing waits for Shown, after Load has filled CWidths, which SetColumnWidths needs.
    ''' </summary>
    Private Sub DebugFormulärSub_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        SetDebugFormSubSize()

    End Sub
    ''' <summary>
    ''' Fits the form into its host panel with a 15-pixel margin on each side. For a panel client
    ''' width of 1000, the form is 970 wide and the grid 970*0.97 ≈ 941. The grid's height leaves 80
    ''' pixels below it for the button panels. PlacePanel1 and SetColumnWidths then run in that
    ''' order because both depend on the grid's new size.
    ''' </summary>
    Public Sub SetDebugFormSubSize()

        Dim Sidmarginal As Integer = 15

        Me.Left = Sidmarginal
        Me.Top = Sidmarginal
        Me.Width = My.Forms.HuvudFormulär.DebugPanelSub(SubIndex).ClientRectangle.Width - Sidmarginal * 2
        Me.Height = My.Forms.HuvudFormulär.DebugPanelSub(SubIndex).Height - Sidmarginal * 2

        Me.Refresh() 'uppdaterar den grafiska skärmen

        DataGridView1.Top = 5
        DataGridView1.Width = Me.Width * 0.97
        DataGridView1.Height = Me.ClientRectangle.Height - 80
        PlacePanel1()

        SetColumnWidths()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Clicking a cell raises this subroutine's host panel above the other panels in the main
        ' form.
        My.Forms.HuvudFormulär.DebugPanelSub(SubIndex).BringToFront()

    End Sub

    Private Sub DataGridView1_CellParsing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DataGridView1.CellParsing

    End Sub

    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' A click anywhere on the grid raises the host panel too.
        My.Forms.HuvudFormulär.DebugPanelSub(SubIndex).BringToFront()

    End Sub
End Class
