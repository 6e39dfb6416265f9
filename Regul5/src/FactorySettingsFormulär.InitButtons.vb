Partial Public Class FactorySettingsFormulär
    Inherits System.Windows.Forms.Form

    Private Sub KnappHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappHeightTextBox.TextChanged
        Dim tempStr As String
        Dim tempFloat As Single
        tempStr = KnappHeightTextBox.Text
        ' Text that is not numeric, or lies outside 1 up to but not including 100, is ignored and
        ' the previous KnappHeightProcFactory stays in place, so an empty box or partial typing
        ' never clears it.
        If IsNumeric(tempStr) Then
            tempFloat = CSng(tempStr)
            If (tempFloat >= 1.0) And (tempStr < 100.0) Then
                MyFSettings.KnappHeightProcFactory = tempFloat
            End If
        End If
    End Sub

    Private Sub ObjektNrTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjektNrTextbox.TextChanged
        Dim tempStr As String
        Dim tempInteger As Int32
        tempStr = ObjektNrTextbox.Text
        If IsNumeric(tempStr) AndAlso Math.Abs(CDbl(tempStr)) <= 20 Then
            ' Going through Single lets decimal text through, and CInt rounds half to even, so
            ' "2.5" selects 2 and "3.5" selects 4.
            tempInteger = CInt(CSng(tempStr))
            ' Only 0 to 20 is accepted; anything else leaves the previous selection, so the box
            ' may show a number that is not the one in use.
            If (tempInteger >= 0) Then
                ObjektSelected = tempInteger
            End If
        End If
    End Sub

    Private Sub BildNrTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BildNrTextbox.TextChanged
        Dim tempStr As String
        Dim tempInteger As Int32
        tempStr = BildNrTextbox.Text
        If IsNumeric(tempStr) AndAlso Math.Abs(CDbl(tempStr)) <= 20 Then
            tempInteger = CInt(CSng(tempStr))
            ' Same 0 to 20 rule and the same rounding as the object number.
            If (tempInteger >= 0) Then
                BildSelected = tempInteger
            End If
        End If
    End Sub


    Private Sub RutaInitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaInitButton.Click
        Dim j As Integer
        ' A selected number above 8 has no regulator, so this beeps and returns without rebuilding
        ' any regulator.
        If ObjektSelected > 8 Then
            Beep()
            Return
        End If
        ' Regulators span 1 to 8: with 0 selected all eight are rebuilt, and with 3 selected only
        ' Regulator(3) is.
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = 8
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        For j = OStart To OSlut Step 1
            Reg.Regulator(j) = New ClassRegulator(j)
        Next
        ShowKlartMessage("Regulatorer initierade.")
    End Sub

    Private Sub LastInitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastInitButton.Click
        Dim j As Integer
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassLastInfo.AntalLaster
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        For j = OStart To OSlut Step 1
            LastInfo.Last(j) = New ClassLaster(j)
        Next
        ' InitLaster is called once, after every entry in the chosen range has been replaced, not
        ' once per entry.
        LastInfo.InitLaster()
        ShowKlartMessage("Laster initierade.")
    End Sub

    Private Sub TrendInitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendInitButton.Click
        Dim j As Integer
        ' Trends use the range 1 to 20, like loads and buttons.
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassBasicInfo.AntalTrender
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        For j = OStart To OSlut Step 1
            Trend(j) = New ClassTrender(j)
        Next
        ShowKlartMessage("Trender initierade.")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim j As Integer
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassLastInfo.AntalLaster
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        For j = OStart To OSlut Step 1
            LastInfo.Last(j) = New ClassLaster(j)
        Next
        LastInfo.InitLaster()
        ShowKlartMessage("Laster initierade.")
    End Sub

    Private Sub BinRutorInitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinRutorInitButton.Click
        Dim j As Integer
        ' Binary panels span 1 to 10 when all are chosen, half the range used for loads, trends
        ' and buttons.
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassBasicInfo.AntalBinärRutor
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        For j = OStart To OSlut Step 1
            BinärRutaInfo(j) = New ClassBinärRutor(j)
        Next
        ShowKlartMessage("Binärrutor initierade.")
    End Sub

    Private Sub KnappInitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappInitButton.Click
        Dim j As Integer
        If ObjektSelected = 0 Then
            OStart = 1
            OSlut = ClassBasicInfo.AntalKnappar
        Else
            OStart = ObjektSelected
            OSlut = ObjektSelected
        End If
        For j = OStart To OSlut Step 1
            BinKnapp(j) = New ClassKnappar(j)
        Next
        ShowKlartMessage("Knappar initierade.")
    End Sub

    ''' <summary>
    ''' Position and size of the alarm window are applied by separate buttons, each from the
    ''' percentages stored through the larm text boxes.
    ''' </summary>
    Private Sub LarmPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmPosButton.Click
        LarmSetPos()
    End Sub

    Private Sub LarmSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmSizeButton.Click
        LarmSetSize()
    End Sub

    Private Sub LarmLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmLeftTextBox.TextChanged
        Dim tempStr As String
        Dim tempFloat As Single
        tempStr = LarmLeftTextBox.Text
        If IsNumeric(tempStr) Then
            tempFloat = CSng(tempStr)
            ' Left and Top must be strictly above 1, while Width and Height also accept exactly 1;
            ' values of 100 or more are ignored by all four boxes.
            If (tempFloat > 1.0) And (tempStr < 100.0) Then
                MyFSettings.LarmLeftProcFactory = tempFloat
            End If
        End If
    End Sub

    Private Sub LarmTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmTopTextBox.TextChanged
        Dim tempStr As String
        Dim tempFloat As Single
        tempStr = LarmTopTextBox.Text
        If IsNumeric(tempStr) Then
            tempFloat = CSng(tempStr)
            If (tempFloat > 1.0) And (tempStr < 100.0) Then
                MyFSettings.LarmTopProcFactory = tempFloat
            End If
        End If
    End Sub

    Private Sub LarmWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmWidthTextBox.TextChanged
        Dim tempStr As String
        Dim tempFloat As Single
        tempStr = LarmWidthTextBox.Text
        If IsNumeric(tempStr) Then
            tempFloat = CSng(tempStr)
            If (tempFloat >= 1.0) And (tempStr < 100.0) Then
                MyFSettings.LarmWidthProcFactory = tempFloat
            End If
        End If
    End Sub

    Private Sub LarmHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmHeightTextBox.TextChanged
        Dim tempStr As String
        Dim tempFloat As Single
        tempStr = LarmHeightTextBox.Text
        If IsNumeric(tempStr) Then
            tempFloat = CSng(tempStr)
            If (tempFloat >= 1.0) And (tempStr < 100.0) Then
                MyFSettings.LarmHeightProcFactory = tempFloat
            End If
        End If
    End Sub

    Private Sub LarmInitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmInitButton.Click
        ' The whole alarm handler is replaced in one step; the selected object number plays no
        ' part here.
        LarmHantering = New ClassLarmHantering
        ShowKlartMessage("Larmfönster initierat.")
    End Sub

End Class
