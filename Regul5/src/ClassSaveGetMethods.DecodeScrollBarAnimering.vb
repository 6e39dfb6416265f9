Option Strict Off
Option Explicit On

Imports System.Management
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Environment


Partial Public Class ClassSaveGetMethods


    ''' <summary>
    ''' Creates a scroll-bar object for picture BildNr and fills it from the string list, one value
    ''' per field in a fixed order, raising Pos before every read. On entry Pos must point at the
    ''' value just before the first field. Reordering or dropping a read shifts every later field,
    ''' so this order must match the saved layout. Fields are written to the entry at index ItemNr
    ''' of that picture's list, so the new object is only filled if it lands at that index.
    ''' </summary>
    Private Sub DecodeGrafikObjektScrollBar(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        Dim Temp As String
        Dim NewScrollBar As New ClassGrafikScrollBar(ItemNr)
        Grafik.AddScrollBarObjectToList(New ClassGrafikScrollBar(ItemNr), BildNr)

        ' Signal type, signal number and direction are plain integers; CInt throws on text that is
        ' not numeric.
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).sigtyp = CInt(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).signummer = CInt(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).Riktning = CInt(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' CInt rounds fractional values to the nearest even number, so 12.5 becomes 12 and 13.5
        ' becomes 14.
        Grafik.Grafiklista(BildNr)(ItemNr).XposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).YposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).BreddP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).LängdP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' Convert.ToBoolean on a string accepts only "True" or "False", in any letter case, and
        ' throws a FormatException on anything else, including an empty value.
        Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' CSng parses with the current culture, so like the position fields this value goes
        ' through the decimal-separator conversion first.
        Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' The saved colour is one packed ARGB integer, so -16777216 (0xFF000000) gives opaque
        ' black.
        Grafik.Grafiklista(BildNr)(ItemNr).bgScrollBarColor = Color.FromArgb(CInt(Temp))
        ' The next read starts from wherever DecodeFont leaves Pos, so the font's values sit
        ' between the colour and the indicator flag.
        Grafik.Grafiklista(BildNr)(ItemNr).IndikatorFont = DecodeFont(BasicInfo.Mystrings, Pos)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' Boolean flags go through BrädgårdKoll before conversion, unlike the timer flag above.
        Grafik.Grafiklista(BildNr)(ItemNr).Indikator = Convert.ToBoolean(BasicMethod.BrädgårdKoll(Temp))
        Pos += 1
        Temp = Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).BarText = Temp
        Pos += 1
        Temp = Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).NumberOfScaleLabels = CInt(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).StyrA = Convert.ToBoolean(BasicMethod.BrädgårdKoll(Temp))
        Pos += 1
        Temp = Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).KontrollText = Temp
        Pos += 1
        Temp = Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).VisningText = Temp
        Pos += 1
        Temp = Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).comment = Temp
        Pos += 1
        Temp = Mystrings(Pos)

    End Sub

    ''' <summary>
    ''' Creates an animation object for picture BildNr and fills it from the string list in a fixed
    ''' order, with the same rules as the scroll bar: Pos is raised before each read and fields go
    ''' to the entry at index ItemNr. The layout differs from the scroll bar's, with no signal,
    ''' colour or font fields.
    ''' </summary>
    Private Sub DecodeGrafikObjektAnimering(ByVal BildNr As Integer, ByVal ItemNr As Integer, ByRef Mystrings() As String, ByRef Pos As Integer)
        Dim Temp As String
        Dim NewAnimering As New ClassGrafikAnimering

        Grafik.AddAnimateObjectToList(New ClassGrafikAnimering, BildNr)

        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).XposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).YposP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).BreddP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).LängdP = CInt(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).OwntimerUsed = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).UpdateRate = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' Surrounding spaces are trimmed from the file name. A backslash in it sets
        ' PictureDifferentPath; otherwise that field keeps whatever value the new object had.
        Grafik.Grafiklista(BildNr)(ItemNr).PictureFileName = VB.Trim(Temp)
        If InStr(Grafik.Grafiklista(BildNr)(ItemNr).PictureFileName, "\") > 0 Then
            Grafik.Grafiklista(BildNr)(ItemNr).PictureDifferentPath = True
        End If
        ' This value is read but not stored. It must still be passed over so that the start index
        ' lines up with its own value.
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' BStartIndex and BStopIndex are stored exactly as saved, with no check of their order or
        ' range here.
        Grafik.Grafiklista(BildNr)(ItemNr).BStartIndex = CInt(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).BStopIndex = CInt(Temp)
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).Border = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).Stretch = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).Repeat = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).Always = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).UseChoosenTime = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        ' Like UpdateRate, the chosen animation time and the timer interval go through the
        ' decimal-separator conversion before CSng.
        Grafik.Grafiklista(BildNr)(ItemNr).ChoosenAnimateTime = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).Invisible = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicInfo.Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).TimerInterval = CSng(BasicMethod.ConvertToCorrectDecimalSeparator(Temp))
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).ResetStart = Convert.ToBoolean(Temp)
        Pos += 1
        Temp = BasicMethod.BrädgårdKoll(Mystrings(Pos))
        Grafik.Grafiklista(BildNr)(ItemNr).ResetStop = Convert.ToBoolean(Temp)
        Pos += 1
        ' The comment text is stored as saved, untrimmed and unconverted.
        Temp = Mystrings(Pos)
        Grafik.Grafiklista(BildNr)(ItemNr).comment = Temp
        Pos += 1
        Temp = Mystrings(Pos)

    End Sub


End Class
