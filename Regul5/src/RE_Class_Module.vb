Imports Regul5.RegModul
Imports System.Math
''' <summary>
''' Marked Serializable so all of its public settings can be serialized together. Every array field
''' except DCurveVisible is declared without bounds, so it stays Nothing until it is sized.
''' </summary>
<Serializable()> Public Class RegulatorInfoFormulärClass
  Public MaxLimit As Single
  Public MinLimit As Single
  Public PIDMaxLimit As Single
  Public PIDMinLimit As Single
  Public UpdateStatus As Boolean
  Public UpdateTime As Single
  Public PIDUpdateTime As Single
  Public Summa As Single
  Public DPlotArea As ClassPosAndSize
  Public Ymin() As Object
  Public Ymax() As Object
  Public YminD As Object
  Public YmaxD As Object
  Public DX_Range() As Integer
  Public Font_g() As Font
  Public SkalColor() As Color
  Public DSkalColor() As Color
  Public plotarea_bgcolor() As Color
  Public DInfoChartBgColor() As Color
  Public gridcolor() As Color
  Public GridType_x() As Integer
  Public GridType_y() As Integer
  Public GridOn() As Boolean
  Public tickspace_y() As Integer
  Public tickspace_x() As Integer
  Public AutoAxis() As Boolean                            ' Stor: False  Liten: True
  Public MinorTicksPerMajor_y() As Integer
  Public MinorTicksPerMajor_x() As Integer
  Public DX_enhet() As Boolean
  Public ScrollRescaleMargin() As Double  ' Bilder för signalPID i % av skalHöjden

  Public TrendCreated() As Boolean


  ''' <summary>
  ''' A default-valued structure has empty colors, zero thicknesses and a Nothing DLineLength until
  ''' New(Integer) has run.
  ''' </summary>
  Public DCurveProperties As StructDCurveProperties
  Public Const NumberOfDCurves As Integer = 5
  ''' <summary>
  ''' VB treats the constant as the upper bound, so this array has indexes 0 to 5, which is six
  ''' elements.
  ''' </summary>
  Public DCurveVisible(NumberOfDCurves) As Boolean
  Public NumPoints() As Integer
  Public pty As Single
  Public DMeasSinusSelection As Boolean
  Public DSinusWaveLength() As Single
  Public DSinusAmplitude() As Single
  Public DSinusLastTick As ULong
  Public DSinusAngle As Single
  Public DSinusValue As Single
  Public DYaxis3RangeStep As Single
  Public YAxis3Visible As Boolean

  Public TrendText() As TrendTexter

  Public Decimaler As Integer

  Public PIDDEcimaler As Integer

  Public X_offset As Double

  ''' <summary>
  ''' Sizes every per-regulator array to 0..Size (the regulator numbers) and gives them the same
  ''' defaults as the PID test (ClassPIDTest); the configuration file overwrites them for 1 to 12.
  ''' </summary>
  Sub New(ByVal Size As Integer)
    ReDim Ymin(Size), Ymax(Size), DX_Range(Size), Font_g(Size), SkalColor(Size), DSkalColor(Size)
    ReDim plotarea_bgcolor(Size), DInfoChartBgColor(Size), gridcolor(Size), GridType_x(Size), GridType_y(Size)
    ReDim GridOn(Size), tickspace_y(Size), tickspace_x(Size), AutoAxis(Size), MinorTicksPerMajor_y(Size)
    ReDim MinorTicksPerMajor_x(Size), DX_enhet(Size), ScrollRescaleMargin(Size), TrendCreated(Size)
    ReDim NumPoints(Size), DSinusWaveLength(Size), DSinusAmplitude(Size), TrendText(Size)
    DPlotArea = New ClassPosAndSize(0, Size)
    DCurveProperties = New StructDCurveProperties(0)
    MaxLimit = 100 : MinLimit = -100 : PIDMaxLimit = 100 : PIDMinLimit = -100
    UpdateStatus = True : UpdateTime = 0.5 : PIDUpdateTime = 0.5
    YminD = -50 : YmaxD = 50 : DYaxis3RangeStep = 10 : pty = 1 : Decimaler = 2 : PIDDEcimaler = 2
    For i As Integer = 0 To Size
      Ymin(i) = 0 : Ymax(i) = 100 : DX_Range(i) = 120
      Font_g(i) = BasicMethod.CreateFont("Arial", 13, False, False)
      SkalColor(i) = Color.Blue : DSkalColor(i) = Color.Red
      plotarea_bgcolor(i) = Color.LightGray : DInfoChartBgColor(i) = Color.Green : gridcolor(i) = Color.White
      GridType_x(i) = 2 : GridType_y(i) = 2 : GridOn(i) = True
      tickspace_y(i) = 5 : tickspace_x(i) = 10 : MinorTicksPerMajor_y(i) = 5 : MinorTicksPerMajor_x(i) = 1
      ScrollRescaleMargin(i) = 0.9 : NumPoints(i) = 300
      DSinusWaveLength(i) = 30 : DSinusAmplitude(i) = 20
      TrendText(i) = New TrendTexter
    Next
  End Sub

End Class
''' <summary>
''' The Integer argument is ignored; it exists because a VB structure cannot declare a parameterless
''' Sub New that sets defaults.
''' </summary>
<Serializable()> Public Structure StructDCurveProperties
  Public DMeasColor As Color
  Public DLutningColor As Color
  Public DduGainColor As Color
  Public DduUnfilteredColor As Color
  Public DduFinalColor As Color
  Public DLineColor As Color
  Public DMeasThickness As Integer
  Public DLutningThickness As Integer
  Public DduGainThickness As Integer
  Public DduUnfilteredThickness As Integer
  Public DduFinalThickness As Integer
  Public DLineThickness As Integer
  Public DLineLength() As Integer
  Public Sub New(ByVal Dummy As Integer)
    ' ReDim(12) creates indexes 0 to 12, but the loop fills only 1 to 12, so index 0 stays 0.
    ReDim DLineLength(12)
    DMeasColor = Color.DarkBlue
    DLutningColor = Color.Magenta
    DduGainColor = Color.Chartreuse
    DduUnfilteredColor = Color.Brown
    DduFinalColor = Color.DarkOrange
    DLineColor = Color.Black
    DMeasThickness = 1
    DLutningThickness = 1
    DduGainThickness = 1
    DduUnfilteredThickness = 1
    DduFinalThickness = 1
    DLineThickness = 2
    For i As Integer = 1 To 12
      DLineLength(i) = 100
    Next
  End Sub
End Structure
