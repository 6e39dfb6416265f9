''' <summary>
''' One linearisation table of the block list (BlockLista.LinTabell). Breakpoint i maps the input
''' XValueInPt(i) (percent) to the output XValueInPt(i) + Offset(i); XValueInEU(i) is the same input
''' in engineering units. CalcLinTableOutValues fills OutValue, one value per input step of
''' StepSize percent, which the ALINA blocks look up.
''' </summary>
<Serializable()> Public Class Lintabeller
    Public Namn As String
    Public NumberOfBreakPoints As Integer
    Public Decimals As Integer
    Public MinimumValueScrollBars As Integer
    Public ShowScaleEU As Boolean
    Public Offset() As Single
    Public XValueInPt() As Single
    Public XValueInEU() As Single
    Public Slope() As Single
    Public StartPoint() As Integer
    Public PointCount() As Integer
    Public OutValue() As Single
    Public StepSize As Single
    Public TableOK As Boolean

    ''' <summary>
    ''' Sizes the breakpoint arrays to MaxIndex and makes the table a straight line from 0 to 100
    ''' percent through MaxIndex + 1 evenly spaced breakpoints.
    ''' </summary>
    Public Sub New(ByVal MaxIndex As Integer)
        Dim i As Integer
        Namn = ""
        Decimals = 1
        MinimumValueScrollBars = 0
        ShowScaleEU = False
        NumberOfBreakPoints = MaxIndex + 1
        ReDim Offset(MaxIndex)
        ReDim XValueInPt(MaxIndex)
        ReDim XValueInEU(MaxIndex)
        ReDim Slope(MaxIndex)
        ReDim StartPoint(MaxIndex)
        ReDim PointCount(MaxIndex)
        ReDim OutValue(0)
        For i = 0 To MaxIndex
            If MaxIndex > 0 Then XValueInPt(i) = CSng(i * 100 / MaxIndex)
            XValueInEU(i) = XValueInPt(i)
        Next i
        StepSize = 0.1F
        TableOK = False
    End Sub

    ''' <summary>
    ''' Output percent at breakpoint i.
    ''' </summary>
    Private Function YValue(ByVal i As Integer) As Single
        Return XValueInPt(i) + Offset(i)
    End Function

    ''' <summary>
    ''' Slope(i) is the output change per input percent between breakpoints i and i + 1, for every
    ''' pair the arrays hold; a pair whose X does not rise gets slope 0.
    ''' </summary>
    Public Sub CalcSlopes()
        Dim i, Antal As Integer
        Dim DX As Single
        Antal = Math.Min(Offset.Length, XValueInPt.Length)
        If Slope Is Nothing OrElse Slope.Length < Antal Then ReDim Preserve Slope(Math.Max(Antal - 1, 0))
        For i = 0 To Antal - 2
            DX = XValueInPt(i + 1) - XValueInPt(i)
            If DX > 0 Then
                Slope(i) = (YValue(i + 1) - YValue(i)) / DX
            Else
                Slope(i) = 0
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Fills OutValue(0 To LinTableResolution): OutValue(k) is the output for the input k * StepSize
    ''' percent, interpolated on the breakpoint segments and held at the first and last breakpoint
    ''' outside them. StartPoint(i) and PointCount(i) tell which OutValue steps fall in segment i.
    ''' TableOK says that the table has at least two breakpoints with rising X values.
    ''' </summary>
    Public Sub CalcLinTableOutValues()
        Dim Upplösning, k, i, Antal As Integer
        Dim X As Single
        Upplösning = 1000
        If Not IsNothing(RegModul.BlockLista) Then
            If RegModul.BlockLista.LinTableResolution > 0 Then Upplösning = RegModul.BlockLista.LinTableResolution
        End If
        StepSize = 100.0F / Upplösning
        ReDim OutValue(Upplösning)
        CalcSlopes()
        Antal = Math.Min(NumberOfBreakPoints, Math.Min(Offset.Length, XValueInPt.Length))
        ReDim StartPoint(Math.Max(Antal, 0))
        ReDim PointCount(Math.Max(Antal, 0))
        TableOK = (Antal >= 2)
        For i = 0 To Antal - 2
            If XValueInPt(i + 1) <= XValueInPt(i) Then TableOK = False
        Next i
        If Antal < 1 Then Exit Sub

        i = 0
        StartPoint(0) = 0
        For k = 0 To Upplösning
            X = k * StepSize
            ' Move on to the segment whose right end lies at or beyond X.
            Do While i < Antal - 2 AndAlso X > XValueInPt(i + 1)
                i += 1
                StartPoint(i) = k
            Loop
            If X <= XValueInPt(0) OrElse Antal = 1 Then
                OutValue(k) = YValue(0)
            ElseIf X >= XValueInPt(Antal - 1) Then
                OutValue(k) = YValue(Antal - 1)
            Else
                OutValue(k) = YValue(i) + Slope(i) * (X - XValueInPt(i))
            End If
            PointCount(i) += 1
        Next k
    End Sub
End Class
