Partial Public Class GrafikManometerFormular
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The unit text is already copied into the gauge on every keystroke by the TextChanged
    ''' handler, so losing focus only triggers the apply step.
    ''' </summary>
    Private Sub Unit3TextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Unit3TextBox.LostFocus
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub Unit3TextBox_TextChanged(sender As Object, e As EventArgs) Handles Unit3TextBox.TextChanged
        MyGrafikManometerObjekt.UnitText(3) = Me.Unit3TextBox.Text
    End Sub
    ''' <summary>
    ''' The flag is stored first so that PopulateForm reads the new state back into the controls,
    ''' and the configuration is applied after that.
    ''' </summary>
    Private Sub BGInvisbleCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BGInvisbleCheckBox.CheckedChanged
        MyGrafikManometerObjekt.BGInvisible = BGInvisbleCheckBox.Checked
        PopulateForm()
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub UnitYOffsetTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles UnitYOffsetTextBox.LostFocus
        Dim myStringValue As String = UnitYOffsetTextBox.Text
        ' CInt rounds fractions, for example "2.6" becomes 3. Zero, negative or non-numeric input
        ' turns the box red and leaves the gauge's offset unchanged.
        If IsNumeric(myStringValue) Then
            Dim myValue As Integer = CInt(myStringValue)
            If myValue > 0 Then
                ' Str pads positive numbers with a leading space, so 3 is shown as " 3".
                UnitYOffsetTextBox.Text = Str(myValue)
                MyGrafikManometerObjekt.UnitYOffset = myValue
            Else
                UnitYOffsetTextBox.BackColor = Color.Red
            End If
        Else
            UnitYOffsetTextBox.BackColor = Color.Red
        End If
        ' This runs on every focus loss, whether or not the entry was accepted.
        ApplyNewManometerConfiguration()
    End Sub

    ''' <summary>
    ''' Any edit clears the red mark, and the next focus loss checks the text again. Rewriting the
    ''' text after a valid entry also lands here and leaves the box white.
    ''' </summary>
    Private Sub UnitYOffsetTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitYOffsetTextBox.TextChanged

        UnitYOffsetTextBox.BackColor = Color.White
    End Sub

    Private Sub MajorTickLengthTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MajorTickLengthTextBox.LostFocus
        Dim myMajorTickLength As Double
        Dim myStringValue As String = MajorTickLengthTextBox.Text
        If IsNumeric(myStringValue) Then
            ' FormatNumber only changes what is shown. The gauge keeps full precision, so "2.345"
            ' is displayed as "2.3" but stored as 2.345.
            myMajorTickLength = CDbl(myStringValue)
            If myMajorTickLength > 0 Then
                MajorTickLengthTextBox.Text = FormatNumber(myMajorTickLength, 1)
                MyGrafikManometerObjekt.MajorTickLength = myMajorTickLength
            Else
                MajorTickLengthTextBox.BackColor = Color.Red
            End If
        Else
            MajorTickLengthTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub MajorTickLengthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MajorTickLengthTextBox.TextChanged

        MajorTickLengthTextBox.BackColor = Color.White
    End Sub

    Private Sub MinorTickLengthTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MinorTickLengthTextBox.LostFocus
        Dim myMinorTickLength As Double
        Dim myStringValue As String = MinorTickLengthTextBox.Text
        ' This follows the same rule as the major tick: the value must be numeric and strictly
        ' positive, otherwise the box turns red and the stored length is kept.
        If IsNumeric(myStringValue) Then
            myMinorTickLength = CDbl(myStringValue)
            If myMinorTickLength > 0 Then
                MinorTickLengthTextBox.Text = FormatNumber(myMinorTickLength, 1)
                MyGrafikManometerObjekt.MinorTickLength = myMinorTickLength
            Else
                MinorTickLengthTextBox.BackColor = Color.Red
            End If
        Else
            MinorTickLengthTextBox.BackColor = Color.Red
        End If
        ApplyNewManometerConfiguration()
    End Sub

    Private Sub MinorTickLengthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinorTickLengthTextBox.TextChanged

        MinorTickLengthTextBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The comment is stored on every keystroke, and no apply step runs here.
    ''' </summary>
    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged

        MyGrafikManometerObjekt.Comment = CommentTextBox.Text
    End Sub

    Private Sub LeftButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftButton.Click
        ' The guard stops the width from going below zero. After each change the label is resized
        ' from the gauge object itself, and the position boxes are refreshed.
        If MyGrafikManometerObjekt.BreddP > 0 Then
            MyGrafikManometerObjekt.BreddP -= 1
            MyGrafikManometerObjekt.SizeManometerlabel(MyGrafikManometerObjekt)
            PopulatePosTextBoxes()
        End If
    End Sub

    ''' <summary>
    ''' This handler sets no upper bound on the width.
    ''' </summary>
    Private Sub RightButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightButton.Click

        MyGrafikManometerObjekt.BreddP += 1
        MyGrafikManometerObjekt.SizeManometerlabel(MyGrafikManometerObjekt)
        PopulatePosTextBoxes()
    End Sub

    ''' <summary>
    ''' This handler refreshes the form without calling the apply step, unlike the background
    ''' checkbox.
    ''' </summary>
    Private Sub OwnTimerUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnTimerUsedCheckBox.CheckedChanged
        MyGrafikManometerObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        PopulateForm()
    End Sub

    Private Sub UpdateRateTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateRateTextBox.LostFocus
        Dim myUpdateRate As Single
        Dim myStringValue As String = UpdateRateTextBox.Text
        ' CSng parses into a Single. A value is accepted only when it is numeric and greater than
        ' zero, for example "0" turns the box red.
        If IsNumeric(myStringValue) Then
            myUpdateRate = CSng(myStringValue)
            If myUpdateRate > 0 Then
                UpdateRateTextBox.Text = CStr(myUpdateRate)
                MyGrafikManometerObjekt.UpdateRate = myUpdateRate
            Else
                UpdateRateTextBox.BackColor = Color.Red
            End If
        Else
            UpdateRateTextBox.BackColor = Color.Red
        End If
        ' This field finishes with ValidationCheck, while the other numeric fields call
        ' ApplyNewManometerConfiguration.
        ValidationCheck()
    End Sub

    ''' <summary>
    ''' Every text change copies the checkbox state into OwnTimerUsed, discards any exception from
    ''' that assignment, and then refreshes the form.
    ''' </summary>
    Private Sub UpdateRateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateRateTextBox.TextChanged
        Try
            MyGrafikManometerObjekt.OwnTimerUsed = OwnTimerUsedCheckBox.Checked
        Catch ex As Exception

        End Try

        PopulateForm()
    End Sub
End Class
