Option Strict On
''' <summary>
''' Each object is one index shared across all the parallel arrays below, so slot 3 is described by
''' ObjektTyp(3), XOff(3), GColor1(3) and so on.
''' </summary>
Public Class GrafikListor_V4
    Public UpdateTime As Single ' Till varvid time, meddelas här i sek t ex 0.5s eller 1.0s
    Public UpdateRate As Single ' Till varje rafik, meddelas här i sek t ex 2s eller 10s (1 eller 5 have samma UpdTime)

    Public AntalObjekt As Integer ' Vilket av alla objekt
    ''' <summary>
    ''' A bound of 50 gives 51 elements, indices 0 to 50, which sets the limit of 51 objects.
    ''' </summary>
    Public ObjektTyp(50) As Integer ' Vilken objekttyp
    Public XOff(50) As Integer ' Hur många pixel från origo igt från vänsterkant x led
    Public YOff(50) As Integer ' Hur många i y led (grafikens överkant)
    Public Par1(50) As Integer ' Parameter Integer
    Public Par2(50) As Integer
    Public Par3(50) As Integer
    Public Par4(50) As Integer
    Public Par5(50) As Integer
    Public Par6(50) As Integer
    Public Fpar5(50) As Single ' Parameter Single
    Public Fpar6(50) As Single
    Public Par7(50) As Integer
    Public Par8(50) As Integer
    Public Par9(50) As Integer
    Public Par10(50) As Integer
    Public Par11(50) As Integer
    Public Par12(50) As Integer
    Public Par13(50) As Integer
    Public Par14(50) As Integer
    Public Par15(50) As Single ' Parameter Single
    ''' <summary>
    ''' Par16 and Par17 are the on/off parameters of each object.
    ''' </summary>
    Public Par16(50) As Boolean
    Public Par17(50) As Boolean

    Public FTemp1(50) As Single ' Tillfälliga variabler
    Public FTemp2(50) As Single ' Tillfälliga variabler
    Public ITemp1(50) As Integer ' Tillfälliga variabler
    Public ITemp2(50) As Integer ' Tillfälliga variabler
    Public GColor1(50) As Color
    Public GColor2(50) As Color
    Public GColor3(50) As Color
    Public GColor4(50) As Color
    Public Text1(50) As String ' Ut text mm
    Public Text2(50) As String ' Ut text mm
    Public Gtext(50) As String ' Ut text mm
    Public GVärde(50) As Single ' För VU Meter

    ''' <summary>
    ''' Starts with no objects, a 0.5 s screen refresh interval and a 2.0 s graph update interval.
    ''' </summary>
    Sub New()
        AntalObjekt = 0
        UpdateTime = 0.5
        UpdateRate = 2.0
        ' Only slots 0 to 20 are reset here. Slots 21 to 50 keep the .NET defaults: 0, False,
        ' Color.Empty, and Nothing for the strings.
        For A As Integer = 0 To 20
            ObjektTyp(A) = 0
            XOff(A) = 0
            YOff(A) = 0
            Par1(A) = 0
            Par2(A) = 0
            Par3(A) = 0
            Par4(A) = 0
            Par5(A) = 0
            Par6(A) = 0
            Fpar5(A) = 0
            Fpar6(A) = 0
            Par7(A) = 0
            Par8(A) = 0
            Par9(A) = 0
            Par10(A) = 0
            Par11(A) = 0
            Par12(A) = 0
            Par13(A) = 0
            Par14(A) = 0
            Par15(A) = 0
            Par16(A) = False
            Par17(A) = False

            FTemp1(A) = 0 ' Tillfälliga variabler
            FTemp2(A) = 0 ' Tillfälliga variabler
            ITemp1(A) = 0 ' Tillfälliga variabler
            ITemp2(A) = 0 ' Tillfälliga variabler
            ' Black is set explicitly because a new Color array holds Color.Empty, not Black.
            GColor1(A) = Color.Black
            GColor2(A) = Color.Black
            GColor3(A) = Color.Black
            GColor4(A) = Color.Black
            ' Empty strings let slots 0 to 20 be drawn or compared without a Nothing check.
            Text1(A) = ""
            Text2(A) = ""
            Gtext(A) = ""
            GVärde(A) = 0
        Next
    End Sub
End Class
