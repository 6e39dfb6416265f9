Option Strict Off
Option Explicit On

Imports System.Math
Imports com.quinncurtis.chart2dnet
Imports System.Windows.Forms.DataVisualization
Partial Public Class LinForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Working copy of the selected table. Most edits land here and are copied back to
    ''' RegModul.BlockLista.LinTabell only in OKButton_Click. AddItems and VerifyNumberOfPoints do
    ''' write to the shared table directly; CloseButton_Click puts back SavedLinTabell.
    ''' </summary>
    Dim TLinTabell As Lintabeller
    ''' <summary>
    ''' Copy of the shared table as LinForm_Load found it, put back when the form is closed with
    ''' AVBRYT.
    ''' </summary>
    Dim SavedLinTabell As Lintabeller
    Public ImmediateMode As Boolean
    Dim s As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series

    ''' <summary>
    ''' X-axis labels bound to the chart as strings, one per breakpoint. ResizeItems reallocates the
    ''' array to NumberOfpoints entries, so these 11 initial entries are always replaced.
    ''' </summary>
    Private xvalPt As String() = {"0", "10", "20", "30", "40", "50", "60", "70", "80", "90", "100"}
    Private xvalEU As String() = {"0", "10", "20", "30", "40", "50", "60", "70", "80", "90", "100"}
    ''' <summary>
    ''' The control arrays here and below are sized Count + 1 in AddItems and used from index 1.
    ''' Element 0 stays empty, so control Index maps to table element Index - 1.
    ''' </summary>
    Dim InPtTextBox As TextBox()
    Public UtPtTextBox As TextBox()
    Public InEUScaleTextBox As TextBox()
    Public UtEUScaleLabel As Label()
    Public SlopeLabel As Label()
    Public LinScroll As VScrollBar()
    ''' <summary>
    ''' Current breakpoint count. It is loaded from the shared table in LinForm_Load and later
    ''' changed only by VerifyNumberOfPoints, which accepts 2 to 50.
    ''' </summary>
    Dim NumberOfpoints As Integer
    ''' <summary>
    ''' Zero-based arrays that run parallel to the table. UtPtValue(i) = Offset(i) + XValueInPt(i)
    ''' is the output percent. UtEUScaledValue(i) is that percent mapped onto the EU input range.
    ''' </summary>
    Dim UtEUScaledValue As Single()
    Dim UtPtValue As Single()
    Dim Xoff As Integer = 90
    ''' <summary>
    ''' Besides spacing, 10 is the scrollbar LargeChange and the step that ApplyButton_Click rounds
    ''' the minimum offset to.
    ''' </summary>
    Const Yoff As Integer = 10
    Dim XSpace As Integer = 62
    ''' <summary>
    ''' Set by VerifyXValues when any X percent is not strictly greater than the one before it.
    ''' While True, OKButton_Click refuses to save.
    ''' </summary>
    Dim TotErr As Boolean = False
    Dim Dummy As Single
    ''' <summary>
    ''' Always 100 - MinimumValueScrollBars once loaded. Scrollbars run from 0 to YScaleRange * 10
    ''' in tenths of a percent; for example, a minimum of -20 gives a range of 120 and a Maximum of
    ''' 1200.
    ''' </summary>
    Dim YScaleRange As Single = 100.0

    Dim XRangeInEU As Single

    ''' <summary>
    ''' Order matters here. The table settings and YScaleRange must be set before AddItems creates
    ''' the scrollbars. ResizeItems must fill the working arrays before the Update methods format
    ''' them.
    ''' </summary>
    Public Sub LinForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Created while NumberOfpoints still holds its earlier value. The arrays are sized again
        ' by AddItems and ResizeItems once the real count is read.
        TLinTabell = New Lintabeller(NumberOfpoints - 1)
        'Buffra till arbetsvariabler
        SavedLinTabell = RegModul.BasicMethod.CloneViaSerialization(RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable))
        NumberOfpoints = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).NumberOfBreakPoints
        TLinTabell.ShowScaleEU = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).ShowScaleEU
        TLinTabell.Decimals = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Decimals
        TLinTabell.MinimumValueScrollBars = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).MinimumValueScrollBars
        ' Str puts a leading space before non-negative numbers. Setting Text here raises
        ' TextChanged, which enables ApplyButton.
        MinimumOffsetTextBox.Text = Str(TLinTabell.MinimumValueScrollBars)
        NumericUpDown1.Value = TLinTabell.Decimals

        Label1.Text = "Antal" & vbCrLf & "punkter"
        Me.Text = "Lineariseringskurva " & Str(RegModul.BlockLista.SelectedLinTable)
        LinTextBox.Text = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Namn
        ' Must precede AddItems, because the scrollbar Maximum is taken from YScaleRange when the
        ' bars are created.
        YScaleRange = 100 - TLinTabell.MinimumValueScrollBars
        AddItems(NumberOfpoints)
        ResizeItems(NumberOfpoints)
        UpdateInTextBoxes()
        UpdateInEUTextBoxes()
        UpdateUtEUscalelabels()
        Chart1.Series("Linearisering").ChartType = DataVisualization.Charting.SeriesChartType.Line
        Chart1.ChartAreas("ChartArea1").AxisX.Interval = 1
        Chart1.ChartAreas("ChartArea1").AxisY.Interval = 10
        Chart1.ChartAreas("ChartArea1").AxisY2.Interval = 10
        ' Both Y axes span from the minimum offset to 100, the same range the scrollbars cover.
        Chart1.ChartAreas("ChartArea1").AxisY.Minimum = TLinTabell.MinimumValueScrollBars
        Chart1.ChartAreas("ChartArea1").AxisY2.Minimum = TLinTabell.MinimumValueScrollBars
        Chart1.ChartAreas("ChartArea1").AxisY.Maximum = 100
        Chart1.ChartAreas("ChartArea1").AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
        Chart1.ChartAreas("ChartArea1").AxisY2.Maximum = 100

        ' String X values act as axis labels, and the points are placed in order. The chart
        ' therefore spaces the breakpoints evenly whatever their X percents are.
        Chart1.Series("Linearisering").Points.DataBindXY(xvalPt, UtPtValue)
        VerifyXValues()
        ' The grid is hidden. CalcSlopes fills rows 1 to 19 of these 20 rows with the index, slope
        ' and offset.
        DataGridView1.RowCount = 20
        DataGridView1.ColumnCount = 3
        DataGridView1.Columns(0).Width = 30
        DataGridView1.Columns(1).Width = 40
        DataGridView1.Columns(2).Width = 40
        UpdateslopeLabels()
        OvalShape1.BringToFront()

        Dim tiden As Integer = Chart1.ChartAreas("ChartArea1").AxisY.Maximum


        MinimumOffsetTextBox.Text = Str(TLinTabell.MinimumValueScrollBars)

        ' ShowScaleControls ends with another ResizeItems call, so the layout and the reload from
        ' the shared table run once more here.
        ShowScaleControls(TLinTabell.ShowScaleEU)

        CalcSlopes()

        UpdateScrollBars()
        Chart1.Refresh()

        SetToolTips()
        ' Disabled last, because the Text assignments above raise TextChanged on the boxes, and
        ' that handler enables the button.
        ApplyButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Closes without copying TLinTabell back, and puts back the shared table as it was when the
    ''' form was loaded, so a point count already changed through VerifyNumberOfPoints is undone.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable) = SavedLinTabell
        ' Close the form.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Shared Scroll handler for every LinScroll bar, wired in AddItems; the bar index is parsed
    ''' from its Tag. Value 0 is the top of the bar. For example, with a minimum of -20 the range is
    ''' 120, so a bar value of 300 gives 120 - 30 = 90 and 90 + (-20) = 70 percent output.
    ''' </summary>
    Private Sub Linscroll_scroll(ByVal sender As Object, ByVal e As ScrollEventArgs)

        Dim Index As Integer
        Dim Activebar As VScrollBar
        Dim verifiedValue As Single
        Dim value As Single
        Activebar = CType(sender, VScrollBar)
        Index = CType(Activebar.Tag, Integer)


        value = YScaleRange - (Activebar.Value / 10.0)
        If YScaleRange <> 0 Then
            verifiedValue = value + TLinTabell.MinimumValueScrollBars
        Else
            verifiedValue = 0
        End If
        PercentLabel.Text = Str(verifiedValue)
        ' The offset is stored relative to the X percent, so output = X + offset. For example, 70
        ' percent output at X 50 stores an offset of 20.
        TLinTabell.Offset(Index - 1) = verifiedValue - TLinTabell.XValueInPt(Index - 1)
        UtPtValue(Index - 1) = TLinTabell.Offset(Index - 1) + TLinTabell.XValueInPt(Index - 1)
        UtPtTextBox(Index).Text = FormatNumber(UtPtValue(Index - 1), TLinTabell.Decimals)
        UpdateUtEUscalelabels()
        ' Rebinds the whole series so the chart follows the dragged point at once.
        Chart1.Series("Linearisering").Points.DataBindXY(xvalPt, UtPtValue)
        CalcSlopes()
    End Sub

    ''' <summary>
    ''' LostFocus and Enter in UtPtTextBox both end in ApplyUtTextBoxValue.
    ''' </summary>
    Private Sub UtTextBoxLostfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim Activebox As TextBox
        Activebox = CType(sender, TextBox)
        Index = CType(Activebox.Tag, Integer)
        ApplyUtTextBoxValue(Index)
    End Sub

    Private Sub UtTextBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim Index As Integer
        Dim ActiveBox As TextBox

        ActiveBox = CType(sender, TextBox)
        Index = CType(ActiveBox.Tag, Integer)
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyUtTextBoxValue(Index)
        End If
    End Sub

    ''' <summary>
    ''' Accepts only 0 to 100 after separator normalization and stores the value minus the X percent
    ''' in Offset. It then moves the bar to (YScaleRange - value + minimum) * 10. Setting Value in code raises no
    ''' Scroll event, so UtPtValue and the chart keep their earlier state.
    ''' </summary>
    Private Sub ApplyUtTextBoxValue(ByVal I As Integer)
        Dim verifiedValue As Single
        Dim Tempstring As String

        Tempstring = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(RegModul.BasicMethod.GetNumericFloat(UtPtTextBox(I).Text))
        If IsNumeric(Tempstring) Then
            If CSng(Tempstring) >= 0 And CSng(Tempstring) <= 100 Then
                verifiedValue = CSng(Tempstring)
                TLinTabell.Offset(I - 1) = verifiedValue - TLinTabell.XValueInPt(I - 1)
                UtPtTextBox(I).Text = Str(verifiedValue)
                LinScroll(I).Enabled = False
                LinScroll(I).Value = (YScaleRange - verifiedValue + TLinTabell.MinimumValueScrollBars) * 10
                LinScroll(I).Enabled = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Any numeric EU value is accepted without a range check. Nothing is redrawn or recalculated
    ''' here.
    ''' </summary>
    Private Sub ApplyInEUTextBoxValue(ByVal I As Integer)
        Dim verifiedValue As Single
        Dim Tempstring As String
        Tempstring = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(RegModul.BasicMethod.GetNumericFloat(InEUScaleTextBox(I).Text))
        If IsNumeric(Tempstring) Then
            verifiedValue = CSng(Tempstring)
            TLinTabell.XValueInEU(I - 1) = verifiedValue
        End If
    End Sub

    Private Sub InTextBoxLostfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim Activebox As TextBox

        Activebox = CType(sender, TextBox)
        Index = CType(Activebox.Tag, Integer)
        ApplyInTextBoxValue(Index)
    End Sub

    ''' <summary>
    ''' Every key clears the red error colour of the box. VerifyXValues colours it again when the
    ''' value is applied with Enter or on leaving the box.
    ''' </summary>
    Private Sub InTextBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim index As Integer
        Dim ActiveBox As TextBox

        ActiveBox = CType(sender, TextBox)
        index = CType(ActiveBox.Tag, Integer)
        InPtTextBox(index).BackColor = Color.White
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ApplyInTextBoxValue(index)
        End If
    End Sub

    ''' <summary>
    ''' Accepts 0 to 100 and updates the X percent, the box and its chart label, then rechecks the
    ''' ascending order of all X values. Offset is left as it is.
    ''' </summary>
    Private Sub ApplyInTextBoxValue(ByVal I As Integer)
        Dim verifiedValue As Single
        Dim Tempstring As String
        Tempstring = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(RegModul.BasicMethod.GetNumericFloat(InPtTextBox(I).Text))
        If IsNumeric(Tempstring) Then
            If CSng(Tempstring) >= 0 And CSng(Tempstring) <= 100 Then
                verifiedValue = CSng(Tempstring)
                TLinTabell.XValueInPt(I - 1) = verifiedValue
                InPtTextBox(I).Text = Str(verifiedValue)
                xvalPt(I - 1) = FormatNumber(verifiedValue, TLinTabell.Decimals)
                VerifyXValues()
            End If
        End If
    End Sub

    Private Sub InEUTextBoxLostfocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim Activebox As TextBox
        Activebox = CType(sender, TextBox)
        Index = CType(Activebox.Tag, Integer)
        ApplyInEUTextBoxValue(Index)
    End Sub

    ''' <summary>
    ''' Runs on every key, not just Enter, and does not suppress it. KeyDown fires before the
    ''' character is inserted, so the text applied is the text as it stood before this keystroke.
    ''' </summary>
    Private Sub InEUTextBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim Index As Integer
        Dim ActiveBox As TextBox

        ActiveBox = CType(sender, TextBox)
        Index = CType(ActiveBox.Tag, Integer)
        ApplyInEUTextBoxValue(Index)
    End Sub

    ''' <summary>
    ''' Reallocates the working arrays; ReDim without Preserve clears them. It then reloads each
    ''' element from the shared table, so working values not yet saved with OK are replaced. Every
    ''' caller passes NumberOfpoints as MyNumberOfPoints.
    ''' </summary>
    Public Sub ResizeItems(ByVal MyNumberOfPoints As Integer)
        Dim Index As Integer
        Dim Activewidth As Integer
        Dim ActiveHeight As Integer
        Dim Itemwidth As Integer
        Activewidth = Me.Width

        ReDim TLinTabell.Offset(NumberOfpoints - 1)
        ReDim TLinTabell.XValueInPt(NumberOfpoints - 1)
        ReDim TLinTabell.XValueInEU(NumberOfpoints - 1)
        ReDim xvalPt(NumberOfpoints - 1)
        ReDim UtEUScaledValue(NumberOfpoints - 1)
        ReDim UtPtValue(NumberOfpoints - 1)
        Chart1.Height = Me.Height * 0.35
        Chart1.Width = Me.Width * 0.9
        For Index = 0 To MyNumberOfPoints - 1
            Try
                TLinTabell.Offset(Index) = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Offset(Index)
            Catch ex As IndexOutOfRangeException
                TLinTabell.Offset(Index) = 0
            End Try


            Try
                TLinTabell.XValueInPt(Index) = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).XValueInPt(Index)
            Catch ex As IndexOutOfRangeException
                ' Fallback when the shared array is too short. For example, with 5 points, Index *
                ' (100 / 5 - 1) gives 0, 19, 38, 57 and 76.
                TLinTabell.XValueInPt(Index) = Index * ((100 / NumberOfpoints) - 1)
            End Try

            Try
                TLinTabell.XValueInEU(Index) = RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).XValueInEU(Index)
            Catch ex As IndexOutOfRangeException
                TLinTabell.XValueInEU(Index) = Index * ((100 / NumberOfpoints) - 1)
            End Try
            Try
                xvalPt(Index) = FormatNumber(TLinTabell.XValueInPt(Index), TLinTabell.Decimals)
            Catch ex As IndexOutOfRangeException
                xvalPt(Index) = (Index * ((100 / NumberOfpoints) - 1))
            End Try

        Next Index


        Me.PointsCountTextBox.Text = Str(MyNumberOfPoints)

        ' Column layout is relative to the chart width. For example, if the chart is 1000 wide
        ' with 10 points, XSpace = 100 * 0.13 = 13 and Itemwidth = 60. Column n then starts at
        ' Chart1.Left + Xoff + 73 * (n - 1); both values are rounded to Integer.
        Xoff = (Chart1.Left) + (Chart1.Width) * 0.038
        XSpace = (Chart1.Width / MyNumberOfPoints) * 0.13
        Itemwidth = (Chart1.Width / MyNumberOfPoints) * 0.6
        For Index = 1 To MyNumberOfPoints
            UtPtTextBox(Index).BorderStyle = BorderStyle.FixedSingle
            UtPtTextBox(Index).Width = Itemwidth
            UtPtTextBox(Index).Height = 20
            UtPtTextBox(Index).TextAlign = HorizontalAlignment.Center
            UtPtTextBox(Index).Left = Chart1.Left + Xoff + XSpace * (Index - 1) + Itemwidth * (Index - 1)
            ' With the EU scale shown, an EU output label sits above each percent box. The box
            ' moves down by the label height plus 5, and the scrollbar gets shorter by the same
            ' amount.
            If TLinTabell.ShowScaleEU Then
                UtPtTextBox(Index).Top = (Chart1.Bottom) + Yoff + UtEUScaleLabel(Index).Height + 5
                ActiveHeight = ((Me.Height - 50) - ((Chart1.Height) + (Chart1.Top))) * 0.7 - UtEUScaleLabel(Index).Height - 5
            Else
                UtPtTextBox(Index).Top = (Chart1.Bottom) + Yoff ' EndY
                ActiveHeight = ((Me.Height - 50) - ((Chart1.Height) + (Chart1.Top))) * 0.7
            End If
            LinScroll(Index).Width = UtPtTextBox(Index).Width
            LinScroll(Index).Height = ActiveHeight
            LinScroll(Index).LargeChange = Yoff
            LinScroll(Index).SmallChange = 1
            LinScroll(Index).Minimum = 0
            ' The bar counts tenths of a percent over YScaleRange, which is why scroll values are
            ' divided by 10 and offsets multiplied by 10.
            LinScroll(Index).Maximum = YScaleRange * 10
            LinScroll(Index).Left = UtPtTextBox(Index).Left
            LinScroll(Index).Top = UtPtTextBox(Index).Bottom + 5 ' EndY

            InPtTextBox(Index).BorderStyle = BorderStyle.FixedSingle
            InPtTextBox(Index).Width = UtPtTextBox(Index).Width
            InPtTextBox(Index).Height = 20
            InPtTextBox(Index).TextAlign = HorizontalAlignment.Center
            InPtTextBox(Index).Left = UtPtTextBox(Index).Left
            InPtTextBox(Index).Top = LinScroll(Index).Bottom + 5 ' EndY

            SlopeLabel(Index).BorderStyle = BorderStyle.FixedSingle
            SlopeLabel(Index).Width = UtPtTextBox(Index).Width
            SlopeLabel(Index).Height = 20
            SlopeLabel(Index).TextAlign = ContentAlignment.MiddleCenter
            SlopeLabel(Index).Left = UtPtTextBox(Index).Left
            SlopeLabel(Index).Top = InPtTextBox(Index).Bottom + 5 ' EndY
            ' Slope labels are laid out but always hidden; slopes appear only in the hidden
            ' DataGridView1.
            SlopeLabel(Index).Visible = False
            InEUScaleTextBox(Index).BorderStyle = BorderStyle.FixedSingle
            InEUScaleTextBox(Index).Width = UtPtTextBox(Index).Width
            InEUScaleTextBox(Index).Height = 20
            InEUScaleTextBox(Index).TextAlign = HorizontalAlignment.Center
            InEUScaleTextBox(Index).Left = UtPtTextBox(Index).Left
            ' Takes the same row as the hidden slope label, directly under the input percent box.
            InEUScaleTextBox(Index).Top = InPtTextBox(Index).Bottom + 5 ' EndY

            If TLinTabell.ShowScaleEU Then
                UtEUScaleLabel(Index).BorderStyle = BorderStyle.FixedSingle
                UtEUScaleLabel(Index).Width = UtPtTextBox(Index).Width
                UtEUScaleLabel(Index).Height = 20
                UtEUScaleLabel(Index).TextAlign = ContentAlignment.MiddleCenter
                UtEUScaleLabel(Index).Left = UtPtTextBox(Index).Left
                UtEUScaleLabel(Index).Top = UtPtTextBox(Index).Top - 5 - UtEUScaleLabel(Index).Height ' EndY
                UtEUScaleLabel(Index).Visible = True
            End If

        Next Index

        ' The side captions are aligned to the left of the first column's controls.
        PercentLabel.Height = InPtTextBox(1).Height
        PercentLabel.Top = InPtTextBox(1).Top
        PercentLabel.Left = InPtTextBox(1).Left - PercentLabel.Width - 5

        PercentTopLabel.Height = UtPtTextBox(1).Height
        PercentTopLabel.Top = UtPtTextBox(1).Top
        PercentTopLabel.Left = UtPtTextBox(1).Left - PercentTopLabel.Width - 5

        ScaleLabel.Height = InEUScaleTextBox(1).Height
        ScaleLabel.Top = InEUScaleTextBox(1).Top
        ScaleLabel.Left = InEUScaleTextBox(1).Left - ScaleLabel.Width - 5

        If TLinTabell.ShowScaleEU Then
            ScaleTopLabel.Height = ScaleLabel.Height
            ScaleTopLabel.Top = UtEUScaleLabel(1).Top
            ScaleTopLabel.Left = ScaleLabel.Left
            ScaleTopLabel.Visible = True
        Else
            ScaleTopLabel.Visible = False
        End If

        ScaleEUCheckBox.Top = ScaleLabel.Top
        ScaleEUCheckBox.Left = ScaleLabel.Left - ScaleEUCheckBox.Width - 5
        CalcPtButton.Top = ScaleEUCheckBox.Bottom + 5
        CalcPtButton.Left = ScaleEUCheckBox.Left + ((ScaleEUCheckBox.Width - CalcPtButton.Width) / 2)


        Chart1.Series("Linearisering").Points.DataBindXY(xvalPt, UtPtValue)

        For Index = 1 To MyNumberOfPoints
            UtPtTextBox(Index).Width = Itemwidth
            InPtTextBox(Index).Width = Itemwidth
            LinScroll(Index).Width = Itemwidth
        Next Index

        For Index = 1 To NumberOfpoints
            ' This briefly shows the raw offset. UpdateScrollBars below rewrites each box with
            ' Offset + X.
            UtPtTextBox(Index).Text = FormatNumber(TLinTabell.Offset(Index - 1), TLinTabell.Decimals)
        Next Index
        CloseButton.Top = CalcXValuesButton.Bottom + 5
        OKButton.Top = CloseButton.Bottom + 5


        UpdateScrollBars()
        ' UtPtValue was cleared by the ReDim above. CalcPtUtValues must rebuild it before the EU
        ' values and labels are derived from it.
        CalcPtUtValues()
        CalcEUUtValues()
        UpdateUtEUscalelabels()

        Chart1.Series("Linearisering").Points.DataBindXY(xvalPt, UtPtValue)

    End Sub

    ''' <summary>
    ''' Spreads the X percents evenly from 0 to 100. For example, 5 points gives XStep 25 and the
    ''' values 0, 25, 50, 75 and 100. NumberOfpoints must be at least 2 to avoid dividing by zero.
    ''' </summary>
    Private Sub CalcEvenXSpace()
        Dim Index As Integer
        Dim XStep As Single
        XStep = 100 / (NumberOfpoints - 1)
        For Index = 1 To NumberOfpoints
            TLinTabell.XValueInPt(Index - 1) = (Index - 1) * XStep
            xvalPt(Index - 1) = FormatNumber(TLinTabell.XValueInPt(Index - 1), TLinTabell.Decimals)
        Next Index
        UpdateInTextBoxes()
        Chart1.Update()
    End Sub

    ''' <summary>
    ''' Must be called with the old count before NumberOfpoints changes, as VerifyNumberOfPoints
    ''' does. It takes the controls off the form and shrinks the arrays to one empty slot.
    ''' </summary>
    Private Sub RemoveItems(ByVal MyNumberOfPoints As Integer)
        Dim Index As Integer
        For Index = 1 To MyNumberOfPoints
            Me.Controls.Remove(UtPtTextBox(Index))
            UtPtTextBox(Index).Dispose()
            UtPtTextBox(Index) = Nothing
            Me.Controls.Remove(LinScroll(Index))
            LinScroll(Index).Dispose()
            LinScroll(Index) = Nothing

            Me.Controls.Remove(InPtTextBox(Index))
            InPtTextBox(Index).Dispose()
            InPtTextBox(Index) = Nothing

            Me.Controls.Remove(InEUScaleTextBox(Index))
            InEUScaleTextBox(Index).Dispose()
            InEUScaleTextBox(Index) = Nothing

            Me.Controls.Remove(UtEUScaleLabel(Index))
            UtEUScaleLabel(Index).Dispose()
            UtEUScaleLabel(Index) = Nothing

            Me.Controls.Remove(SlopeLabel(Index))
            SlopeLabel(Index).Dispose()
        Next Index


        ReDim SlopeLabel(0)
        ReDim UtPtTextBox(0)
        ReDim LinScroll(0)
        ReDim InPtTextBox(0)
        ReDim InEUScaleTextBox(0)
        ReDim UtEUScaleLabel(0)
    End Sub
    ''' <summary>
    ''' Creates one column of controls per breakpoint. It also grows the shared table arrays with
    ''' Preserve to an upper bound of MyNumberOfPoints, so ResizeItems can read up to that index.
    ''' </summary>
    Private Sub AddItems(ByVal MyNumberOfPoints As Integer)
        Dim TabCounter, Index, Index1, Index2, Index3, Index4 As Integer
        TabCounter = 1
        ReDim UtPtTextBox(MyNumberOfPoints)
        ReDim LinScroll(MyNumberOfPoints)
        ReDim InPtTextBox(MyNumberOfPoints)
        ReDim InEUScaleTextBox(MyNumberOfPoints)
        ReDim UtEUScaleLabel(MyNumberOfPoints)
        ReDim SlopeLabel(MyNumberOfPoints)
        ReDim Preserve TLinTabell.Offset(NumberOfpoints - 1)
        ReDim Preserve TLinTabell.XValueInPt(NumberOfpoints - 1)
        ReDim Preserve TLinTabell.XValueInEU(NumberOfpoints - 1)

        ReDim Preserve RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Offset(MyNumberOfPoints)
        ReDim Preserve RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).XValueInPt(MyNumberOfPoints)
        ReDim Preserve RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).XValueInEU(MyNumberOfPoints)


        For Index = 1 To MyNumberOfPoints

            UtPtTextBox(Index) = New TextBox()
            ' Str(3) gives " 3". The handlers parse the Tag back to 3 with CType to identify their
            ' column.
            UtPtTextBox(Index).Tag = Str(Index)
            Me.Controls.Add(UtPtTextBox(Index))

            AddHandler UtPtTextBox(Index).LostFocus, AddressOf UtTextBoxLostfocus
            AddHandler UtPtTextBox(Index).KeyDown, AddressOf UtTextBoxKeyDown

            LinScroll(Index) = New VScrollBar()
            LinScroll(Index).Tag = Str(Index)

            LinScroll(Index).Maximum = YScaleRange * 10
            LinScroll(Index).Minimum = 0
            Me.Controls.Add(LinScroll(Index))

            AddHandler LinScroll(Index).Scroll, AddressOf Linscroll_scroll

            InPtTextBox(Index) = New TextBox()
            InPtTextBox(Index).Tag = Str(Index)
            Me.Controls.Add(InPtTextBox(Index))

            AddHandler InPtTextBox(Index).LostFocus, AddressOf InTextBoxLostfocus
            AddHandler InPtTextBox(Index).KeyDown, AddressOf InTextBoxKeyDown

            InEUScaleTextBox(Index) = New TextBox()
            InEUScaleTextBox(Index).Tag = Str(Index)
            Me.Controls.Add(InEUScaleTextBox(Index))

            AddHandler InEUScaleTextBox(Index).LostFocus, AddressOf InEUTextBoxLostfocus
            AddHandler InEUScaleTextBox(Index).KeyDown, AddressOf InEUTextBoxKeyDown

            UtEUScaleLabel(Index) = New Label()
            UtEUScaleLabel(Index).Tag = Str(Index)
            Me.Controls.Add(UtEUScaleLabel(Index))

            SlopeLabel(Index) = New Label()
            SlopeLabel(Index).Tag = Str(Index)
            Me.Controls.Add(SlopeLabel(Index))
        Next

        ' Tab order runs across rows: first all output boxes, then all bars, input percent boxes
        ' and EU boxes. For example, with 3 points the output boxes get 1 to 3, the bars 4 to 6,
        ' the inputs 7 to 9 and the EU boxes 10 to 12.
        For Index1 = 1 To MyNumberOfPoints
            UtPtTextBox(Index1).TabIndex = TabCounter
            TabCounter = TabCounter + 1
        Next Index1
        For Index2 = 1 To MyNumberOfPoints
            LinScroll(Index2).TabIndex = TabCounter
            TabCounter = TabCounter + 1
        Next Index2

        For Index3 = 1 To MyNumberOfPoints
            InPtTextBox(Index3).TabIndex = TabCounter
            TabCounter = TabCounter + 1
        Next Index3

        For Index4 = 1 To MyNumberOfPoints
            InEUScaleTextBox(Index4).TabIndex = TabCounter
            TabCounter = TabCounter + 1
        Next Index4

        ' This also triggers ResizeItems through ShowScaleControls, so the new controls are
        ' positioned and filled before AddItems returns.
        ShowScaleControls(TLinTabell.ShowScaleEU)


    End Sub
    ''' <summary>
    ''' Shows or hides the EU input boxes, the output labels and their captions, then lays
    ''' everything out again for the new vertical space.
    ''' </summary>
    Private Sub ShowScaleControls(ByVal Status As Boolean)
        Dim Index As Integer
        For Index = 1 To NumberOfpoints
            InEUScaleTextBox(Index).Visible = Status
            UtEUScaleLabel(Index).Visible = Status
        Next Index
        ScaleLabel.Visible = Status
        ScaleTopLabel.Visible = Status
        CalcPtButton.Visible = Status
        ResizeItems(NumberOfpoints)
    End Sub

    ''' <summary>
    ''' The inverse of Linscroll_scroll: bar value = (YScaleRange - Offset - X + minimum) * 10. For
    ''' example, with a minimum of -20, X 50 and offset 20, this gives (120 - 20 - 50 - 20) * 10 =
    ''' 300. Values outside the bar range throw, and the empty Catch leaves the bar where it was.
    ''' </summary>
    Private Sub UpdateScrollBars()
        Dim Index As Integer
        For Index = 1 To NumberOfpoints
            Try
                LinScroll(Index).Value = (YScaleRange - TLinTabell.Offset(Index - 1) - TLinTabell.XValueInPt(Index - 1) + TLinTabell.MinimumValueScrollBars) * 10
            Catch ex As Exception

            End Try
            UpdateUtPtTextBox(Index)
        Next Index
    End Sub

    ''' <summary>
    ''' The box is disabled while its text is rewritten. It shows the output percent, Offset + X,
    ''' with the chosen decimals.
    ''' </summary>
    Private Sub UpdateUtPtTextBox(ByVal Index As Integer)
        UtPtTextBox(Index).Enabled = False
        CalcEUUtValues()
        UtPtTextBox(Index).Text = FormatNumber(TLinTabell.Offset(Index - 1) + TLinTabell.XValueInPt(Index - 1), TLinTabell.Decimals)
        UtPtTextBox(Index).Enabled = True
    End Sub

    ''' <summary>
    ''' Also rewrites the chart labels from the formatted box text, so the axis labels always match
    ''' the boxes.
    ''' </summary>
    Private Sub UpdateInTextBoxes()
        Dim Index As Integer
        For Index = 1 To NumberOfpoints
            InPtTextBox(Index).Text = FormatNumber(TLinTabell.XValueInPt(Index - 1), TLinTabell.Decimals)
            xvalPt(Index - 1) = InPtTextBox(Index).Text
        Next Index
    End Sub
    Private Sub UpdateInEUTextBoxes()
        Dim Index As Integer

        For Index = 1 To NumberOfpoints
            InEUScaleTextBox(Index).Text = FormatNumber(TLinTabell.XValueInEU(Index - 1), TLinTabell.Decimals)
        Next Index
    End Sub
    Private Sub UpdateUtEUscalelabels()
        Dim Index As Integer
        CalcEUUtValues()
        For Index = 1 To NumberOfpoints
            UtEUScaleLabel(Index).Text = FormatNumber(UtEUScaledValue(Index - 1), TLinTabell.Decimals)
        Next Index
    End Sub

    Private Sub UpdateslopeLabels()
        Dim Index As Integer
        For Index = 1 To NumberOfpoints
        Next Index
    End Sub

    ''' <summary>
    ''' Nothing is saved while any X value is out of order. Otherwise the name, count, every
    ''' breakpoint and the display settings are copied from the working copy, and the form closes.
    ''' AddItems has already grown the shared arrays to hold NumberOfpoints elements.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim Index As Integer
        If TotErr = True Then
            MessageBox.Show("Alla X-värden skall stiga från vänster till höger.", "X-värdena längst ner i fönstret är felaktiga", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Namn = LinTextBox.Text
        RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).NumberOfBreakPoints = NumberOfpoints
        For Index = 0 To NumberOfpoints - 1
            RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Offset(Index) = TLinTabell.Offset(Index)
            RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).XValueInPt(Index) = TLinTabell.XValueInPt(Index)
            RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).XValueInEU(Index) = TLinTabell.XValueInEU(Index)
        Next Index
        RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).ShowScaleEU = TLinTabell.ShowScaleEU
        RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Decimals = TLinTabell.Decimals
        RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).MinimumValueScrollBars = TLinTabell.MinimumValueScrollBars

        Me.Dispose()
    End Sub
    ''' <summary>
    ''' MyImmediateMode is kept in the public ImmediateMode field. InitializeComponent must run
    ''' first, because the form's controls do not exist before it.
    ''' </summary>
    Public Sub New(ByVal MyImmediateMode As Boolean)
        MyBase.New()

        'This Form is called as a subform with immediate effect Or Not
        'This call is Required by the Windows Form Designer.
        InitializeComponent()
        ImmediateMode = MyImmediateMode
    End Sub
    Private Sub LinForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' sender is late bound under Option Strict Off; here it is the form itself.
        sender.Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Copies only the offsets to the shared table. CalcLinTableOutValues runs inside the loop, so
    ''' it is called once per breakpoint.
    ''' </summary>
    Private Sub ActivateNewValues()
        Dim Index As Integer
        For Index = 0 To RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).NumberOfBreakPoints - 1
            RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).Offset(Index) = TLinTabell.Offset(Index)
            RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).CalcLinTableOutValues()
        Next Index

    End Sub

    Private Sub LinForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The chart goes behind the controls added at run time, and the marker oval stays in front
        ' of everything.
        Chart1.SendToBack()
        OvalShape1.BringToFront()
    End Sub

    Private Sub LinForm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Resizing re-lays out the columns and keeps the working values.
        LayOutKeepingValues()
    End Sub

    Private Sub LayOutKeepingValues()
        Dim SavedOffset As Object = TLinTabell.Offset.Clone()
        Dim SavedXValueInPt As Object = TLinTabell.XValueInPt.Clone()
        Dim SavedXValueInEU As Object = TLinTabell.XValueInEU.Clone()
        ShowScaleControls(TLinTabell.ShowScaleEU)
        TLinTabell.Offset = SavedOffset
        TLinTabell.XValueInPt = SavedXValueInPt
        TLinTabell.XValueInEU = SavedXValueInEU
        UpdateInTextBoxes()
        UpdateInEUTextBoxes()
        CalcPtUtValues()
        UpdateScrollBars()
        UpdateUtEUscalelabels()
        Chart1.Series("Linearisering").Points.DataBindXY(xvalPt, UtPtValue)
    End Sub

    Private Sub PointsCountTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PointsCountTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            VerifyNumberOfPoints()
        End If

    End Sub

    ''' <summary>
    ''' Leaving the box always enables Apply, even when the count was already applied or rejected.
    ''' </summary>
    Private Sub PointsCountTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointsCountTextBox.LostFocus
        VerifyNumberOfPoints()
        ApplyButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Ignores non-numeric input, counts outside 2 to 50 and unchanged counts. Otherwise it
    ''' rebuilds all column controls for the new count, then writes that count straight into the
    ''' shared table, from where AVBRYT takes it back.
    ''' </summary>
    Private Sub VerifyNumberOfPoints()
        Dim verifiedValue As Integer
        Dim Tempstring As String
        Tempstring = RegModul.BasicMethod.GetNumericInt(PointsCountTextBox.Text)
        If IsNumeric(Tempstring) Then
            If CInt(Tempstring) >= 2 And CInt(Tempstring) <= 50 Then
                verifiedValue = CInt(Tempstring)
                If verifiedValue <> NumberOfpoints Then
                    RemoveItems(NumberOfpoints)
                    NumberOfpoints = verifiedValue
                    AddItems(NumberOfpoints)
                    ResizeItems(NumberOfpoints)
                    UpdateScrollBars()
                    UpdateInEUTextBoxes()
                    UpdateUtEUscalelabels()
                    RegModul.BlockLista.LinTabell(RegModul.BlockLista.SelectedLinTable).NumberOfBreakPoints = NumberOfpoints
                End If
            End If
        End If

    End Sub

    Private Sub CalcXValuesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcXValuesButton.Click
        If MessageBox.Show("Vill du beräkna jämna steg för X-värdena ?", "Beräkna grundinställning för X-Värdena. För" & Str(NumberOfpoints) & " punkter.", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

            ' The even spacing always gives ascending values. VerifyXValues then clears TotErr and
            ' the red colouring.
            CalcEvenXSpace()
            VerifyXValues()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Compares each neighbouring pair. The right-hand box of a bad pair turns red, and equal
    ''' values count as bad. For example, X values 0, 30, 20, 40 fail at Index 1, so box 3 turns red
    ''' and TotErr is set. The first box is never coloured.
    ''' </summary>
    Private Sub VerifyXValues()
        Dim Index As Integer
        Dim ErrLarger As Boolean = False
        TotErr = False
        For Index = 0 To NumberOfpoints - 2
            If TLinTabell.XValueInPt(Index) >= TLinTabell.XValueInPt(Index + 1) Then ErrLarger = True
            If ErrLarger = True Then
                InPtTextBox(Index + 2).BackColor = Color.Red
                TotErr = True
                ErrLarger = False
            Else
                InPtTextBox(Index + 2).BackColor = Color.White
            End If

        Next Index
    End Sub
    Public Sub ShowPoint(ByVal Point As Integer, ByVal X As Integer, ByVal Y As Integer)
        Dim Xval As Integer
        Xval = Chart1.ChartAreas("ChartArea1").AxisX.ValueToPixelPosition(X / 10.0)
    End Sub
    Private Sub SetToolTips()
        ToolTip1.SetToolTip(PercentLabel, "Skala i % 0 - 100")
        ToolTip1.SetToolTip(ScaleLabel, "Skala i ingenjörsenheter.T.ex cM")
        ToolTip1.SetToolTip(CalcPtButton, "Räkna om skalan till procentvärden.")
        ToolTip1.SetToolTip(ScaleEUCheckBox, "Visa skala med ingående värden i enheter. T.ex cM")
        ToolTip1.SetToolTip(CalcXValuesButton, "Räkna om ingående procentvärden till jämna steg")
    End Sub

    Private Sub Chart1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Chart1.Paint
        Chart1.SendToBack()
        OvalShape1.BringToFront()

    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        ' Non-numeric text is ignored, and the last numeric value stays in Dummy.
        If IsNumeric(TextBox1.Text) = True Then Dummy = TextBox1.Text
    End Sub

    ''' <summary>
    ''' Applies a pending point count first, then the minimum offset. Positive input is clamped to
    ''' 0. Negative input is rounded to a multiple of 10 and lowered if it ended above the input.
    ''' For example, -25 gives CInt(-2.5) = -2, so -20, and then -30. -15 gives CInt(-1.5) = -2, so
    ''' -20.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        VerifyNumberOfPoints()
        Dim Tempstring As String
        Dim value As Single
        Tempstring = RegModul.BasicMethod.ConvertToCorrectDecimalSeparator(MinimumOffsetTextBox.Text)
        If IsNumeric(Tempstring) Then
            value = Tempstring
            If value > 0 Then value = 0
            TLinTabell.MinimumValueScrollBars = CInt(value / Yoff) * Yoff
            If TLinTabell.MinimumValueScrollBars > value Then TLinTabell.MinimumValueScrollBars -= Yoff
            MinimumOffsetTextBox.Text = Str(TLinTabell.MinimumValueScrollBars)
        End If

        SetMininimumScrollBarScale()
        ApplyButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Turns the EU input scale into X percents. The first point becomes 0, the last 100, and each
    ''' inner point (EU - first EU) / range * 100. For example, EU values 10, 30 and 50 give 0, 50
    ''' and 100. If the last EU value is not above the first, nothing changes.
    ''' </summary>
    Private Sub CalcPtButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcPtButton.Click
        Dim Index As Integer
        XRangeInEU = TLinTabell.XValueInEU(NumberOfpoints - 1) - TLinTabell.XValueInEU(0)
        If XRangeInEU <= 0 Then Exit Sub
        TLinTabell.XValueInPt(0) = 0
        TLinTabell.XValueInPt(NumberOfpoints - 1) = 100
        For Index = 1 To NumberOfpoints - 2
            TLinTabell.XValueInPt(Index) = ((TLinTabell.XValueInEU(Index) - TLinTabell.XValueInEU(0)) / XRangeInEU) * 100
        Next Index
        UpdateInTextBoxes()
    End Sub

    Private Sub ScaleEUCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaleEUCheckBox.CheckedChanged
        TLinTabell.ShowScaleEU = ScaleEUCheckBox.Checked
        LayOutKeepingValues()
    End Sub

    Private Sub CalcPtUtValues()
        Dim Index As Integer

        For Index = 1 To NumberOfpoints
            UtPtValue(Index - 1) = TLinTabell.Offset(Index - 1) + TLinTabell.XValueInPt(Index - 1)
        Next

    End Sub

    ''' <summary>
    ''' Maps each output percent linearly onto the EU range. For example, with EU values from 10 to
    ''' 210, an output of 70 percent gives 0.7 * 200 + 10 = 150. UtPtValue must be current before
    ''' this runs.
    ''' </summary>
    Private Sub CalcEUUtValues()
        Dim Index As Integer
        XRangeInEU = TLinTabell.XValueInEU(NumberOfpoints - 1) - TLinTabell.XValueInEU(0)

        For Index = 1 To NumberOfpoints
            UtEUScaledValue(Index - 1) = (UtPtValue(Index - 1) / 100) * XRangeInEU + TLinTabell.XValueInEU(0)
        Next
    End Sub

    ''' <summary>
    ''' After the working table recomputes its slopes, rows 1 upward get the segment index, slope
    ''' and offset. The loop stops at the grid's row count, so at most 19 segments are shown.
    ''' </summary>
    Private Sub CalcSlopes()
        Dim Index As Integer
        TLinTabell.CalcSlopes()
        For Index = 1 To NumberOfpoints - 1
            If Index >= DataGridView1.RowCount Then Exit For
            DataGridView1.Rows(Index).Cells(0).Value = Str(Index - 1)
            DataGridView1.Rows(Index).Cells(1).Value = FormatNumber(TLinTabell.Slope(Index - 1), 2)
            DataGridView1.Rows(Index).Cells(2).Value = FormatNumber(TLinTabell.Offset(Index - 1), 2)
        Next
    End Sub

    Private Sub SetMininimumScrollBarScale()
        Dim Index As Integer = 0

        ' The bars take the new range, so YScaleRange is assigned before the loop.
        YScaleRange = 100 - TLinTabell.MinimumValueScrollBars
        For Index = 1 To NumberOfpoints
            LinScroll(Index).Minimum = 0
            LinScroll(Index).Maximum = YScaleRange * 10
            LinScroll(Index).Refresh()
        Next Index

        ' The new range replaces the text of Label2, the caption above MinimumOffsetTextBox.
        Label2.Text = Str(YScaleRange)
        Chart1.ChartAreas("ChartArea1").AxisY.Minimum = TLinTabell.MinimumValueScrollBars
        Chart1.ChartAreas("ChartArea1").AxisY2.Minimum = TLinTabell.MinimumValueScrollBars
        UpdateScrollBars()
    End Sub
    Private Sub MinimumOffsetTextBox_HideSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinimumOffsetTextBox.HideSelectionChanged

    End Sub

    Private Sub MinimumOffsetTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinimumOffsetTextBox.TextChanged
        ApplyButton.Enabled = True
    End Sub

    Private Sub PointsCountTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PointsCountTextBox.TextChanged
        ApplyButton.Enabled = True
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' The designer sets Value during InitializeComponent, before TLinTabell exists, so that
        ' early event is skipped. The new decimal count affects only text formatted afterwards.
        If Not IsNothing(TLinTabell) Then TLinTabell.Decimals = NumericUpDown1.Value
    End Sub
End Class
