''' <summary>
''' Holds one window's position and size as percentages of BasicInfo.WorkArea, one value per screen
''' view, so a layout can follow a change of screen size. The Store methods turn pixels into
''' percentages, SaveToKonfigfile and GetAreaFromMyStrings persist them, and the Get…InPix methods
''' turn them back into pixels.
''' </summary>
<Serializable()> Public Class ClassPosAndSize
    ''' <summary>
    ''' Percentage arrays indexed by screen view (Bild); the constructor fills indexes 1 to Size and
    ''' leaves index 0 at zero, and StoreLarmArea is the only method here that writes index 0.
    ''' </summary>
    Public LeftProc() As Single
    Public TopProc() As Single
    Public WidthProc() As Single
    Public HeightProc() As Single
    ''' <summary>
    ''' Index of the owning entry in the shared collections (Reg.Regulator, LastInfo.Last, Trend,
    ''' BinKnapp, BinärRutaInfo, RegForm and the others) that the Store and Get methods reach
    ''' through Me.Tag.
    ''' </summary>
    Public Tag As Integer

    Public Sub New(ByVal MyTag As Integer, ByVal Size As Integer)
        ' Size is clamped to at least 1, so index 1 always exists; ReDim with bound Size gives
        ' Size+1 elements, 0 to Size.
        If Size < 1 Then Size = 1
        ReDim LeftProc(Size), TopProc(Size), WidthProc(Size), HeightProc(Size)
        For i1 As Integer = 1 To Size
            ' Default layout is 10% left, 11% top, 26% wide and 27% high; on a 1920×1040 work area
            ' that is left 192, top 114, width 499 and height 281 pixels.
            LeftProc(i1) = 10 : TopProc(i1) = 11 : WidthProc(i1) = 26 : HeightProc(i1) = 27
        Next
        Tag = MyTag
    End Sub

    ''' <summary>
    ''' Writes the four values for view Bild as separate lines in the order Left, Top, Width,
    ''' Height, which is the order GetAreaFromMyStrings reads back.
    ''' </summary>
    Public Sub SaveToKonfigfile(ByVal objWriter As System.IO.StreamWriter, ByVal Tag As Integer, ByVal Bild As Integer)

        objWriter.WriteLine(LeftProc(Bild))
        objWriter.WriteLine(TopProc(Bild))
        objWriter.WriteLine(WidthProc(Bild))
        objWriter.WriteLine(HeightProc(Bild))
    End Sub

    ''' <summary>
    ''' Pos points at the entry just before the first value and is passed ByRef, so it leaves
    ''' pointing at the last value read; for example, Pos = 10 reads entries 11 to 14 and returns
    ''' 14, so the caller can go on reading from there.
    ''' </summary>
    Public Sub GetAreaFromMyStrings(ByRef Pos As Integer, ByVal Bild As Integer)

        Dim Sträng As String
        Pos = Pos + 1 : Sträng = BasicInfo.Mystrings(Pos) : LeftProc(Bild) = BasicMethod.ConvertToCorrectDecimalSeparator(Sträng)
        Pos = Pos + 1 : Sträng = BasicInfo.Mystrings(Pos) : TopProc(Bild) = BasicMethod.ConvertToCorrectDecimalSeparator(Sträng)
        Pos = Pos + 1 : Sträng = BasicInfo.Mystrings(Pos) : WidthProc(Bild) = BasicMethod.ConvertToCorrectDecimalSeparator(Sträng)
        Pos = Pos + 1 : Sträng = BasicInfo.Mystrings(Pos) : HeightProc(Bild) = BasicMethod.ConvertToCorrectDecimalSeparator(Sträng)
    End Sub

    ''' <summary>
    ''' Stores RegForm(Me.Tag)'s bounds into the RegAreaPosAndSize of Reg.Regulator(Me.Tag), not
    ''' into the fields of this instance unless the two are the same object.
    ''' </summary>
    Public Sub StoreRegRutaArea(ByVal Bild As Integer)
        Dim Tag As Integer
        Tag = Reg.Regulator(Me.Tag).RegAreaPosAndSize.Tag
        ' The / operator divides in floating point, so fractions are kept before CSng; for
        ' example, Left 480 on a width of 1920 gives 25.
        Reg.Regulator(Me.Tag).RegAreaPosAndSize.LeftProc(Bild) = CSng(RegForm(Me.Tag).Left / BasicInfo.WorkArea.Width * 100)
        Reg.Regulator(Me.Tag).RegAreaPosAndSize.TopProc(Bild) = CSng(RegForm(Me.Tag).Top / BasicInfo.WorkArea.Height * 100)
        Reg.Regulator(Me.Tag).RegAreaPosAndSize.WidthProc(Bild) = CSng(RegForm(Me.Tag).Width / BasicInfo.WorkArea.Width * 100)
        Reg.Regulator(Me.Tag).RegAreaPosAndSize.HeightProc(Bild) = CSng(RegForm(Me.Tag).Height / BasicInfo.WorkArea.Height * 100)
    End Sub
    ''' <summary>
    ''' Same conversion for the load label, whose coordinates are taken relative to the work area
    ''' like those of a form.
    ''' </summary>
    Public Sub StoreLastrutaPosAndSize(ByVal Bild As Integer)
        LastInfo.Last(Me.Tag).LastLabelArea.LeftProc(Bild) = CSng(LastInfo.Last(Me.Tag).LastLabel.Left / BasicInfo.WorkArea.Width * 100)
        LastInfo.Last(Me.Tag).LastLabelArea.TopProc(Bild) = CSng(LastInfo.Last(Me.Tag).LastLabel.Top / BasicInfo.WorkArea.Height * 100)
        LastInfo.Last(Me.Tag).LastLabelArea.WidthProc(Bild) = CSng(LastInfo.Last(Me.Tag).LastLabel.Width / BasicInfo.WorkArea.Width * 100)
        LastInfo.Last(Me.Tag).LastLabelArea.HeightProc(Bild) = CSng(LastInfo.Last(Me.Tag).LastLabel.Height / BasicInfo.WorkArea.Height * 100)
    End Sub
    Public Sub StoreTrendRutaPosAndSize(ByVal Bild As Integer)

        Trend(Me.Tag).TrendAreaPosAndSize.LeftProc(Bild) = CSng(TrendChartForm(Me.Tag).Left / BasicInfo.WorkArea.Width * 100)
        Trend(Me.Tag).TrendAreaPosAndSize.TopProc(Bild) = CSng(TrendChartForm(Me.Tag).Top / BasicInfo.WorkArea.Height * 100)
        Trend(Me.Tag).TrendAreaPosAndSize.WidthProc(Bild) = CSng(TrendChartForm(Me.Tag).Width / BasicInfo.WorkArea.Width * 100)
        Trend(Me.Tag).TrendAreaPosAndSize.HeightProc(Bild) = CSng(TrendChartForm(Me.Tag).Height / BasicInfo.WorkArea.Height * 100)
    End Sub
    ''' <summary>
    ''' PIDsetForm is a single form, and its bounds are filed under the regulator chosen by Me.Tag.
    ''' </summary>
    Public Sub StorePIDRutaPosAndSize(ByVal Bild As Integer)
        Dim Tag As Integer
        Tag = Reg.Regulator(Me.Tag).RegAreaPosAndSize.Tag
        Reg.Regulator(Me.Tag).PIDAreaPosandSize.LeftProc(Bild) = CSng(PIDsetForm.Left / BasicInfo.WorkArea.Width * 100)
        Reg.Regulator(Me.Tag).PIDAreaPosandSize.TopProc(Bild) = CSng(PIDsetForm.Top / BasicInfo.WorkArea.Height * 100)
        Reg.Regulator(Me.Tag).PIDAreaPosandSize.WidthProc(Bild) = CSng(PIDsetForm.Width / BasicInfo.WorkArea.Width * 100)
        Reg.Regulator(Me.Tag).PIDAreaPosandSize.HeightProc(Bild) = CSng(PIDsetForm.Height / BasicInfo.WorkArea.Height * 100)


    End Sub
    ''' <summary>
    ''' Uses the Tag field and writes at index BasicInfo.VBild, the view index taken from BasicInfo.
    ''' </summary>
    Public Sub StoreKnappArea(ByVal Bild As Integer)
        BinKnapp(Tag).BinknappArea.LeftProc(BasicInfo.VBild) = CSng(BinButton(Tag).Left / BasicInfo.WorkArea.Width * 100)
        BinKnapp(Tag).BinknappArea.TopProc(BasicInfo.VBild) = CSng(BinButton(Tag).Top / BasicInfo.WorkArea.Height * 100)
        BinKnapp(Tag).BinknappArea.WidthProc(BasicInfo.VBild) = CSng(BinButton(Tag).Width / BasicInfo.WorkArea.Width * 100)
        BinKnapp(Tag).BinknappArea.HeightProc(BasicInfo.VBild) = CSng(BinButton(Tag).Height / BasicInfo.WorkArea.Height * 100)
    End Sub
    Public Sub StoreBinRutaArea(ByVal Bild As Integer)
        BinärRutaInfo(Tag).BinrutaArea.LeftProc(BasicInfo.VBild) = CSng(BinrutaForm(Tag).Left / BasicInfo.WorkArea.Width * 100)
        BinärRutaInfo(Tag).BinrutaArea.TopProc(BasicInfo.VBild) = CSng(BinrutaForm(Tag).Top / BasicInfo.WorkArea.Height * 100)
        BinärRutaInfo(Tag).BinrutaArea.WidthProc(BasicInfo.VBild) = CSng(BinrutaForm(Tag).Width / BasicInfo.WorkArea.Width * 100)
        BinärRutaInfo(Tag).BinrutaArea.HeightProc(BasicInfo.VBild) = CSng(BinrutaForm(Tag).Height / BasicInfo.WorkArea.Height * 100)

    End Sub

    ''' <summary>
    ''' Does nothing until the work area has been calculated, so a zero work area size is never used
    ''' as a divisor; values are written only while Sender is visible.
    ''' </summary>
    Public Sub StoreLarmArea(ByVal Bild As Integer, ByVal Sender As Object)
        If BasicInfo.WorkAreaCalculated = False Then
            Exit Sub
        End If
        If Sender.visible = True Then
            ' Sender is typed Object, so Left, Top, Width, Height and visible are resolved by late
            ' binding; index 0 keeps one alarm layout for all views.
            LarmHantering.LarmRutaArea.LeftProc(0) = CSng((Sender.Left / BasicInfo.WorkArea.Width) * 100)
            LarmHantering.LarmRutaArea.TopProc(0) = CSng((Sender.Top / BasicInfo.WorkArea.Height) * 100)
            LarmHantering.LarmRutaArea.WidthProc(0) = CSng(Sender.Width / BasicInfo.WorkArea.Width * 100)
            LarmHantering.LarmRutaArea.HeightProc(0) = CSng(Sender.Height / BasicInfo.WorkArea.Height * 100)
        End If

    End Sub
    ''' <summary>
    ''' Returns the client-area width of RegForm(Me.Tag). It returns 0 when Tag is 9 or more, a
    ''' check made before RegForm is indexed, or when that form is Nothing.
    ''' </summary>
    Public Function GetRegRutaInnerWidthInPix() As Integer
        GetRegRutaInnerWidthInPix = 0
        If Me.Tag >= 9 Then
            Return 0
        End If
        ' Exit Function returns the 0 assigned above.
        If IsNothing(RegForm(Me.Tag)) Then Exit Function
        GetRegRutaInnerWidthInPix = RegForm(Tag).ClientRectangle.Width


    End Function
    Public Function GetRegRutaInnerHeightInPix() As Integer
        GetRegRutaInnerHeightInPix = 0
        If Me.Tag >= 9 Then
            Return 0
        End If
        If IsNothing(RegForm(Tag)) Then Exit Function

        GetRegRutaInnerHeightInPix = RegForm(Me.Tag).ClientRectangle.Height

    End Function
    ''' <summary>
    ''' Reverses the Store conversion: percent × work-area size ÷ 100. Assigning to Integer rounds
    ''' to nearest (ties to even), so 25% of 1920 gives 480.
    ''' </summary>
    Public Function GetLastRutaLeftPosInPix(ByVal Bild As Integer) As Integer

        GetLastRutaLeftPosInPix = LastInfo.Last(Me.Tag).LastLabelArea.LeftProc(Bild) * BasicInfo.WorkArea.Width / 100
    End Function
    Public Function GetLastRutaTopPosInPix(ByVal Bild As Integer) As Integer

        GetLastRutaTopPosInPix = LastInfo.Last(Me.Tag).LastLabelArea.TopProc(Bild) * BasicInfo.WorkArea.Height / 100
    End Function
    Public Function GetLastRutaWidthInPix(ByVal Bild As Integer) As Integer

        GetLastRutaWidthInPix = LastInfo.Last(Me.Tag).LastLabelArea.WidthProc(Bild) * BasicInfo.WorkArea.Width / 100
    End Function
    Public Function GetLastRutaHeightInPix(ByVal Bild As Integer) As Integer

        GetLastRutaHeightInPix = LastInfo.Last(Me.Tag).LastLabelArea.HeightProc(Bild) * BasicInfo.WorkArea.Height / 100
    End Function
    ''' <summary>
    ''' Trend getters work the same way on Trend(Me.Tag).TrendAreaPosAndSize.
    ''' </summary>
    Public Function GetTrendRutaLeftPosInPix(ByVal Bild As Integer) As Integer

        GetTrendRutaLeftPosInPix = Trend(Me.Tag).TrendAreaPosAndSize.LeftProc(Bild) * BasicInfo.WorkArea.Width / 100

    End Function
    Public Function GetTrendRutaTopPosInPix(ByVal Bild As Integer) As Integer

        GetTrendRutaTopPosInPix = Trend(Me.Tag).TrendAreaPosAndSize.TopProc(Bild) * BasicInfo.WorkArea.Height / 100

    End Function
    Public Function GetTrendRutaWidthInPix(ByVal Bild As Integer) As Integer

        GetTrendRutaWidthInPix = Trend(Me.Tag).TrendAreaPosAndSize.WidthProc(Bild) * BasicInfo.WorkArea.Width / 100

    End Function
    Public Function GetTrendRutaHeightInPix(ByVal Bild As Integer) As Integer

        GetTrendRutaHeightInPix = Trend(Me.Tag).TrendAreaPosAndSize.HeightProc(Bild) * BasicInfo.WorkArea.Height / 100

    End Function
    ''' <summary>
    ''' LastNr 0 means no label. Otherwise, the Created flag makes sure the label is added to
    ''' HuvudFormulär only once before it is positioned.
    ''' </summary>
    Public Sub SetLastLabelSizeAndPos(ByVal LastNr As Integer, ByVal Bild As Integer)
        If LastNr = 0 Then Return
        If LastInfo.Last(LastNr).Created = False Then
            HuvudFormulär.Controls.Add(LastInfo.Last(LastNr).LastLabel)
            LastInfo.Last(LastNr).Created = True
        End If

        ' If the top lands above 25 pixels, it is set to 25 pixels, stored as a percentage; with a
        ' height of 1000, TopProc 1 (10 px) becomes 2.5, so the label top moves to 25 px.
        If LastInfo.Last(LastNr).LastLabelArea.TopProc(Bild) * BasicInfo.WorkArea.Height / 100 < 25 Then
            LastInfo.Last(LastNr).LastLabelArea.TopProc(Bild) = CSng(25 / BasicInfo.WorkArea.Height * 100)
        End If
        ' These getters read LastInfo.Last(Me.Tag) of the label's own area, so that area's Tag
        ' must equal LastNr for the label to get its own values.
        LastInfo.Last(LastNr).LastLabel.Left = LastInfo.Last(LastNr).LastLabelArea.GetLastRutaLeftPosInPix(Bild)
        LastInfo.Last(LastNr).LastLabel.Top = LastInfo.Last(LastNr).LastLabelArea.GetLastRutaTopPosInPix(Bild)
        LastInfo.Last(LastNr).LastLabel.Width = LastInfo.Last(LastNr).LastLabelArea.GetLastRutaWidthInPix(Bild)
        LastInfo.Last(LastNr).LastLabel.Height = LastInfo.Last(LastNr).LastLabelArea.GetLastRutaHeightInPix(Bild)
        LastInfo.Last(LastNr).LastLabel.Show()

    End Sub

End Class
