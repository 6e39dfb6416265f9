Partial Public Class ClassSaveGetMethods

    'sub routiner

    ''' <summary>
    ''' Reads the board channel settings from BasicInfo.Mystrings. Pos always points at the last
    ''' line already consumed, so every field first increments Pos and then reads; on return Pos
    ''' sits on the last line of the section, ready for the next decoder. With all three Gammal
    ''' flags False the section takes 2 + 4×5 + 2×7 + 1 + 1 = 38 lines. CInt, CSng or
    ''' Convert.ToBoolean throws on malformed text, and indexing past the end of Mystrings throws as
    ''' well.
    ''' </summary>
    Public Sub DecodeConfigStrings_Arduino(ByRef Pos As Integer, ByRef currentrow As String)

        ' The first line of the section is skipped, because currentrow is overwritten straight
        ' away by the decimals line.
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Arduino.Decimals = CInt(currentrow)
        ' Four input channels, indexed 1 to 4, each stored as five lines: analog used flag, analog
        ' comment, filter time, binary input used flag, binary input comment.
        For i = 1 To 4
            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Arduino.ADUsed(i) = Convert.ToBoolean(currentrow)
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Arduino.ADComment(i) = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            ' The filter time goes through ConvertToCorrectDecimalSeparator before CSng, so a file
            ' saved with a different decimal separator still parses.
            Arduino.ADFilterTime(i) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(currentrow))
            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Arduino.BinInUsed(i) = Convert.ToBoolean(currentrow)
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Arduino.BinInComment(i) = currentrow

        Next i
        ' Two output channels, indexed 1 to 2. Each output block starts with a line that only
        ' advances the cursor, followed by the DA comment, the binary output flag and comment, and
        ' then the optional servo lines.
        For i = 1 To 2
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Try
            Catch ex As Exception

            End Try
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Arduino.DAComment(i) = currentrow
            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Arduino.BinOutUsed(i) = Convert.ToBoolean(currentrow)
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Arduino.BinOutComment(i) = currentrow

            ' The servo-used line is present only when GammalArduinoServo is False; otherwise it
            ' is not read and ServoUsed keeps its current value.
            If GammalArduinoServo = False Then
                Pos += 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                Arduino.ServoUsed(i) = Convert.ToBoolean(currentrow)
            End If

            ' The min and max angle pair is read only when GammalArduinoVinklar is False. This is
            ' separate from the servo flag, so the two optional blocks can appear independently.
            If GammalArduinoVinklar = False Then
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Arduino.ServoMinAngle(i) = CInt(currentrow)
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Arduino.ServoMaxAngle(i) = CInt(currentrow)
            End If

        Next i

        ' A single default servo range follows both output blocks, and it is guarded by the same
        ' flag as the per-channel servo line.
        If GammalArduinoServo = False Then
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Arduino.ServoRangeDefault = CInt(currentrow)
        End If

        If GammalArduinoSendPID = False Then
            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            Arduino.SendPIDToCard = Convert.ToBoolean(currentrow)
        End If

    End Sub

    ''' <summary>
    ''' Reads 20 switch buttons in order, and each button holds 20 areas. The colour layout depends
    ''' on VersionMajor. For "5", the four colours are stored once per button ahead of the areas, as
    ''' ARGB integers. For "4", they are stored inside every area record as Win32 colour values, so
    ''' each area overwrites the previous one and area 20's colours are the ones kept. Any other
    ''' VersionMajor reads no button colours at all.
    ''' </summary>
    Public Sub DecodeConfigStrings_Knappar(ByRef Pos As Integer, ByRef currentrow As String)
        Dim b As Integer, A As Integer

        For b = 1 To 20

            If VersionMajor = "5" Then
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' Color.FromArgb treats the saved integer as 32-bit ARGB. For example, -16777216
                ' (0xFF000000) gives opaque black.
                MyColor = Color.FromArgb(CInt(currentrow))
                BinKnapp(b).BackColorOff = MyColor
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                MyColor = Color.FromArgb(CInt(currentrow))
                BinKnapp(b).BackColorOn = MyColor
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                MyColor = Color.FromArgb(CInt(currentrow))
                BinKnapp(b).TextColorOff = MyColor
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                MyColor = Color.FromArgb(CInt(currentrow))
                BinKnapp(b).TextColorOn = MyColor

                ' The two tooltip lines are present in a version 5 button only when
                ' GammalRegulator_Tooltipknappar is False.
                If GammalRegulator_Tooltipknappar = False Then
                    Pos += 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    BinKnapp(b).ToolTipOn = currentrow
                    Pos += 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    BinKnapp(b).ToolTipOff = currentrow
                End If
            End If

            For A = 1 To 20
                ' The area fields are read by GetAreaFromMyStrings starting from the current Pos
                ' for area index A, before the used flag line that follows.
                BinKnapp(b).BinknappArea.GetAreaFromMyStrings(Pos, A)
                Pos += 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                BinKnapp(b).Använd(A) = Convert.ToBoolean(currentrow)


                If VersionMajor = "4" Then
                    Pos += 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    ' Version 4 colours are Win32 values in 0x00BBGGRR order, which
                    ' ColorTranslator.FromWin32 converts. For example, 255 becomes red. Val
                    ' tolerates trailing non-numeric text where CInt alone would throw.
                    MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    BinKnapp(b).BackColorOff = MyColor
                End If

                If VersionMajor = "4" Then
                    Pos += 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    BinKnapp(b).BackColorOn = MyColor
                End If

                If VersionMajor = "4" Then
                    Pos += 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    BinKnapp(b).TextColorOff = MyColor
                    Pos += 1
                    currentrow = BasicInfo.Mystrings(Pos)
                    MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                    BinKnapp(b).TextColorOn = MyColor
                End If

                ' DecodeFont reads the area's font from Mystrings at the current Pos.
                BinKnapp(b).KnappFont(A) = DecodeFont(BasicInfo.Mystrings, Pos)
                ' A font with an empty name or a size of 0 falls back to Arial 10 with both
                ' CreateFont flags False, so the button always has a drawable font.
                If BinKnapp(b).KnappFont(A).Name = "" Or BinKnapp(b).KnappFont(A).Size = 0 Then
                    BinKnapp(b).KnappFont(A) = BasicMethod.CreateFont("Arial", 10, False, False)
                End If
                ' Five lines after each area's font are only read to keep the cursor aligned.
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow


            Next A

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            ' After all 20 areas come the button-level fields: Typ, Stil, Status, the on and off
            ' texts, and the signal number.
            BinKnapp(b).Typ = CInt(currentrow)
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinKnapp(b).Stil = CInt(currentrow)

            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            BinKnapp(b).Status = Convert.ToBoolean(currentrow)

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinKnapp(b).TextOn = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinKnapp(b).TextOff = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinKnapp(b).B_signal = CInt(currentrow)
            ' The comparison is a string comparison, and for a "5" layout the second signal line
            ' follows the first one.
            If VersionMajor >= "5" Then
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                BinKnapp(b).B_signal_2 = CInt(currentrow)
            End If
            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            BinKnapp(b).Osynlig = Convert.ToBoolean(currentrow)

            ' The comment line exists only in the version 5 layout and sits after the invisible
            ' flag.
            If VersionMajor >= "5" Then
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                BinKnapp(b).Comment = currentrow
            End If

            ' Four trailing lines close every button record and are only consumed here.
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow


        Next b

    End Sub

    ''' <summary>
    ''' Reads 10 binary indicator panels, and each panel holds 20 areas. Every area takes its area
    ''' fields followed by 11 lines: visible flag, image link and nine lines that are consumed
    ''' without being stored. The panel-level fields then follow, including six colours, an optional
    ''' version 5 comment, one flag read into BoolDummy and five trailing lines.
    ''' </summary>
    Public Sub DecodeConfigStrings_BinRutor(ByRef Pos As Integer, ByRef currentrow As String)
        Dim b As Integer, A As Integer

        For b = 1 To 10
            For A = 1 To 20
                ' Same area reading as for buttons, but it fills the panel's BinrutaArea at index
                ' A.
                BinärRutaInfo(b).BinrutaArea.GetAreaFromMyStrings(Pos, A)
                Pos += 1
                currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
                BinärRutaInfo(b).Synlig(A) = Convert.ToBoolean(currentrow)
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                ' Bildkoppling is parsed with CInt, so an empty or non-numeric line throws here.
                BinärRutaInfo(b).Bildkoppling(A) = CInt(currentrow)
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                Reserv = currentrow

            Next A
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinärRutaInfo(b).Överskrift = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinärRutaInfo(b).Typ = CInt(currentrow)
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinärRutaInfo(b).Stil = CInt(currentrow)

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinärRutaInfo(b).TextOn = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinärRutaInfo(b).TextOff = currentrow

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinärRutaInfo(b).Knapp_B_signal = CInt(currentrow)

            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            BinärRutaInfo(b).Knapp_used = Convert.ToBoolean(currentrow)

            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            BinärRutaInfo(b).Indikator_used = Convert.ToBoolean(currentrow)

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            BinärRutaInfo(b).Indikator_B_signal = CInt(currentrow)

            ' Each of the six panel colours is Win32 format only when VersionMajor is "4". Every
            ' other value, unlike in the button decoder, is read as ARGB through the Else branch.
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            If VersionMajor = "4" Then
                MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                BinärRutaInfo(b).KnappBackColorOff = MyColor
            Else
                BinärRutaInfo(b).KnappBackColorOff = Color.FromArgb(CInt(currentrow))
            End If

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            If VersionMajor = "4" Then
                MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                BinärRutaInfo(b).KnappBackColorOn = MyColor
            Else
                BinärRutaInfo(b).KnappBackColorOn = Color.FromArgb(CInt(currentrow))
            End If

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            If VersionMajor = "4" Then
                MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                BinärRutaInfo(b).KnappTextColorOff = MyColor
            Else
                BinärRutaInfo(b).KnappTextColorOff = Color.FromArgb(CInt(currentrow))
            End If

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            If VersionMajor = "4" Then
                MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                BinärRutaInfo(b).KnappTextColorOn = MyColor
            Else
                BinärRutaInfo(b).KnappTextColorOn = Color.FromArgb(CInt(currentrow))
            End If

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            If VersionMajor = "4" Then
                MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                BinärRutaInfo(b).IndikatorcolorOff = MyColor
            Else
                BinärRutaInfo(b).IndikatorcolorOff = Color.FromArgb(CInt(currentrow))
            End If

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            If VersionMajor = "4" Then
                MyColor = ColorTranslator.FromWin32(CInt(Val(currentrow)))
                BinärRutaInfo(b).IndikatorcolorOn = MyColor
            Else
                BinärRutaInfo(b).IndikatorcolorOn = Color.FromArgb(CInt(currentrow))
            End If

            ' Under the same string comparison as the buttons, a version 5 panel record carries
            ' one extra comment line at this point.
            If VersionMajor >= "5" Then
                Pos += 1
                currentrow = BasicInfo.Mystrings(Pos)
                BinärRutaInfo(b).Comment = currentrow
            End If

            ' This flag still goes through BrädgårdKoll and Convert.ToBoolean, so a malformed
            ' value throws even though the result is discarded.
            Pos += 1
            currentrow = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(Pos))
            BoolDummy = Convert.ToBoolean(currentrow)

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow

            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reserv = currentrow

        Next b
    End Sub

    ''' <summary>
    ''' Reads the eight controller parameter labels in a fixed order into Reg.RegParamText:
    ''' Förstärkning, Itid, Dtid, Bias, Pband, FF, Dir, Rev. A "5" layout then adds the two logic
    ''' state labels, making 10 lines instead of 8.
    ''' </summary>
    Public Sub DecodeConfigStrings_RegParamTexter(ByRef Pos As Integer, ByRef currentrow As String)

        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.Förstärkning = currentrow
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.Itid = currentrow
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.Dtid = currentrow
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.Bias = currentrow
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.Pband = currentrow
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.FF = currentrow
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.Dir = currentrow
        Pos += 1
        currentrow = BasicInfo.Mystrings(Pos)
        Reg.RegParamText.Rev = currentrow


        ' Only the exact string "5" reads the logic labels. For other versions, LogicFalse and
        ' LogicTrue keep whatever values they already held.
        If VersionMajor = "5" Then
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.RegParamText.LogicFalse = currentrow
            Pos += 1
            currentrow = BasicInfo.Mystrings(Pos)
            Reg.RegParamText.LogicTrue = currentrow
        End If

    End Sub

End Class
