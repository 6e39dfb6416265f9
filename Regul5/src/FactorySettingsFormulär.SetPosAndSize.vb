Partial Public Class FactorySettingsFormulär
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the factory left and top percentages for the alarm area into each chosen regulator
    ''' and screen, then shows a confirmation box. ObjektSelected 0 means regulators 1 to 8 and any
    ''' other value means that one regulator. BildSelected 0 means screens 1 to 20 and any other
    ''' value means that one screen.
    ''' </summary>
    Private Sub LarmRutaSetPos()
        ' The guard reads the current selection, so only object 9 or 10 beeps and leaves nothing
        ' changed. All objects means regulators 1 to 8.
        If ObjektSelected > 8 Then
            Beep()
            Exit Sub
        End If

        ' OStart and OSlut are shared form fields, and every apply method reassigns them here.
        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = 8
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' Each chosen pair gets the same two numbers. With all objects and all screens that is 8
        ' times 20, or 160 pairs. With one object and one screen it is a single pair. Index 0 of
        ' Regulator and of the per-screen arrays is never touched by these loops.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                Reg.Regulator(O).LarmAreaPosandSize.LeftProc(B) = MyFSettings.LarmRutaLeftProcFactory
                Reg.Regulator(O).LarmAreaPosandSize.TopProc(B) = MyFSettings.LarmRutaTopProcFactory
            Next
        Next

        ' Runs only when the guard passed. A beep-and-exit shows no box.
        ShowKlartMessage("Larmrutor Position ändrad.")
    End Sub
    ''' <summary>
    ''' Same selection and guard as LarmRutaSetPos, but it writes the PID area's width and height
    ''' percentages instead of its position. The position is left as it was.
    ''' </summary>
    Private Sub PIDRutaSetSize()

        ' This limit of 8 matches the regulator count used in the loop below. Selecting object 9
        ' or 10 blocks this call.
        If ObjektSelected > 8 Then
            Beep()
            Exit Sub
        End If

        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = 8
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' Loops over regulators, then screens, writing PIDRutaWidthProcFactory and
        ' PIDRutaHeightProcFactory as they stand now. Those values come from the last accepted
        ' input in the width and height boxes, or whatever MyFSettings held before.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                Reg.Regulator(O).PIDAreaPosandSize.WidthProc(B) = MyFSettings.PIDRutaWidthProcFactory
                Reg.Regulator(O).PIDAreaPosandSize.HeightProc(B) = MyFSettings.PIDRutaHeightProcFactory
            Next
        Next

        ShowKlartMessage("PID-rutor Storlek ändrad.")
    End Sub
    ''' <summary>
    ''' Sets the PID area's left and top percentages for the chosen regulators and screens. Width
    ''' and height are kept. It pairs with PIDRutaSetSize, and the two can be applied in either
    ''' order.
    ''' </summary>
    Private Sub PIDRutaSetPos()

        ' The check uses the current selection, so object 9 or 10 is blocked.
        If ObjektSelected > 8 Then
            Beep()
            Exit Sub
        End If

        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = 8
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' The values written here are the PIDRutaLeftProcFactory and PIDRutaTopProcFactory fields.
        ' These are only updated by the matching TextChanged handlers when the typed text falls in
        ' range.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                Reg.Regulator(O).PIDAreaPosandSize.LeftProc(B) = MyFSettings.PIDRutaLeftProcFactory
                Reg.Regulator(O).PIDAreaPosandSize.TopProc(B) = MyFSettings.PIDRutaTopProcFactory
            Next
        Next

        ShowKlartMessage("PID-rutor Position ändrad.")
    End Sub
    ''' <summary>
    ''' Writes the trend window's width and height percentages to Trend(O) for the chosen objects
    ''' and screens. Trend objects run from 1 to 10 rather than 1 to 8, so the guard and the full
    ''' range both use 10.
    ''' </summary>
    Private Sub TrendRutaSetSize()

        ' The guard reads the current selection, so object 11 to 20 beeps and leaves nothing
        ' changed.
        If ObjektSelected > 10 Then
            Beep()
            Exit Sub
        End If

        ' All objects here means Trend(1) through Trend(10). Selecting object 9 or 10 and then
        ' pressing a regulator button beeps.
        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = 10
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' With everything selected this writes 10 times 20, or 200 width and height pairs. Each
        ' screen index B keeps its own stored size, but all receive the same factory value.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                Trend(O).TrendAreaPosAndSize.WidthProc(B) = MyFSettings.TrendRutaWidthProcFactory
                Trend(O).TrendAreaPosAndSize.HeightProc(B) = MyFSettings.TrendRutaHeightProcFactory
            Next
        Next

        ShowKlartMessage("Trendfönster Storlek ändrad.")
    End Sub
    ''' <summary>
    ''' Moves the trend window to the factory left and top percentages on each chosen screen of each
    ''' chosen trend object. The selection rules and guard are the same as TrendRutaSetSize.
    ''' </summary>
    Private Sub TrendRutaSetPos()

        If ObjektSelected > 10 Then
            Beep()
            Exit Sub
        End If

        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = 10
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' Only LeftProc and TopProc are written. A trend window keeps the size it had on each
        ' screen.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                Trend(O).TrendAreaPosAndSize.LeftProc(B) = MyFSettings.TrendRutaLeftProcFactory
                Trend(O).TrendAreaPosAndSize.TopProc(B) = MyFSettings.TrendRutaTopProcFactory
            Next
        Next

        ShowKlartMessage("Trendfönster Position ändrad.")
    End Sub
    ''' <summary>
    ''' Applies the factory width and height to BinärRutaInfo(O).BinrutaArea for objects 1 to 10 and
    ''' screens 1 to 20, or for the single selected ones. It uses the same guard-then-select
    ''' sequence as the other per-object methods.
    ''' </summary>
    Private Sub BinRutaSetSize()

        If ObjektSelected > 10 Then
            Beep()
            Exit Sub
        End If

        ' When ObjektSelected is nonzero, the loop runs once, with O equal to that object.
        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = ClassBasicInfo.AntalBinärRutor
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' BinRutaWidthProcFactory and BinRutaHeightProcFactory are read on every pass. Changing
        ' the text boxes while this runs is not possible because it runs on the UI thread.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                BinärRutaInfo(O).BinrutaArea.WidthProc(B) = MyFSettings.BinRutaWidthProcFactory
                BinärRutaInfo(O).BinrutaArea.HeightProc(B) = MyFSettings.BinRutaHeightProcFactory
            Next
        Next

        ShowKlartMessage("Binärrutor Storlek ändrad.")
    End Sub
    ''' <summary>
    ''' Sets the position of the binary indicator boxes from BinRutaLeftProcFactory and
    ''' BinRutaTopProcFactory. Otherwise it is identical in flow to BinRutaSetSize.
    ''' </summary>
    Private Sub BinRutaSetPos()

        ' Shares the limit of 10 with the trend and button methods.
        If ObjektSelected > 10 Then
            Beep()
            Exit Sub
        End If

        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = ClassBasicInfo.AntalBinärRutor
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' Each object O has one BinrutaArea holding per-screen arrays, and B indexes those arrays.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                BinärRutaInfo(O).BinrutaArea.LeftProc(B) = MyFSettings.BinRutaLeftProcFactory
                BinärRutaInfo(O).BinrutaArea.TopProc(B) = MyFSettings.BinRutaTopProcFactory
            Next
        Next

        ShowKlartMessage("Binärrutor Position ändrad.")
    End Sub
    ''' <summary>
    ''' Applies the factory width and height to BinKnapp(O).BinknappArea for the chosen buttons and
    ''' screens. Buttons also run from 1 to 10.
    ''' </summary>
    Private Sub KnappSetSize()

        If ObjektSelected > 10 Then
            Beep()
            Exit Sub
        End If

        ' Zero selects every button object; any other number selects that one.
        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = 10
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' All objects and screens gives 200 writes of KnappWidthProcFactory and
        ' KnappHeightProcFactory.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                BinKnapp(O).BinknappArea.WidthProc(B) = MyFSettings.KnappWidthProcFactory
                BinKnapp(O).BinknappArea.HeightProc(B) = MyFSettings.KnappHeightProcFactory
            Next
        Next

        ShowKlartMessage("Knappar Storlek ändrad.")
    End Sub
    ''' <summary>
    ''' Sets button positions from KnappLeftProcFactory and KnappTopProcFactory. Unlike the other
    ''' panels, the region below has no TextChanged handler writing KnappHeightProcFactory, so
    ''' KnappSetSize applies whatever MyFSettings already holds for height.
    ''' </summary>
    Private Sub KnappSetPos()

        If ObjektSelected > 10 Then
            Beep()
            Exit Sub
        End If

        If ObjektSelected = 0 Then
            OStart = 1 : OSlut = 10
        Else
            OStart = ObjektSelected : OSlut = ObjektSelected
        End If
        If BildSelected = 0 Then
            BStart = 1 : BSlut = ClassBasicInfo.AntalBilder
        Else
            BStart = BildSelected : BSlut = BildSelected
        End If


        ' Only the left and top arrays change, so button sizes stay as they were on every screen.
        For O = OStart To OSlut
            For B As Integer = BStart To BSlut
                'Spara Regulatorbildens läge och storlek. Relativt skärmens storlek. Med proc-tal
                BinKnapp(O).BinknappArea.LeftProc(B) = MyFSettings.KnappLeftProcFactory
                BinKnapp(O).BinknappArea.TopProc(B) = MyFSettings.KnappTopProcFactory
            Next
        Next

        ShowKlartMessage("Knappar Position ändrad.")
    End Sub


    ''' <summary>
    ''' The alarm window has one size record, so only index 0 of LarmHantering.LarmRutaArea is
    ''' written. There is no object or screen selection and no guard, so this always runs
    ''' regardless of earlier calls.
    ''' </summary>
    Private Sub LarmSetSize()

        LarmHantering.LarmRutaArea.WidthProc(0) = MyFSettings.LarmWidthProcFactory
        LarmHantering.LarmRutaArea.HeightProc(0) = MyFSettings.LarmHeightProcFactory


        ShowKlartMessage("Larmfönster Storlek ändrad.")
    End Sub
    ''' <summary>
    ''' Same as LarmSetSize but for the alarm window's left and top percentages. It also ignores
    ''' ObjektSelected, BildSelected and OSlut.
    ''' </summary>
    Private Sub LarmSetPos()

        LarmHantering.LarmRutaArea.LeftProc(0) = MyFSettings.LarmLeftProcFactory
        LarmHantering.LarmRutaArea.TopProc(0) = MyFSettings.LarmTopProcFactory


        ShowKlartMessage("Larmfönster Position ändrad.")
    End Sub
    ''' <summary>
    ''' Every apply method ends here after its writes. The box is modal, so the method that called
    ''' it returns only after the user clicks OK.
    ''' </summary>
    Private Sub ShowKlartMessage(ByVal MyCaption As String)
        ' MessageBox.Show takes the body text first and the caption second. So the window title
        ' carries the passed description, such as "Knappar Position ändrad.", and the body always
        ' reads "Klart".
        MessageBox.Show("Klart", MyCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


#Region "Postion och storlek"

    ''' <summary>
    ''' The click handlers only delegate. The apply methods read MyFSettings fields that the
    ''' TextChanged handlers have already filled, so a button applies the last accepted value typed
    ''' into each box.
    ''' </summary>
    Private Sub LastPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastPosButton.Click
        LastSetPos()
    End Sub

    Private Sub LastSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastSizeButton.Click
        LastSetSize()
    End Sub

    Private Sub LastSetPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastSetPosButton.Click
        LastSetSetPos()
    End Sub

    Private Sub LastSetSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastSetSizeButton.Click
        LastSetSetSize()
    End Sub

    ''' <summary>
    ''' TextChanged fires on every keystroke, so partial input is also checked. Typing "25" first
    ''' stores 2 and then 25.
    ''' </summary>
    Private Sub LastSetLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastSetLeftTextBox.TextChanged
        Dim MyTextBox As String = LastSetLeftTextBox.Text
        ' Text that is not numeric, including an empty box, is ignored, and the field keeps its
        ' last accepted value. Clearing "25" with backspace stores 2 on the "2" step and then
        ' leaves 2 when the box is empty.
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            ' Myproc must be strictly above 1. The string comparison converts MyTextBox to a
            ' number, so the accepted range is above 1 and below 100. Input "1" is rejected, "1,5"
            ' or "1.5" is accepted depending on the current culture's decimal separator, and "100"
            ' is rejected.
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.LastSetLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the left box. Typing "150" stores 1? No, "1" is rejected, then "15" is stored
    ''' and "150" is rejected, so the field stays at 15.
    ''' </summary>
    Private Sub LastSetTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastSetTopTextBox.TextChanged
        Dim MyTextBox As String = LastSetTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.LastSetTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Width uses greater-or-equal, so 1 is accepted here while it is rejected for left and top.
    ''' The range is 1 inclusive up to but not including 100.
    ''' </summary>
    Private Sub LastSetWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastSetWidthTextBox.TextChanged
        Dim MyTextBox As String = LastSetWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.LastSetWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Delegates to RutaSetPos, which reads the RutaLeft and RutaTop factory fields set by the
    ''' handlers below.
    ''' </summary>
    Private Sub RutaPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaPosButton.Click
        RutaSetPos()
    End Sub

    Private Sub RutaSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaSizeButton.Click
        RutaSetSize()
    End Sub

    ''' <summary>
    ''' Accepts numbers above 1 and below 100 into RutaLeftProcFactory. Anything else leaves the old
    ''' value, and no message or beep tells the user.
    ''' </summary>
    Private Sub RutaLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaLeftTextBox.TextChanged
        Dim MyTextBox As String = RutaLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.RutaLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same bounds as the left box. Because values are stored per keystroke, the field can hold an
    ''' intermediate number if the user stops typing partway.
    ''' </summary>
    Private Sub RutaTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaTopTextBox.TextChanged
        Dim MyTextBox As String = RutaTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.RutaTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Width accepts 1 through values below 100. Typing "45" stores 4 and then 45.
    ''' </summary>
    Private Sub RutaWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaWidthTextBox.TextChanged
        Dim MyTextBox As String = RutaWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.RutaWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Height follows the width rule, with 1 allowed. There is no check that top plus height stays
    ''' within 100.
    ''' </summary>
    Private Sub RutaHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RutaHeightTextBox.TextChanged
        Dim MyTextBox As String = RutaHeightTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.RutaHeightProcFactory = Myproc

            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores BorRutaLeftProcFactory when the text is a number above 1 and below 100. Rejected
    ''' input is silently dropped.
    ''' </summary>
    Private Sub BorRutaLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorRutaLeftTextBox.TextChanged
        Dim MyTextBox As String = BorRutaLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.BorRutaLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' The top bound matches the left bound, so a top of exactly 1 can never be stored through this
    ''' box.
    ''' </summary>
    Private Sub BorRutaTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorRutaTopTextBox.TextChanged
        Dim MyTextBox As String = BorRutaTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.BorRutaTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Minimum width is 1, inclusive. For example, "1" is stored, while "0,5" or "0.5" is ignored.
    ''' </summary>
    Private Sub BorRutaWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorRutaWidthTextBox.TextChanged
        Dim MyTextBox As String = BorRutaWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.BorRutaWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as BorRutaWidthTextBox, with an inclusive 1 and an exclusive 100.
    ''' </summary>
    Private Sub BorRutaHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorRutaHeightTextBox.TextChanged
        Dim MyTextBox As String = BorRutaHeightTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.BorRutaHeightProcFactory = Myproc

            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the BorRuta position fields through BorRutaSetPos. The values used are those last
    ''' accepted by the two text boxes above.
    ''' </summary>
    Private Sub BorRutaPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorRutaPosButton.Click
        BorRutaSetPos()
    End Sub

    Private Sub BorRutaSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorRutaSizeButton.Click
        BorRutaSetSize()
    End Sub
    ''' <summary>
    ''' Delegates to UtRutaSetPos, which reads UtRutaLeftProcFactory and UtRutaTopProcFactory.
    ''' </summary>
    Private Sub UtRutaPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtRutaPosButton.Click
        UtRutaSetPos()
    End Sub

    Private Sub UtRutaSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtRutaSizeButton.Click
        UtRutaSetSize()
    End Sub
    ''' <summary>
    ''' The left value must lie strictly between 1 and 100, and each keystroke that passes
    ''' overwrites UtRutaLeftProcFactory.
    ''' </summary>
    Private Sub UtRutaLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtRutaLeftTextBox.TextChanged
        Dim MyTextBox As String = UtRutaLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.UtRutaLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text, such as a lone minus sign while typing, is ignored, and the previous top
    ''' value stays.
    ''' </summary>
    Private Sub UtRutaTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtRutaTopTextBox.TextChanged
        Dim MyTextBox As String = UtRutaTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.UtRutaTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Width accepts 1 as the lowest value, unlike the left and top boxes, which need more than 1.
    ''' </summary>
    Private Sub UtRutaWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtRutaWidthTextBox.TextChanged
        Dim MyTextBox As String = UtRutaWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.UtRutaWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Height is stored on each valid keystroke. "99,9" or "99.9" is accepted, and "100" is not.
    ''' </summary>
    Private Sub UtRutaHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtRutaHeightTextBox.TextChanged
        Dim MyTextBox As String = UtRutaHeightTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.UtRutaHeightProcFactory = Myproc

            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs LarmRutaSetPos, which writes this panel's left and top into every selected regulator.
    ''' Its guard turns the click into a beep when object 9 or 10 is selected.
    ''' </summary>
    Private Sub LarmRutaPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmRutaPosButton.Click
        LarmRutaSetPos()
    End Sub

    Private Sub LarmRutaSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmRutaSizeButton.Click
        LarmRutaSetSize()
    End Sub
    ''' <summary>
    ''' Feeds LarmRutaLeftProcFactory, which LarmRutaSetPos copies into
    ''' Reg.Regulator(O).LarmAreaPosandSize.LeftProc.
    ''' </summary>
    Private Sub LarmRutaLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmRutaLeftTextBox.TextChanged
        Dim MyTextBox As String = LarmRutaLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.LarmRutaLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Feeds LarmRutaTopProcFactory for LarmRutaSetPos, and accepts only values above 1 and below
    ''' 100.
    ''' </summary>
    Private Sub LarmRutaTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmRutaTopTextBox.TextChanged
        Dim MyTextBox As String = LarmRutaTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.LarmRutaTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Width accepts 1 up to below 100 into LarmRutaWidthProcFactory.
    ''' </summary>
    Private Sub LarmRutaWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmRutaWidthTextBox.TextChanged
        Dim MyTextBox As String = LarmRutaWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.LarmRutaWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Height uses the same inclusive lower bound of 1 as width.
    ''' </summary>
    Private Sub LarmRutaHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarmRutaHeightTextBox.TextChanged
        Dim MyTextBox As String = LarmRutaHeightTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.LarmRutaHeightProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs PIDRutaSetPos. The guard there blocks the click if the selected object is above
    ''' 8.
    ''' </summary>
    Private Sub PIDRutaPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIDRutaPosButton.Click
        PIDRutaSetPos()
    End Sub

    Private Sub PIDRutaSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIDRutaSizeButton.Click
        PIDRutaSetSize()
    End Sub
    ''' <summary>
    ''' Supplies PIDRutaLeftProcFactory. A value like 50 places the PID area's left edge at 50
    ''' percent in every selected regulator and screen.
    ''' </summary>
    Private Sub PIDRutaLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIDRutaLeftTextBox.TextChanged
        Dim MyTextBox As String = PIDRutaLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.PIDRutaLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Supplies PIDRutaTopProcFactory, with the same exclusive bounds of 1 and 100.
    ''' </summary>
    Private Sub PIDRutaTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIDRutaTopTextBox.TextChanged
        Dim MyTextBox As String = PIDRutaTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.PIDRutaTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Supplies PIDRutaWidthProcFactory for PIDRutaSetSize, with 1 allowed.
    ''' </summary>
    Private Sub PIDRutaWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIDRutaWidthTextBox.TextChanged
        Dim MyTextBox As String = PIDRutaWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.PIDRutaWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Supplies PIDRutaHeightProcFactory. Only values from 1 up to below 100 are kept.
    ''' </summary>
    Private Sub PIDRutaHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PIDRutaHeightTextBox.TextChanged
        Dim MyTextBox As String = PIDRutaHeightTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.PIDRutaHeightProcFactory = Myproc

            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs TrendRutaSetPos, whose limit of 10 lets it follow any earlier apply call.
    ''' </summary>
    Private Sub TrendRutaPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendRutaPosButton.Click
        TrendRutaSetPos()
    End Sub

    Private Sub TrendRutaSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendRutaSizeButton.Click
        TrendRutaSetSize()
    End Sub
    ''' <summary>
    ''' Sets TrendRutaLeftProcFactory for all trend objects, or the selected one, when
    ''' TrendRutaSetPos is next pressed.
    ''' </summary>
    Private Sub TrendRutaLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendRutaLeftTextBox.TextChanged
        Dim MyTextBox As String = TrendRutaLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.TrendRutaLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Same left and top rule: the value must be above 1 and below 100.
    ''' </summary>
    Private Sub TrendRutaTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendRutaTopTextBox.TextChanged
        Dim MyTextBox As String = TrendRutaTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.TrendRutaTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Trend width accepts 1 inclusive. The value is applied per screen by TrendRutaSetSize.
    ''' </summary>
    Private Sub TrendRutaWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendRutaWidthTextBox.TextChanged
        Dim MyTextBox As String = TrendRutaWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.TrendRutaWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Trend height follows the width bounds. Partial typing stores intermediate values.
    ''' </summary>
    Private Sub TrendRutaHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrendRutaHeightTextBox.TextChanged
        Dim MyTextBox As String = TrendRutaHeightTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.TrendRutaHeightProcFactory = Myproc

            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs BinRutaSetPos for BinärRutaInfo objects 1 to 10, or the selected one.
    ''' </summary>
    Private Sub BinRutaPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinRutaPosButton.Click
        BinRutaSetPos()
    End Sub

    Private Sub BinRutaSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinRutaSizeButton.Click
        BinRutaSetSize()
    End Sub
    ''' <summary>
    ''' Stores BinRutaLeftProcFactory from text above 1 and below 100.
    ''' </summary>
    Private Sub BinRutaLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinRutaLeftTextBox.TextChanged
        Dim MyTextBox As String = BinRutaLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.BinRutaLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores BinRutaTopProcFactory under the same exclusive bounds.
    ''' </summary>
    Private Sub BinRutaTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinRutaTopTextBox.TextChanged
        Dim MyTextBox As String = BinRutaTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.BinRutaTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binary box width accepts 1 through values below 100.
    ''' </summary>
    Private Sub BinRutaWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinRutaWidthTextBox.TextChanged
        Dim MyTextBox As String = BinRutaWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.BinRutaWidthProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Binary box height uses the same inclusive lower bound as width.
    ''' </summary>
    Private Sub BinRutaHeightTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinRutaHeightTextBox.TextChanged
        Dim MyTextBox As String = BinRutaHeightTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.BinRutaHeightProcFactory = Myproc

            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs KnappSetPos with the button left and top fields.
    ''' </summary>
    Private Sub KnappPosButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappPosButton.Click
        KnappSetPos()
    End Sub

    Private Sub KnappSizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappSizeButton.Click
        KnappSetSize()
    End Sub
    ''' <summary>
    ''' Stores KnappLeftProcFactory when the typed value is above 1 and below 100.
    ''' </summary>
    Private Sub KnappLeftTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappLeftTextBox.TextChanged
        Dim MyTextBox As String = KnappLeftTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.KnappLeftProcFactory = Myproc

            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores KnappTopProcFactory under the same rule as the left box.
    ''' </summary>
    Private Sub KnappTopTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappTopTextBox.TextChanged
        Dim MyTextBox As String = KnappTopTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc > 1 And MyTextBox < 100 Then
                MyFSettings.KnappTopProcFactory = Myproc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Button width accepts 1 inclusive and stays below 100. KnappSetSize applies it together with
    ''' the current KnappHeightProcFactory.
    ''' </summary>
    Private Sub KnappWidthTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KnappWidthTextBox.TextChanged
        Dim MyTextBox As String = KnappWidthTextBox.Text
        If IsNumeric(MyTextBox) Then
            Dim Myproc As Single = CSng(MyTextBox)
            If Myproc >= 1 And MyTextBox < 100 Then
                MyFSettings.KnappWidthProcFactory = Myproc

            End If
        End If
    End Sub


#End Region

End Class
