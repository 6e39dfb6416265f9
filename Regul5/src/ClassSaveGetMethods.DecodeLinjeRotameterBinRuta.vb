Imports System.Drawing.Printing
Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Rebuilds one line item from consecutive text tokens. Pos is shared by reference with the
    ''' caller: each field is read by first stepping Pos forward, so on entry Pos must point at the
    ''' token just before the first field, and on return it points at the last token taken. The read
    ''' order must match the saved order exactly, because one missed or extra read shifts every
    ''' later field.
    ''' </summary>
    Private Sub DecodeGrafikObjektLinje(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        Dim MyString As String
        Dim MyLinje As New ClassGrafikLinje(ItemNr)
        ' The new object is appended to the list for picture BildNr, and every later write reaches
        ' it as Grafiklista(BildNr)(ItemNr), so ItemNr must be the index the append gives it. If a
        ' later conversion throws, this half-filled item stays in the list.
        RegModul.Grafik.AddLinjeObjectToList(New ClassGrafikLinje(ItemNr), BildNr)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).sigtyp = CInt(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).signummer = CInt(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Riktning = CInt(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        ' The separator is adjusted before CInt because CInt parses by the current culture. CInt
        ' also rounds halves to even, so a converted "12.5" gives 12 and "13.5" gives 14.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).XposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).YposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BreddP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).LängdP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        ' This runs only after all four stored position and size values are set, because it works
        ' from them.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).ConvertPositionAndSizeToPixels()

        ' When GammalGrafikOwnTimer is True, the token list holds no timer fields, so these two
        ' reads are skipped and the next token is taken as the line colour.
        If RegModul.GammalGrafikOwnTimer = False Then
            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(MyString)

            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        End If

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        ' Colours are stored as one signed 32-bit ARGB integer. For example, "-16777216" is
        ' 0xFF000000, which is opaque black.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Linjecolor = Color.FromArgb(CInt(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).AlternativLinjecolor = Color.FromArgb(CInt(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BIndex = CInt(MyString)

        Pos = Pos + 1
        MyString = Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Tjocklek = CInt(MyString)

        Pos = Pos + 1
        MyString = Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).comment = MyString

        ' This read moves Pos past one more token and throws its value away, so the next decoder
        ' starts after it.
        Pos = Pos + 1
        MyString = Mystrings(Pos)


    End Sub
    ''' <summary>
    ''' Rebuilds one flow meter item. It uses the same Pos stepping and index rules as the line
    ''' decoder, but its field order is different and it has an optional direction field.
    ''' </summary>
    Private Sub DecodeGrafikObjektRotameter(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        Dim MyString As String
        Dim MyRotameter As New ClassGrafikRotameter(ItemNr)
        Dim myBool As Boolean
        RegModul.Grafik.AddRotameterObjectToList(New ClassGrafikRotameter(ItemNr), BildNr)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).sigtyp = CInt(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).signummer = CInt(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        ' If the third token parses as a Boolean, for example "True", it is really the background
        ' flag, so Pos steps back and the next read takes the same "True" as bgused. A token such
        ' as "2" is not a Boolean, so it becomes riktning = 2.
        If Boolean.TryParse(MyString, myBool) Then
            Pos = Pos - 1 'fanns bara i 5.0.008 och senare, i den 001 var riktning return i positionandsize
        Else
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).riktning = CInt(MyString)
        End If
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        ' Convert.ToBoolean accepts only "True" or "False", in any letter case, and throws
        ' FormatException on any other text.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).bgused = Convert.ToBoolean(MyString)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BGPictureFileName = MyString

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Xposp = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Yposp = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).PanelBreddP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).PanelHöjdP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))


        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        ' The meter's width, length and top are kept as Single, so fractional values survive here,
        ' unlike the rounded integer panel values above.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).RotBreddF = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).RotLängdF = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).RotTopF = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        ' This must come after the panel size and all three meter dimensions are set, because it
        ' computes the area from them.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).CalcRotAreaOnPanel()
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Rotametercolor = Color.FromArgb(CInt(MyString))
        ' This applies the colour just read, so it must follow the Rotametercolor assignment.
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SetRotameterColor()

        Pos = Pos + 1
        MyString = Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).comment = MyString

        ' In this type the optional timer pair comes after the comment, not after the size as in
        ' the other two types. The same GammalGrafikOwnTimer flag decides whether the pair is
        ' present.
        If RegModul.GammalGrafikOwnTimer = False Then
            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(MyString)

            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        End If
        ' This is the trailing read: it advances Pos by one token whose value is not used.
        Pos = Pos + 1
        MyString = Mystrings(Pos)

    End Sub
    ''' <summary>
    ''' Rebuilds one binary indicator box. Its fields are position, size, optional timer, off and on
    ''' colours, signal number, border flag and comment, followed by one trailing token.
    ''' </summary>
    Private Sub DecodeGrafikObjektBinRuta(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        Dim MyString As String
        Dim MyGrafik As New ClassGrafikBinRuta(ItemNr)
        RegModul.Grafik.AddBinRutaObjectToList(New ClassGrafikBinRuta(ItemNr), BildNr)

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).XposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).YposP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BreddP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).LängdP = CInt(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        ' The timer pair is present only when GammalGrafikOwnTimer is False, the same rule as for
        ' the other item types.
        If RegModul.GammalGrafikOwnTimer = False Then
            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(MyString)

            Pos = Pos + 1
            MyString = RegModul.BasicInfo.Mystrings(Pos)
            RegModul.Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MyString))

        End If
        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BinRutaOffcolor = Color.FromArgb(CInt(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).BinRutaOncolor = Color.FromArgb(CInt(MyString))

        Pos = Pos + 1
        MyString = RegModul.BasicInfo.Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SigNummer = CInt(MyString)

        Pos = Pos + 1
        ' The raw token passes through BrädgårdKoll before Convert.ToBoolean, so the Boolean parse
        ' sees that method's result and not the stored text.
        MyString = RegModul.BasicMethod.BrädgårdKoll(Mystrings(Pos))
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).Border = Convert.ToBoolean(MyString)

        Pos = Pos + 1
        MyString = Mystrings(Pos)
        RegModul.Grafik.Grafiklista(BildNr)(ItemNr).comment = MyString

        ' This last read leaves Pos on the discarded trailing token, ready for the caller's next
        ' step.
        Pos = Pos + 1
        MyString = Mystrings(Pos)
    End Sub

End Class
