Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging
Partial Public Class ClassSaveGetMethods

    'DECODE code for "General object" To handle visisble
    Private Sub DecodeGrafikObjektVärdesvisning(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        ' Rebuilds display-screen elements from a flat array of string tokens read from a saved
        ' settings file, with one decoder for each element kind: numeric readout, bar graph and
        ' spray. Each decoder adds a new object of its kind to screen BildNr through
        ' RegModul.Grafik, then fills it field by field through Grafiklista(BildNr)(ItemNr), so
        ' ItemNr must address the object just added. Pos is a shared cursor passed ByRef, and
        ' every read increments it first. On entry it therefore sits on the token before the first
        ' field, and on return it sits on the last token consumed. The field order is fixed, so
        ' one missing or extra token shifts every later field.
        Dim Bönsträng As String
        Dim BönGO As New ClassGrafikVärde
        Dim BönGrafiskt As New ClassGrafikVärde

        With RegModul.Grafik
            Call .AddVärdeObjectToList(BönGrafiskt, BildNr)
            ' Val parses only a leading number and gives 0 for plain text, so "12abc" gives 12. A
            ' bad token here does not throw, unlike the CInt reads in the other decoders.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).sigtyp = Val(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).signummer = Val(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).decantal = Val(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).PreText = Bönsträng
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).EndText = Bönsträng
            ' A tooltip token is read only when GammalRegulator_Tooltipknappar is False. The flag
            ' must match the file's layout, or every later field is read one token off.
            If Not GammalRegulator_Tooltipknappar Then Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).ToolTipText = Bönsträng
            ' Pos is handed to DecodeFont, so the coordinate reads below continue from wherever
            ' that call leaves it.
            .Grafiklista(BildNr)(ItemNr).textfont = DecodeFont(RegModul.BasicInfo.Mystrings, Pos)
            ' CInt rounds a fractional value to the nearest even integer, so 12.5 becomes 12 and
            ' 13.5 becomes 14.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).Xposp = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).Yposp = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            ' This runs after both coordinates are stored, so the conversion works from the loaded
            ' values.
            .Grafiklista(BildNr)(ItemNr).ConvertPositionToPixels()
            ' The token is a signed 32-bit ARGB value, so -16777216 gives opaque black.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).TextColor = Color.FromArgb(CInt(Bönsträng))
            ' Only signal type 5 carries two extra tokens, the off text followed by the on text.
            If .Grafiklista(BildNr)(ItemNr).SigTyp = 5 Then Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).TextOff = Bönsträng : Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).TextOn = Bönsträng
            ' The comment and the final token are taken from the Mystrings parameter, while the
            ' other fields come from RegModul.BasicInfo.Mystrings.
            Pos += 1 : Bönsträng = Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).comment = Bönsträng
            ' Timer settings are present only when GammalGrafikOwnTimer is False. The first is a
            ' boolean that Convert.ToBoolean accepts as True or False in any letter case, and it
            ' throws on anything else. The second is an update rate parsed by CSng after the
            ' separator conversion.
            If Not GammalGrafikOwnTimer Then
                Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(Bönsträng)
                Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            End If
            ' One more token is consumed without being stored, which leaves Pos on it for the
            ' caller.
            Pos += 1 : Bönsträng = Mystrings(Pos)
        End With
    End Sub

    'DECODE code for "General object" To handle Bargraph
    Private Sub DecodeGrafikObjektStapel(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        Dim Bönsträng As String
        Dim BönGO As New ClassGrafikStapel(ItemNr)
        Dim BönGrafiskt As New ClassGrafikStapel(ItemNr)

        With RegModul.Grafik

            Call .AddStapelObjectToList(BönGrafiskt, BildNr)
            ' Bar-graph fields are read with CInt, which throws on non-numeric text. Positions
            ' here skip the decimal-separator conversion that the other decoders apply.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).sigtyp = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).signummer = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).Riktning = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).XposP = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).YposP = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).BreddP = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).LängdP = CInt(Bönsträng)
            ' Position, width and length must all be loaded before this call, which is why it
            ' follows the length read.
            .Grafiklista(BildNr)(ItemNr).ConvertPositionAndSizeToPixels()
            ' The timer block has the same conditional two-token layout as in the readout decoder,
            ' but here it comes before the colours.
            If Not GammalGrafikOwnTimer Then
                Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(Bönsträng)
                Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            End If
            ' The main colour, alternative colour, BIndex and border flag follow the timer block
            ' in that order.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).stapelcolor = Color.FromArgb(CInt(Bönsträng))
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).AlternativStapelcolor = Color.FromArgb(CInt(Bönsträng))
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).BIndex = CInt(Bönsträng)
            Pos += 1 : Bönsträng = Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).Border = Convert.ToBoolean(Bönsträng)
            Pos += 1 : Bönsträng = Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).comment = Bönsträng
            Pos += 1 : Bönsträng = Mystrings(Pos)
        End With
    End Sub

    'DECODE code for "General object" To handle Spray
    Private Sub DecodeGrafikObjektSpray(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        Dim Bönsträng As String
        Dim BönGO As New ClassGrafikSpray
        Dim BönGrafiskt As New ClassGrafikSpray

        With RegModul.Grafik

            Call .AddSprayObjectToList(BönGrafiskt, BildNr)
            ' The spray layout is: signal type and number, drop type, drop width, drop height and
            ' intensity as integers, then position and shape values converted through
            ' BasicMethod.ConvertToCorrectDecimalSeparator.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).sigtyp = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).signummer = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).DropType = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).DroppBredd = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).DroppHöjd = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).Intensitet = CInt(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).XposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).YposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            ' TopWidthrel and MaxLevelRel are kept as Single, while BottomWidthp and heightp are
            ' rounded to integers by CInt.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).TopWidthrel = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).BottomWidthp = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).heightp = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).MaxLevelRel = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            ' SetSprayColor is called on the same item immediately after SprayColor is stored.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).SprayColor = Color.FromArgb(CInt(Bönsträng)) : RegModul.Grafik.Grafiklista(BildNr)(ItemNr).SetSprayColor()
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).AIndex = CInt(Bönsträng)
            Pos += 1 : Bönsträng = Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).comment = Bönsträng
            ' Unlike the other two decoders, this one always reads the timer pair, whatever
            ' GammalGrafikOwnTimer holds.
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(Bönsträng)
            Pos += 1 : Bönsträng = RegModul.BasicInfo.Mystrings(Pos) : .Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Bönsträng))
            ' As in the other decoders, one trailing token is consumed and not stored.
            Pos += 1 : Bönsträng = Mystrings(Pos)

        End With


    End Sub

End Class
