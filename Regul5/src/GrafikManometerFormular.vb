Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing
Imports System.Runtime.InteropServices

Imports RegulatorFormulaBeraknare
Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet

''' <summary>
'''formular for att visaoch andra grafik kontroll handtaget
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GrafikManometerFormular
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form's Dispose always runs, even if disposing the
        ' component container throws, so the form's window handle and child controls are still
        ' released.
        Try
            ' Components are released only when disposing is True, meaning Dispose was called from
            ' code rather than from a finalizer, where managed objects must not be touched. The
            ' Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base Form tears down its controls and
            ' handle in the matching mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents NeedleEdgeWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents NeedleEdgeColorLabel As System.Windows.Forms.Label
    Friend WithEvents LineWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents FontUnitLabel As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents UnitColorLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ManometerBackColorLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Unit3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Unit2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Unit1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents BGInvisbleCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UnitYOffsetTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' A single ToolTip instance holds the tip text for any number of controls, each registered
    ''' with SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MajorTickLengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MinorTickLengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents RightButton As System.Windows.Forms.Button
    Friend WithEvents LeftButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents OwnTimerUsedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UpdateRateTextBox As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These arrays are declared without a size, so each stays Nothing until an array is assigned
    ''' to it. Indexing one before that throws a NullReferenceException.
    ''' </summary>
    Dim ValueRadioButton() As RadioButton
    Dim RegRadioButton() As RadioButton
    Dim RiktningRadioButton() As RadioButton
    ''' <summary>
    ''' As an Integer field, ValdBild starts at 0 until code assigns it.
    ''' </summary>
    Dim ValdBild As Integer
#Region "graph"
    Private MyGrafikManometerObjekt As ClassGrafikManometer
    Private ObjectTag As Integer = -1
    Private outsideTemperatureValue As Double
    ''' <summary>
    ''' In QCRTGraphNet a process variable holds the current value that real-time indicators such as
    ''' a needle display. One process variable can feed several indicators, so updating it moves
    ''' every indicator bound to it.
    ''' </summary>
    Private ManometerVärde As com.quinncurtis.rtgraphnet.RTProcessVar
    Dim facePlateAttrib As com.quinncurtis.chart2dnet.ChartAttribute
    Private font12Bold As System.Drawing.Font
    Private pTransform1 As com.quinncurtis.chart2dnet.CartesianCoordinates
    Dim userchartcontrol11 As PIDtestUserChartControl1


    ''' <summary>
    ''' The chart fields from here on are Public, so code outside this form can read or replace
    ''' them. Each one is Nothing until it is created, so it must not be used before the gauge is
    ''' built.
    ''' </summary>
    Dim graphbackground As com.quinncurtis.chart2dnet.Background
    Public attrib1 As com.quinncurtis.chart2dnet.ChartAttribute
    Public meteraxislabels1 As com.quinncurtis.rtgraphnet.RTMeterAxisLabels
    Public meteraxis1 As com.quinncurtis.rtgraphnet.RTMeterAxis
    ''' <summary>
    ''' Meter coordinates define the arc geometry (start angle, extent, scale range, direction,
    ''' centre and radius). The axis, its labels and the needle must be built on the same instance
    ''' for the ticks and the needle to line up.
    ''' </summary>
    Public meterframe1 As com.quinncurtis.rtgraphnet.RTMeterCoordinates
    ''' <summary>
    ''' The ChartView is the control that hosts and renders every chart object added to it, so
    ''' objects not added to it are never drawn.
    ''' </summary>
    Public chartVu As com.quinncurtis.chart2dnet.ChartView
    Public meterneedle As com.quinncurtis.rtgraphnet.RTMeterNeedleIndicator
    Public panelmetertagattrib As com.quinncurtis.chart2dnet.ChartAttribute
    Public defaultAttribute As com.quinncurtis.chart2dnet.ChartAttribute
    Public panelmeter3 As com.quinncurtis.rtgraphnet.RTStringPanelMeter
    ''' <summary>
    ''' This flag starts as False. Code can test it before touching the chart fields above, which
    ''' stay Nothing until the gauge is created.
    ''' </summary>
    Public MyManometerControlCreated As Boolean

#End Region
End Class
