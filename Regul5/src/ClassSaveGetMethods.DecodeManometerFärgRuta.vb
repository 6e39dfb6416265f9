Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Management
Imports System.Math
Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Rebuilds one gauge on screen BildNr from consecutive text values. Pos arrives pointing just
    ''' before the gauge's first value, and each value is read only after Pos is incremented. On
    ''' return, Pos points at the last value consumed, so the caller can continue with the next
    ''' element.
    ''' </summary>
    Private Sub DecodeGrafikObjektManometer(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)

        Dim mystring As String

        Dim ManometerTemp As New ClassGrafikManometer(ItemNr)
        ' The assignments that follow all go to Item(ItemNr) of this screen's list, so ItemNr must
        ' address the object this call has just added.
        Grafik.AddManometerObjectToList(New ClassGrafikManometer(ItemNr), BildNr)

        ' Every value is converted as soon as it is read. Text that CInt, CSng, CDbl or
        ' Convert.ToBoolean cannot convert raises an exception, leaving the element partly filled
        ' and Pos stopped at the bad value.
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).sigtyp = CInt(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).signummer = CInt(mystring)

        Pos = Pos + 1 'same position for all
        mystring = BasicInfo.Mystrings(Pos)
        ' CInt rounds halves to the nearest even number, so "12.5" gives 12 and "13.5" gives 14.
        Grafik.Grafiklista(BildNr).Item(ItemNr).XposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).YposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        Pos = Pos + 1 'same position for all
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).BreddP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).LängdP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        ' Convert.ToBoolean accepts only "True" or "False", in any letter case. Unlike the later
        ' flags, this one is not passed through BrädgårdKoll first.
        Grafik.Grafiklista(BildNr).Item(ItemNr).OwntimerUsed = Convert.ToBoolean(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        ' Colours are stored as signed 32-bit ARGB integers. For example, -16777216 is &HFF000000,
        ' which is opaque black.
        Grafik.Grafiklista(BildNr).Item(ItemNr).ManometerNeedleColor = Color.FromArgb(CInt(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).ManometerScaleColor = Color.FromArgb(CInt(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).ManometerBackColor = Color.FromArgb(CInt(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).UnitColor = Color.FromArgb(CInt(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        ' The arc radius, start angle, extent and scale end values are parsed with CDbl using the
        ' current culture's number format.
        Grafik.Grafiklista(BildNr).Item(ItemNr).arcradius = CDbl(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).startarcangle = CDbl(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).arcextent = CDbl(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).startarcscale = CDbl(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).endarcscale = CDbl(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        ' BrädgårdKoll's result must be text that Convert.ToBoolean accepts.
        Grafik.Grafiklista(BildNr).Item(ItemNr).arcdirection = Convert.ToBoolean(BasicMethod.BrädgårdKoll(mystring))
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).Border = Convert.ToBoolean(BasicMethod.BrädgårdKoll(mystring))

        ' DecodeFont takes Pos and reading continues from wherever it leaves Pos. The order is
        ' therefore fixed: the unit font's values come before the scale font's, then TickSpace.
        Grafik.Grafiklista(BildNr).Item(ItemNr).UnitFont = DecodeFont(BasicInfo.Mystrings, Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).SkalFont = DecodeFont(BasicInfo.Mystrings, Pos)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).TickSpace = CInt(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).MinorTicksPerMajor = CInt(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).MinorTickLength = CDbl(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).MajorTickLength = CDbl(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).LineWidth = CInt(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).NeedleLength = CDbl(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).NeedleBaseWidth = CInt(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).needleOverhang = CDbl(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).NeedleedgeWidth = CInt(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).Needleedgecolor = Color.FromArgb(CInt(mystring))

        ' UnitText is filled at indexes 1 to 3, one value each.
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).UnitText(1) = mystring
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).UnitText(2) = mystring
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).UnitText(3) = mystring

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).BGInvisible = Convert.ToBoolean(BasicMethod.BrädgårdKoll(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).UnitYOffset = CInt(mystring)


        ' This value is taken from the Mystrings parameter, while every other value here comes
        ' from BasicInfo.Mystrings.
        Pos = Pos + 1
        mystring = Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).comment = mystring

        ' The three trailing reserved values are read only to move Pos past them. Removing these
        ' reads would shift every later element's values by three.
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Reserv = mystring

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Reserv = mystring

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Reserv = mystring
    End Sub

    ''' <summary>
    ''' Rebuilds one colour box on screen BildNr using the same Pos protocol as the gauge. The box's
    ''' colour and time list has a variable length, so the number of values it consumes depends on
    ''' NumberOfColors.
    ''' </summary>
    Private Sub DecodeGrafikObjektFärgRuta(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)

        Dim mystring As String

        Dim j As Integer

        Dim myitem As New ClassGrafikFärgRuta
        ' As with the gauge, values are written to Item(ItemNr), which must address the box added
        ' here.
        Grafik.AddFärgRutaObjectToList(New ClassGrafikFärgRuta, BildNr)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).sigtyp = CInt(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).signummer = CInt(mystring)

        Pos = Pos + 1 'same position for all
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).XposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        ' The Y position, width and length get the same separator conversion as the X
        ' position.
        Grafik.Grafiklista(BildNr).Item(ItemNr).YposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        Pos = Pos + 1 'same position for all
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).BreddP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).LängdP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        Pos = Pos + 1
        ' The border flag is passed through BrädgårdKoll before being read into mystring, so its
        ' text must convert with Convert.ToBoolean.
        mystring = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr).Item(ItemNr).Border = Convert.ToBoolean(mystring)

        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).OwntimerUsed = Convert.ToBoolean(mystring)
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))

        ' NumberOfColors sets how many colour and time pairs follow. With 3, the loop reads six
        ' values: colour 1, time 1, colour 2, time 2, colour 3, time 3.
        Pos = Pos + 1
        mystring = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).NumberOfColors = CInt(mystring)
        ' The arrays are filled from index 1. With a count of 0 the loop does not run and nothing
        ' more is consumed before the comment.
        For j = 1 To CInt(Grafik.Grafiklista(BildNr).Item(ItemNr).NumberOfColors)
            Pos = Pos + 1
            mystring = BasicInfo.Mystrings(Pos)
            Grafik.Grafiklista(BildNr).Item(ItemNr).ColorArray(j) = Color.FromArgb(CInt(mystring))
            Pos = Pos + 1
            mystring = BasicInfo.Mystrings(Pos)
            ' Each time value is read with CSng after the separator conversion, so "0,5" and "0.5"
            ' are both read under the same rule.
            Grafik.Grafiklista(BildNr).Item(ItemNr).TimeArray(j) = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(mystring))
        Next

        Pos = Pos + 1
        mystring = Mystrings(Pos)
        Grafik.Grafiklista(BildNr).Item(ItemNr).comment = mystring
        ' The value after the comment is read only to advance Pos, and its content is discarded.
        Pos = Pos + 1
        mystring = Mystrings(Pos)

    End Sub


End Class
