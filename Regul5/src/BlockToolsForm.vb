''' <summary>
''' Edits the shared block list in RegModul by renumbering A and B parameters held in the four Ipar
''' slots of each block. A slot counts as an A or B parameter only when the flag for it is set in
''' the block type's A_mask or B_mask. Text box handlers parse the entered numbers into the eight
''' fields below, recount matches through Count_A or Count_B, mark them on BlockForm and enable or
''' disable the apply buttons. Apply handlers check for clashes, rewrite the slots through Replace_*
''' or Move_*, report how many slots changed and then redraw every grid row on BlockForm with
''' Skrivgridrad. The apply buttons start disabled in the designer, so a text handler must have set
''' a field before any apply can run.
''' </summary>
Public Class BlockToolsForm
    ''' <summary>
    ''' Numbers parsed from the text boxes, with 0 meaning no usable number. The move start fields
    ''' change only on valid input, so they keep their last accepted value when the text becomes
    ''' invalid.
    ''' </summary>
    Dim A_Replace As Integer
    Dim A_ReplaceWith As Integer
    Dim B_Replace As Integer
    Dim B_ReplaceWith As Integer
    Dim A_MoveUpStart As Integer
    Dim A_MoveDownStart As Integer
    Dim B_MoveUpStart As Integer
    Dim B_MoveDownStart As Integer

    
    ''' <summary>
    ''' The form has no control box, so this button is the only way shown here to close it.
    ''' Closing ends the modal loop and enables BlockForm again (disposing alone would leave it
    ''' disabled under Mono); the window is then disposed.
    ''' </summary>
    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Only the A count label is reset here; the B label keeps its designer text until a B text box
    ''' changes.
    ''' </summary>
    Private Sub BlockReorgForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Number_Of_A_Label.Text = "-"
        ' Tooltips are attached to the bold section headings, not to the inputs or buttons.
        ToolTip1.SetToolTip(Label1, "Ersätter A xx med en annan parameter. Exempel alla ställen med A 4 blir A 7")
        ToolTip1.SetToolTip(Label13, "Flyttar alla parametrar A xx ett steg upp. Exempel A 4 blir A 5 , A 8 blir A 9..... Fr.o.m startvärdet och högre.")
        ToolTip1.SetToolTip(Label10, "Flyttar alla parametrar A xx ett steg ner. Exempel A 5 blir A 4 , A 9 blir A 8..... Fr.o.m startvärdet och högre.")
        ToolTip1.SetToolTip(Label9, "Ersätter B xx med en annan parameter. Exempel alla ställen med B 4 blir B 7")
        ToolTip1.SetToolTip(Label14, "Flyttar alla parametrar B xx ett steg upp. Exempel B 4 blir B 5 , B 8 blir B 9..... Fr.o.m startvärdet och högre.")
        ToolTip1.SetToolTip(Label16, "Flyttar alla parametrar B xx ett steg ner. Exempel B 5 blir B 4 , B 9 blir B 8..... Fr.o.m startvärdet och högre.")

    End Sub


#Region "A ersättning"


    ''' <summary>
    ''' Normalises the entry when focus leaves. A parsed number above 0 is shown as "A 4", because
    ''' Str puts a leading space before positive numbers; otherwise the "A -" placeholder returns.
    ''' Setting Text raises TextChanged again, so the count is recomputed from the rewritten text.
    ''' </summary>
    Private Sub ReplaceTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplaceATextBox.LostFocus
        If A_Replace > 0 Then
            ReplaceATextBox.Text = "A" & Str(A_Replace)
        Else
            ReplaceATextBox.Text = "A -"
        End If

    End Sub

    ''' <summary>
    ''' Runs on every keystroke. The text goes through GetNumericInt, anything not numeric becomes
    ''' 0, and the result is stored before VerifyACount recounts the matches and updates the apply
    ''' button.
    ''' </summary>
    Private Sub ReplaceTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceATextBox.TextChanged
        Dim Tmp As String
        Dim Tmp2 As Integer
        Tmp = RegModul.BasicMethod.GetNumericInt(ReplaceATextBox.Text)
        If IsNumeric(Tmp) Then
            Tmp2 = CInt(Tmp)
        Else
            Tmp2 = 0
        End If

        ReplaceATextBox.BackColor = Color.White
        A_Replace = Tmp2
        VerifyACount(A_Replace, A_ReplaceWith)
    End Sub

    ''' <summary>
    ''' The shown number and the choice between number and placeholder both come from
    ''' A_ReplaceWith. With no valid target number, the placeholder is restored.
    ''' </summary>
    Private Sub ReplaceWithTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReplaceAWithTextBox.LostFocus
        If A_ReplaceWith > 0 Then
            ReplaceAWithTextBox.Text = "A" & Str(A_ReplaceWith)
        Else
            ReplaceAWithTextBox.Text = "A -"
        End If

    End Sub
    ''' <summary>
    ''' Same parsing as the source box. The count in VerifyACount is still taken for A_Replace, so a
    ''' new target only changes whether apply is enabled.
    ''' </summary>
    Private Sub ReplaceWithTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceAWithTextBox.TextChanged
        Dim Tmp As String
        Dim Tmp2 As Integer
        Tmp = RegModul.BasicMethod.GetNumericInt(ReplaceAWithTextBox.Text)
        If IsNumeric(Tmp) Then
            Tmp2 = CInt(Tmp)
        Else
            Tmp2 = 0
        End If

        A_ReplaceWith = Tmp2
        VerifyACount(A_Replace, A_ReplaceWith)
    End Sub
    ''' <summary>
    ''' Counts the slots, over blocks 1 to NumberOfBlocks, that hold A_Par and are flagged in their
    ''' block type's A_mask. One block can add up to 4. Example: a block with Ipar1 = 4 and Ipar3 =
    ''' 4, both flagged, adds 2 for A_Par = 4. Only mask indexes 1 to 4 are read.
    ''' </summary>
    Private Function Count_A(ByVal A_Par As Integer) As Integer
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = 1 To RegModul.BlockLista.NumberOfBlocks
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).A_mask
            If RegModul.BlockLista.Block(i).Ipar1 = A_Par And mask(1) = True Then Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 = A_Par And mask(2) = True Then Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 = A_Par And mask(3) = True Then Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 = A_Par And mask(4) = True Then Tmp += 1
        Next
        Return Tmp
    End Function

    ''' <summary>
    ''' Returns the 1-based index of the first block with A_Par in an A-flagged slot, or 0 when
    ''' there is none. Values below 1 are never searched and always give 0. The Found flag is
    ''' needed because a For loop that runs to the end leaves i at NumberOfBlocks + 1, which is not
    ''' a valid row.
    ''' </summary>
    Private Function Search_A_Row(ByVal A_Par As Integer) As Integer
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Dim Found As Boolean = False
        Tmp = 0
        mask = New Boolean(5) {}

        If A_Par > 0 Then
            For i = 1 To RegModul.BlockLista.NumberOfBlocks
                Bnr = RegModul.BlockLista.Block(i).Btyp
                mask = RegModul.BlockTyp(Bnr).A_mask
                If RegModul.BlockLista.Block(i).Ipar1 = A_Par And mask(1) = True Then Tmp += 1
                If RegModul.BlockLista.Block(i).Ipar2 = A_Par And mask(2) = True Then Tmp += 1
                If RegModul.BlockLista.Block(i).Ipar3 = A_Par And mask(3) = True Then Tmp += 1
                If RegModul.BlockLista.Block(i).Ipar4 = A_Par And mask(4) = True Then Tmp += 1
                If Tmp > 0 Then
                    Found = True
                    Exit For
                End If
            Next
        Else
            i = 0
        End If
        If Not Found Then i = 0
        Search_A_Row = i
    End Function

    ''' <summary>
    ''' Counts the slots holding A_Par. When there are any, the number is stored in BlockForm.Sökt_A
    ''' before Markera_A is called, so that call sees the current value. Apply is enabled only when
    ''' matches exist and A_ReplaceWith is 1 to 500; otherwise the label shows "--". Example: A 4
    ''' found in 3 slots with target 7 shows " 3" and enables apply.
    ''' </summary>
    Private Sub VerifyACount(ByVal A_Par As Integer, ByVal A_New As Integer)
        Dim i As Integer
        i = Count_A(A_Par)
        If i > 0 Then
            BlockForm.Sökt_A = A_Par
            BlockForm.Markera_A()
        End If

        If i > 0 Then
            Number_Of_A_Label.Text = Str(i)
            If A_ReplaceWith > 0 And A_ReplaceWith <= 500 Then
                A_ApplyButton.Enabled = True
            Else
                A_ApplyButton.Enabled = False
            End If
        Else
            A_ApplyButton.Enabled = False
            Number_Of_A_Label.Text = "--"
        End If

    End Sub
    ''' <summary>
    ''' Writes A_New into every A-flagged slot equal to A_Old and returns the number of slots
    ''' written. Each slot is tested once, so a written value is not matched again. If A_New is
    ''' already present, the old and new slots end up sharing one number, which is why the apply
    ''' handler asks first.
    ''' </summary>
    Private Function Replace_A(ByVal A_Old As Integer, ByVal A_New As Integer)
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = 1 To RegModul.BlockLista.NumberOfBlocks
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).A_mask

            If RegModul.BlockLista.Block(i).Ipar1 = A_Old And mask(1) = True Then RegModul.BlockLista.Block(i).Ipar1 = A_New : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 = A_Old And mask(2) = True Then RegModul.BlockLista.Block(i).Ipar2 = A_New : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 = A_Old And mask(3) = True Then RegModul.BlockLista.Block(i).Ipar3 = A_New : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 = A_Old And mask(4) = True Then RegModul.BlockLista.Block(i).Ipar4 = A_New : Tmp += 1
        Next

        Replace_A = Tmp
    End Function
    ''' <summary>
    ''' Adds 1 to every A-flagged slot at or above A_Start and returns how many changed. Example
    ''' with A_Start = 4: values 3, 4 and 8 become 3, 5 and 9, returning 2. Each slot is tested
    ''' against its original value only, so nothing shifts twice. Blocks are independent, so walking
    ''' from the last block to the first gives the same result as the forward direction.
    ''' </summary>
    Private Function Move_A_Up(ByVal A_Start As Integer)
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = RegModul.BlockLista.NumberOfBlocks To 1 Step -1
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).A_mask

            If RegModul.BlockLista.Block(i).Ipar1 >= A_Start And mask(1) = True Then RegModul.BlockLista.Block(i).Ipar1 += 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 >= A_Start And mask(2) = True Then RegModul.BlockLista.Block(i).Ipar2 += 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 >= A_Start And mask(3) = True Then RegModul.BlockLista.Block(i).Ipar3 += 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 >= A_Start And mask(4) = True Then RegModul.BlockLista.Block(i).Ipar4 += 1 : Tmp += 1
        Next
        Move_A_Up = Tmp
    End Function
    ''' <summary>
    ''' Subtracts 1 from every A-flagged slot at or above A_Start and returns the count. Example
    ''' with A_Start = 5: values 5 and 9 become 4 and 8, while 3 stays. Slots already holding
    ''' A_Start - 1 then share their number with the former A_Start slots; the apply handler checks
    ''' for these with Search_A_Row beforehand.
    ''' </summary>
    Private Function Move_A_Down(ByVal A_Start As Integer)
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = 1 To RegModul.BlockLista.NumberOfBlocks
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).A_mask

            If RegModul.BlockLista.Block(i).Ipar1 >= A_Start And mask(1) = True Then RegModul.BlockLista.Block(i).Ipar1 -= 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 >= A_Start And mask(2) = True Then RegModul.BlockLista.Block(i).Ipar2 -= 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 >= A_Start And mask(3) = True Then RegModul.BlockLista.Block(i).Ipar3 -= 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 >= A_Start And mask(4) = True Then RegModul.BlockLista.Block(i).Ipar4 -= 1 : Tmp += 1
        Next
        Move_A_Down = Tmp
    End Function

#End Region


#Region "B ersättning"
    ''' <summary>
    ''' B counterpart of VerifyACount. It counts through Count_B, sets BlockForm.Sökt_B before
    ''' Markera_B, and enables B_ApplyButton only with matches and B_ReplaceWith in 1 to 500.
    ''' </summary>
    Private Sub VerifyBCount(ByVal B_Par As Integer, ByVal B_New As Integer)
        Dim i As Integer
        i = Count_B(B_Par)
        If i > 0 Then
            BlockForm.Sökt_B = B_Par
            BlockForm.Markera_B()
        End If

        If i > 0 Then
            Number_Of_B_Label.Text = Str(i)
            If B_ReplaceWith > 0 And B_ReplaceWith <= 500 Then
                B_ApplyButton.Enabled = True
            Else
                B_ApplyButton.Enabled = False
            End If
        Else
            B_ApplyButton.Enabled = False
            Number_Of_B_Label.Text = "--"
        End If

    End Sub
    ''' <summary>
    ''' Same count as Count_A, but slots are selected by B_mask. Which Ipar slots are A and which
    ''' are B is therefore decided per block type by its two masks.
    ''' </summary>
    Private Function Count_B(ByVal B_Par As Integer) As Integer
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = 1 To RegModul.BlockLista.NumberOfBlocks
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).B_mask
            If RegModul.BlockLista.Block(i).Ipar1 = B_Par And mask(1) = True Then Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 = B_Par And mask(2) = True Then Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 = B_Par And mask(3) = True Then Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 = B_Par And mask(4) = True Then Tmp += 1
        Next
        Return Tmp
    End Function

    ''' <summary>
    ''' Writes b_New into each B-flagged slot equal to b_Old and returns how many were written. A
    ''' matching slot not flagged in B_mask keeps its value.
    ''' </summary>
    Private Function Replace_B(ByVal b_Old As Integer, ByVal b_New As Integer)
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = 1 To RegModul.BlockLista.NumberOfBlocks
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).B_mask

            If RegModul.BlockLista.Block(i).Ipar1 = b_Old And mask(1) = True Then RegModul.BlockLista.Block(i).Ipar1 = b_New : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 = b_Old And mask(2) = True Then RegModul.BlockLista.Block(i).Ipar2 = b_New : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 = b_Old And mask(3) = True Then RegModul.BlockLista.Block(i).Ipar3 = b_New : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 = b_Old And mask(4) = True Then RegModul.BlockLista.Block(i).Ipar4 = b_New : Tmp += 1
        Next

        Replace_B = Tmp
    End Function
    ''' <summary>
    ''' Raises every B-flagged slot at or above B_Start by 1 and returns the count. With start 2, B
    ''' 2 and B 6 become B 3 and B 7, and B 1 is left as it is.
    ''' </summary>
    Private Function Move_B_Up(ByVal B_Start As Integer)
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = RegModul.BlockLista.NumberOfBlocks To 1 Step -1
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).B_mask

            If RegModul.BlockLista.Block(i).Ipar1 >= B_Start And mask(1) = True Then RegModul.BlockLista.Block(i).Ipar1 += 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 >= B_Start And mask(2) = True Then RegModul.BlockLista.Block(i).Ipar2 += 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 >= B_Start And mask(3) = True Then RegModul.BlockLista.Block(i).Ipar3 += 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 >= B_Start And mask(4) = True Then RegModul.BlockLista.Block(i).Ipar4 += 1 : Tmp += 1
        Next
        Move_B_Up = Tmp

    End Function
    ''' <summary>
    ''' Lowers every B-flagged slot at or above B_Start by 1 and returns the count. Callers keep
    ''' B_Start at 2 or more, so the lowest value this writes is 1.
    ''' </summary>
    Private Function Move_B_Down(ByVal B_Start As Integer)
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Tmp = 0
        For i = 1 To RegModul.BlockLista.NumberOfBlocks
            Bnr = RegModul.BlockLista.Block(i).Btyp
            mask = RegModul.BlockTyp(Bnr).B_mask

            If RegModul.BlockLista.Block(i).Ipar1 >= B_Start And mask(1) = True Then RegModul.BlockLista.Block(i).Ipar1 -= 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar2 >= B_Start And mask(2) = True Then RegModul.BlockLista.Block(i).Ipar2 -= 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar3 >= B_Start And mask(3) = True Then RegModul.BlockLista.Block(i).Ipar3 -= 1 : Tmp += 1
            If RegModul.BlockLista.Block(i).Ipar4 >= B_Start And mask(4) = True Then RegModul.BlockLista.Block(i).Ipar4 -= 1 : Tmp += 1
        Next
        Move_B_Down = Tmp
    End Function
#End Region


#Region "Verkställ ersätt"


    ''' <summary>
    ''' B version of Search_A_Row. It returns the first 1-based block index with B_Par in a B_mask
    ''' slot, or 0 when the number is absent or B_Par is below 1.
    ''' </summary>
    Private Function Search_B_Row(ByVal B_Par As Integer) As Integer
        Dim mask(5) As Boolean
        Dim i As Integer
        Dim Bnr As Integer
        Dim Tmp As Integer
        Dim Found As Boolean = False
        Tmp = 0
        mask = New Boolean(5) {}

        If B_Par > 0 Then
            For i = 1 To RegModul.BlockLista.NumberOfBlocks
                Bnr = RegModul.BlockLista.Block(i).Btyp
                mask = RegModul.BlockTyp(Bnr).B_mask
                If RegModul.BlockLista.Block(i).Ipar1 = B_Par And mask(1) = True Then Tmp += 1
                If RegModul.BlockLista.Block(i).Ipar2 = B_Par And mask(2) = True Then Tmp += 1
                If RegModul.BlockLista.Block(i).Ipar3 = B_Par And mask(3) = True Then Tmp += 1
                If RegModul.BlockLista.Block(i).Ipar4 = B_Par And mask(4) = True Then Tmp += 1
                If Tmp > 0 Then
                    Found = True
                    Exit For
                End If
            Next
        Else
            i = 0
        End If
        If Not Found Then i = 0
        Search_B_Row = i
    End Function


    ''' <summary>
    ''' If the target number is already used in an A slot, the user must confirm, since the replaced
    ''' slots would merge with the existing ones. Answering No closes the whole tool window with
    ''' nothing changed.
    ''' </summary>
    Private Sub A_ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A_ApplyButton.Click
        Dim i, j As Integer
        Dim msgresult As MsgBoxResult
     
        If (Count_A(A_ReplaceWith) > 0) Then
            msgresult = MsgBox("A" & Str(A_ReplaceWith) & " Används redan i blocklistan. Vill du ändå använda den som ersättare ?", MsgBoxStyle.YesNo)
            If msgresult = MsgBoxResult.No Then Me.Dispose() : Exit Sub
        End If

        ' The count of changed slots is reported before the grid is refreshed.
        i = Replace_A(A_Replace, A_ReplaceWith)
        MsgBox(Str(i) & " Ställen ändrade")

        ' Every row from 1 to NumberOfBlocks is rewritten through Skrivgridrad, not only the
        ' changed ones, so the grid on BlockForm matches the edited block list.
        For j = 1 To RegModul.BlockLista.NumberOfBlocks
            BlockForm.Skrivgridrad(j)
        Next

    End Sub

#End Region

    ''' <summary>
    ''' Parses the B source number like the A box, with 0 for text that is not numeric. VerifyBCount
    ''' then sets the label and button from the count for that number.
    ''' </summary>
    Private Sub ReplaceBTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceBTextBox.TextChanged
        Dim Tmp As String
        Dim Tmp2 As Integer
        Tmp = RegModul.BasicMethod.GetNumericInt(ReplaceBTextBox.Text)
        If IsNumeric(Tmp) Then
            Tmp2 = CInt(Tmp)
        Else
            Tmp2 = 0
        End If
        B_Replace = Tmp2
        VerifyBCount(B_Replace, B_ReplaceWith)
    End Sub

    ''' <summary>
    ''' Only B_ReplaceWith changes here. The shown count is still for B_Replace, and the new target
    ''' only decides whether apply is enabled.
    ''' </summary>
    Private Sub ReplaceBWithTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceBWithTextBox.TextChanged
        Dim Tmp As String
        Dim Tmp2 As Integer
        Tmp = RegModul.BasicMethod.GetNumericInt(ReplaceBWithTextBox.Text)
        If IsNumeric(Tmp) Then
            Tmp2 = CInt(Tmp)
        Else
            Tmp2 = 0
        End If

        B_ReplaceWith = Tmp2
        VerifyBCount(B_Replace, B_ReplaceWith)
    End Sub

    ''' <summary>
    ''' Same flow as the A apply. It asks for confirmation when B_ReplaceWith is already in use,
    ''' where No closes the window; otherwise it replaces, reports the count and redraws all grid
    ''' rows.
    ''' </summary>
    Private Sub B_ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_ApplyButton.Click
        Dim i, j As Integer
        Dim msgresult As MsgBoxResult

        If (Count_B(B_ReplaceWith) > 0) Then
            msgresult = MsgBox("B" & Str(B_ReplaceWith) & " Används redan i blocklistan. Vill du ändå använda den som ersättare ?", MsgBoxStyle.YesNo)
            If msgresult = MsgBoxResult.No Then Me.Dispose() : Exit Sub
        End If

        i = Replace_B(B_Replace, B_ReplaceWith)
        MsgBox(Str(i) & " Ställen ändrade")

        For j = 1 To RegModul.BlockLista.NumberOfBlocks
            BlockForm.Skrivgridrad(j)
        Next


    End Sub
    ''' <summary>
    ''' Rewrites the box from A_MoveUpStart, so text that failed validation reverts to the last
    ''' accepted start. Before any valid entry that value is 0.
    ''' </summary>
    Private Sub MoveAUpStartTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveAUpStartTextBox.LostFocus
        MoveAUpStartTextBox.Text = "A " & Str(A_MoveUpStart)
    End Sub

    ''' <summary>
    ''' Accepts starts from 1 to 499. Only then is A_MoveUpStart updated and apply enabled; other
    ''' text disables the button and leaves the field unchanged.
    ''' </summary>
    Private Sub MoveAUpStartTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveAUpStartTextBox.TextChanged
        Dim Start As Integer
        Dim Tmp As String
        Tmp = RegModul.BasicMethod.GetNumericInt(MoveAUpStartTextBox.Text)
        If IsNumeric(Tmp) Then
            Start = CInt(Tmp)
        Else
            Start = 0
        End If

        If Start >= 1 And Start < 500 Then
            A_MoveUpStart = Start
            ApplyMoveAUpButton.Enabled = True
        Else
            ApplyMoveAUpButton.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The range is checked again at click time, and a start outside 1 to 499 disables the button
    ''' with a beep. No conflict check is needed here: every number at or above the start moves by
    ''' the same step, so distinct numbers stay distinct.
    ''' </summary>
    Private Sub ApplyMoveAUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyMoveAUpButton.Click
        Dim i, j As Integer
        If A_MoveUpStart < 1 Or A_MoveUpStart > 499 Then ApplyMoveAUpButton.Enabled = False : Beep() : Exit Sub

        i = Move_A_Up(A_MoveUpStart)
        MsgBox(Str(i) & " Ställen ändrade")

        For j = 1 To RegModul.BlockLista.NumberOfBlocks
            BlockForm.Skrivgridrad(j)
        Next

    End Sub


    ''' <summary>
    ''' Reverts the box to the last accepted A_MoveDownStart when focus leaves, as the move-up box
    ''' does.
    ''' </summary>
    Private Sub MoveADownStartTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveADownStartTextBox.LostFocus
        MoveADownStartTextBox.Text = "A " & Str(A_MoveDownStart)
    End Sub
    ''' <summary>
    ''' Down starts must be 2 to 499, so Move_A_Down never lowers a slot below 1.
    ''' </summary>
    Private Sub MoveADownStartTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveADownStartTextBox.TextChanged
        Dim Tmp As String
        Dim Start As Integer
        Tmp = RegModul.BasicMethod.GetNumericInt(MoveADownStartTextBox.Text)
        If IsNumeric(Tmp) Then
            Start = CInt(Tmp)
        Else
            Start = 0
        End If
        If Start > 1 And Start < 500 Then
            A_MoveDownStart = Start
            ApplyMoveADownButton.Enabled = True
        Else
            ApplyMoveADownButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Refuses starts outside 2 to 500 with a beep. Before shifting, Search_A_Row looks for the
    ''' number just below the start, because those slots would share a number with the shifted start
    ''' slots. Example: start 5 with A 4 first on row 3 asks about "A 4" on row " 3"; No closes the
    ''' window with nothing changed.
    ''' </summary>
    Private Sub ApplyMoveADownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyMoveADownButton.Click
        Dim i, j, k As Integer
        Dim msgresult As MsgBoxResult

        If A_MoveDownStart < 2 Or A_MoveDownStart > 500 Then ApplyMoveADownButton.Enabled = False : Beep() : Exit Sub

        k = Search_A_Row(A_MoveDownStart - 1)
        If k > 0 Then
            msgresult = MsgBox("A" & Str(A_MoveDownStart - 1) & " Finns redan på rad " & Str(k) & ". Vill du fortsätta med operationen ?", MsgBoxStyle.YesNo)
            If msgresult = MsgBoxResult.No Then Me.Dispose() : Exit Sub
        End If

        i = Move_A_Down(A_MoveDownStart)
        MsgBox(Str(i) & " Ställen ändrade")

        For j = 1 To RegModul.BlockLista.NumberOfBlocks
            BlockForm.Skrivgridrad(j)
        Next

    End Sub

    ''' <summary>
    ''' Reverts the box to the last accepted B_MoveUpStart; the value is 0 before any valid entry.
    ''' </summary>
    Private Sub MoveBUpStartTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveBUpStartTextBox.LostFocus
        MoveBUpStartTextBox.Text = "B " & Str(B_MoveUpStart)
    End Sub

    ''' <summary>
    ''' Same 1 to 499 rule as the A move-up box. Only valid input updates B_MoveUpStart and enables
    ''' apply.
    ''' </summary>
    Private Sub MoveBUpStartTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveBUpStartTextBox.TextChanged
        Dim Start As Integer
        Dim Tmp As String
        Tmp = RegModul.BasicMethod.GetNumericInt(MoveBUpStartTextBox.Text)
        If IsNumeric(Tmp) Then
            Start = CInt(Tmp)
        Else
            Start = 0
        End If

        If Start >= 1 And Start < 500 Then
            B_MoveUpStart = Start
            ApplyMoveBUpButton.Enabled = True
        Else
            ApplyMoveBUpButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rechecks the 1 to 499 range, shifts B numbers at or above the start up by one, reports the
    ''' count and redraws every row. No clash check is needed, for the same reason as the A move up.
    ''' </summary>
    Private Sub ApplyMoveBUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyMoveBUpButton.Click
        Dim i, j As Integer
        If B_MoveUpStart < 1 Or B_MoveUpStart > 499 Then ApplyMoveBUpButton.Enabled = False : Beep() : Exit Sub

        i = Move_B_Up(B_MoveUpStart)
        MsgBox(Str(i) & " Ställen ändrade")

        For j = 1 To RegModul.BlockLista.NumberOfBlocks
            BlockForm.Skrivgridrad(j)
        Next
    End Sub

    ''' <summary>
    ''' Reverts the box to the last accepted B_MoveDownStart when focus leaves.
    ''' </summary>
    Private Sub MoveBDownStartTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveBDownStartTextBox.LostFocus
        MoveBDownStartTextBox.Text = "B " & Str(B_MoveDownStart)
    End Sub
    ''' <summary>
    ''' Down starts must be 2 to 499, keeping every lowered B slot at 1 or above.
    ''' </summary>
    Private Sub MoveBDownStartTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveBDownStartTextBox.TextChanged
        Dim Start As Integer
        Dim Tmp As String
        Tmp = RegModul.BasicMethod.GetNumericInt(MoveBDownStartTextBox.Text)
        If IsNumeric(Tmp) Then
            Start = CInt(Tmp)
        Else
            Start = 0
        End If

        If Start > 1 And Start < 500 Then
            B_MoveDownStart = Start
            ApplyMoveBDownButton.Enabled = True
        Else
            ApplyMoveBDownButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rechecks the start, then warns when B at start - 1 already exists, naming the first row
    ''' found; No closes the window with nothing changed. Otherwise it shifts the numbers down,
    ''' reports the count and redraws all rows.
    ''' </summary>
    Private Sub ApplyMoveBDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyMoveBDownButton.Click
        Dim i, j, k As Integer
        Dim msgresult As MsgBoxResult

        If B_MoveDownStart < 2 Or B_MoveDownStart > 500 Then ApplyMoveBDownButton.Enabled = False : Beep() : Exit Sub
        k = Search_B_Row(B_MoveDownStart - 1)
        If k > 0 Then
            msgresult = MsgBox("B" & Str(B_MoveDownStart - 1) & " Finns redan på rad " & Str(k) & ". Vill du fortsätta med operationen ?", MsgBoxStyle.YesNo)
            If msgresult = MsgBoxResult.No Then Me.Dispose() : Exit Sub
        End If

        i = Move_B_Down(B_MoveDownStart)
        MsgBox(Str(i) & " Ställen ändrade")

        For j = 1 To RegModul.BlockLista.NumberOfBlocks
            BlockForm.Skrivgridrad(j)
        Next
    End Sub


End Class
