Imports System.Drawing.Point
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports com.quinncurtis.chart2dnet
Imports com.quinncurtis.rtgraphnet

''' <summary>
''' A window bound to one trend, whose index TrendNr selects every setting in RegModul.Trend. The
''' constructor builds the label rows. Load places the form and lays out the rows. The Apply methods
''' copy the stored settings for the current picture (BasicInfo.VBild) into the chart control's
''' transforms, axes, grids and chart objects. The context menu handlers flip the stored flags and
''' then reapply them.
''' </summary>
Public Class TrendChartFormulär

    ''' <summary>
    ''' Used by GetFormImage to copy the form's on-screen client pixels into a bitmap for printing.
    ''' </summary>
    <DllImport("gdi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr, _
    ByVal nXDest As Int32, ByVal nYDest As Int32, _
    ByVal nWidth As Int32, ByVal nHeight As Int32, _
    ByVal hdcSrc As IntPtr, _
    ByVal nXSrc As Int32, ByVal nYSrc As Int32, _
    ByVal dwRop As Int32) As Boolean
    End Function

    ' Not made with the form: a window made before MdiParent is set stays shown under Mono when hidden.
    Dim me_gr As Graphics

    ''' <summary>
    ''' Holds the Y title text object built by ApplyTrend_Y_TitleFont. Keeping it lets the next call
    ''' delete the previous one before adding a new one.
    ''' </summary>
    Dim checkBoxCaption As ChartText
    ''' <summary>
    ''' Index into RegModul.Trend, set in the constructor and again from Tag in Load and GotFocus.
    ''' When it is 0, SetChartSizeAndPos and SetChartControlPos exit at once.
    ''' </summary>
    Dim TrendNr As Integer
    ''' <summary>
    ''' Curve count captured by CreateTrendLabels. Every loop over the label arrays runs 1 to
    ''' AntalKurvor.
    ''' </summary>
    Dim AntalKurvor As Integer
    ''' <summary>
    ''' The six row arrays are 1-based with one element per curve. ReDim(AntalKurvor) also creates
    ''' element 0, which is never filled.
    ''' </summary>
    Public TagLabel() As Label
    Public TypLabel() As Label
    Public OmrLabel() As Label
    Public VärdeLabel() As Label
    Public KtypLabel() As Label
    Public KCheckBox() As CheckBox
    ''' <summary>
    ''' Ruler readouts, created only by CreateRulerLabels. X_DiffLabel shows the gap between the two
    ''' x rulers (a Y distance) and Y_DiffLabel the gap between the two y rulers.
    ''' </summary>
    Public X_DiffLabel As Label
    Public Y_DiffLabel As Label
    ''' <summary>
    ''' Slots 1 to 4 hold the free text objects currently in the chart. ApplyTrendText deletes the
    ''' old one in a slot before adding its replacement.
    ''' </summary>
    Private TrendText(4) As ChartText
    ''' <summary>
    ''' The font last given to the label rows by ApplyTrendLabelsFont.
    ''' </summary>
    Private LabelFont As Font

#Region "Pos Size Methods"
    ''' <summary>
    ''' Resize-drag state for the chart control. Go is armed on mouse down and cleared on mouse up,
    ''' together with LeftSet and TopSet.
    ''' </summary>
    Dim Go As Boolean
    Dim LeftSet As Boolean
    Dim TopSet As Boolean
    ''' <summary>
    ''' Pointer offsets recorded on the first mouse move after a press.
    ''' </summary>
    Dim HoldLeft As Integer
    Dim HoldTop As Integer
    Dim OffLeft As Integer
    Dim OffTop As Integer
    Dim MouseStartX As Integer = 0
    Dim MouseStartY As Integer = 0

    Private Sub UserChartControl11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserChartControl11.Click

    End Sub
    ''' <summary>
    ''' Fits the chart to the form as soon as the control loads.
    ''' </summary>
    Private Sub UserChartControl11_Load(ByVal sender As Object, ByVal e As EventArgs) Handles UserChartControl11.Load
        SetChartControlPos()
    End Sub
    ''' <summary>
    ''' Only arms the drag; the resizing itself happens in MouseMove.
    ''' </summary>
    Private Sub UserChartControl11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UserChartControl11.MouseDown
        Go = True

    End Sub
    Private Sub UserChartControl11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserChartControl11.MouseLeave
        Me.Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Does three jobs on every move: records the drag start, resizes the chart when the pointer is
    ''' near its bottom edge, and refreshes the ruler and scooter readouts.
    ''' </summary>
    Private Sub UserChartControl11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UserChartControl11.MouseMove

        If Go Then
            ' MousePosition is in screen coordinates and Me.Left/Me.Top are the form's screen
            ' position, so these are offsets from the form's outer corner.
            HoldLeft = MousePosition.X - Me.Left
            HoldTop = MousePosition.Y - Me.Top
            ' Only the first move after a press records offsets; TopSet then stays True until
            ' MouseUp resets it.
            If Not (TopSet) Then
                OffTop = HoldTop - sender.Top
                MouseStartY = MousePosition.Y
                TopSet = True
            End If
            If Not (LeftSet) Then
                OffLeft = HoldLeft - sender.Left
                LeftSet = True
            End If
        End If

        '' borders translart to coordinates in the form
        Dim Point As Point = Me.PointToClient(MousePosition)
        ' The pointer is converted to form client coordinates and compared with the chart's bottom
        ' edge. For example, bottom 654 and pointer Y 650 give 4, which is under 6, so the resize
        ' cursor shows.
        If Math.Abs(sender.bottom - Point.Y) < 6 Then
            Me.Cursor = Cursors.SizeNS
            ' The height changes only while a press is in progress. Because SetChartControlPos
            ' keeps the control's Top at 0, setting Height to the pointer Y puts the bottom edge
            ' under the pointer.
            If TopSet Then
                sender.height = Point.Y
            End If
        Else
            Me.Cursor = Cursors.Arrow
        End If

        ' The rulers and the scooter are dragged with the mouse on the chart, so their readouts
        ' are recomputed on every move.
        If RegModul.Trend(TrendNr).Linjaler Then
            UpdateDiffLabels()
        End If
        If RegModul.Trend(TrendNr).Freeze Then
            UpdateScooterLabels()
        End If


    End Sub

    ''' <summary>
    ''' Ends the drag, stores the chart's new height as a share of the client height, re-lays the
    ''' label rows, and opens the context menu on a right click.
    ''' </summary>
    Private Sub UserChartControl11_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles UserChartControl11.MouseUp
        Dim Höjd As Integer
        Dim NewHöjd As Integer
        Dim RulerLabels As Boolean
        Go = False
        LeftSet = False
        TopSet = False

        Höjd = Me.ClientRectangle.Height
        NewHöjd = UserChartControl11.Height
        RulerLabels = RegModul.Trend(TrendNr).Linjaler '' Bool true = Med linjal-labels.resize trendgraf och trendlabels

        '' ********** setsize sätter labelstorlek = funkar inte med rullningslister => Måste använda fast Yta på chartcontrol och där sätta höjd och bredd

        If Höjd > 0 And Höjd > NewHöjd Then
            ' Stored only when the chart is shorter than the client area, so the label rows keep
            ' some room. For example, a 500 px chart in a 690 px client gives about 0.725, which
            ' SetChartControlPos later multiplies back.
            RegModul.Trend(TrendNr).Pty(RegModul.BasicInfo.VBild) = NewHöjd / Höjd
            ' The label rows are laid out in the space below the new chart bottom, and the font is
            ' then scaled to the new row height.
            SetTrendLabelsPosAndSize(RulerLabels)
            ApplyTrendLabelsFont(TrendNr)
        End If


        If e.Button = MouseButtons.Right Then
            ' e.X and e.Y are chart coordinates but the menu is shown relative to the form. They
            ' match because the chart sits at 0,0.
            ContextMenuStrip1.Show(Me, New Point(e.X, e.Y))
        End If

    End Sub

    ''' <summary>
    ''' Makes this trend the active one (RegModul.ATP) whenever the window gets focus or its chart
    ''' is clicked.
    ''' </summary>
    Private Sub TrendChartFormulär_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, UserChartControl11.MouseDown

        ' The constructor stores the trend number in Tag.
        TrendNr = Me.Tag
        If TrendNr > 0 Then
            RegModul.ATP = TrendNr
        End If

    End Sub
#End Region

''' <summary>
''' Checks the trend number, places the form, lays out and colors the label rows, and syncs the menu
''' checkmarks.
''' </summary>
Private Sub TrendChartFormulär_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '' Formulärets Tag property = TrendnNrIndex = Handtag för att styra Trend(TrendNr) variabler => och alla metoder

        TrendNr = Me.Tag
        ' A trend number of 0 or less means there is no trend to show, so the form is disposed.
        If TrendNr > 0 Then
            RegModul.ATP = TrendNr
        Else
            Me.Dispose()
            Exit Sub
        End If

        ' Changing the form's size raises Resize, which already fits the chart and the rows. The
        ' explicit layout that follows repeats it with the final size.
        SetChartSizeAndPos(RegModul.BasicInfo.VBild)

        Dim RulerLabels As Boolean
        RulerLabels = RegModul.Trend(TrendNr).Linjaler '' Bool true = Med linjal-labels.resize trendgraf och trendlabels
        SetTrendLabelsPosAndSize(RulerLabels)

        ' Must run after the layout, because TrendSetup reads the LabelHeight that
        ' SetTrendLabelsPosAndSize stores.
        TrendSetup() ''OK

        SetContextMenuToolCheckmarks()

  End Sub

    ''' <summary>
    ''' Pushes every stored setting of this trend for picture Bild to the chart. ApplyTrendMinMax
    ''' must precede ApplyAxisIntercept, which copies the axis limits that it sets.
    ''' </summary>
    Sub ApplyTrendConfiguration(ByVal Bild As Integer)

        Dim Index As Integer
        ' Sets the plot border first, then fits the chart control to the form.
        ApplyTrendPlotArea(Bild) ''OK Test porportionerad
        SetChartControlPos()

        ' AutoAxis chooses between library-computed ticks and the stored tick spacing.
        ApplyAxisProperties(RegModul.Trend(TrendNr).AutoAxis(Bild)) ''OK
        ApplyTrendMinMax() ' ''OK 
        ApplyTrendLabelsFont(TrendNr) ''OK textstorlek bör kopplas till porportionerade ytor
        ApplyTrendAxisFont(Bild) ''OK cx och Cy behöver ej justeras samtidigt som PlotArea
        ApplyTrendBGColor() ''OK
        ApplyTrendPlotAreaBGColor() ''OK
        ' Reads the AxisMin and AxisMax values set by ApplyTrendMinMax above.
        ApplyAxisIntercept() ''OK
        ApplyTrendGridProperties() ''OK
        ApplyGridOnOff(RegModul.Trend(TrendNr).GridOn(Bild)) ''OK

        ApplyAxisTitle_x() ''OK
        ApplyAxisLabelsDecimals()
        ApplyRescaleMargin()
        ' Text slots 1 to 4, matching the TrendText array.
        For Index = 1 To 4 ''antaletr textobjekt
            ApplyTrendText(Index)
        Next Index
    End Sub

#Region "Trendlabels"
    ''' <summary>
    ''' Moves and sizes the whole form to the trend's pixel rectangle for picture Bild, then marks
    ''' the trend as placed.
    ''' </summary>
    Public Sub SetChartSizeAndPos(ByVal Bild As Integer)
        Dim Xpos As Integer
        Dim Ypos As Integer
        Dim Xstorl As Integer
        Dim Ystorl As Integer

        If TrendNr = 0 Then Exit Sub

        Xpos = RegModul.Trend(TrendNr).TrendAreaPosAndSize.GetTrendRutaLeftPosInPix(Bild)
        Ypos = RegModul.Trend(TrendNr).TrendAreaPosAndSize.GetTrendRutaTopPosInPix(Bild)
        Xstorl = RegModul.Trend(TrendNr).TrendAreaPosAndSize.GetTrendRutaWidthInPix(Bild)
        Ystorl = RegModul.Trend(TrendNr).TrendAreaPosAndSize.GetTrendRutaHeightInPix(Bild)
        ' Setting Width or Height raises Resize, which re-lays the chart and the label rows.
        Try
            Me.Left = Xpos
            Me.Top = Ypos
            Me.Width = Xstorl
            Me.Height = Ystorl
        Catch ex As Exception
            Throw ex
        End Try

        RegModul.Trend(TrendNr).Placerad = True
    End Sub
    ''' <summary>
    ''' Puts the chart at the top-left with the full client width. Its height is Pty times the
    ''' client height, for example 0.7 × 690 = 483, and the rest is left for the label rows.
    ''' </summary>
    Sub SetChartControlPos()

        Dim newheight As Integer

        If TrendNr = 0 Then Exit Sub

        UserChartControl11.Top = 0
        UserChartControl11.Left = 0
        UserChartControl11.Width = (Me.ClientRectangle.Width)
        newheight = RegModul.Trend(TrendNr).Pty(RegModul.BasicInfo.VBild) * (Me.ClientRectangle.Height)
        UserChartControl11.Height = newheight

    End Sub

    ''' <summary>
    ''' Builds one row per curve: five bordered labels and a check box. It adds them to the form,
    ''' wires their handlers and sets LabelsCreated. The constructor calls it before Load, so
    ''' positions and texts are assigned later.
    ''' </summary>
    Sub CreateTrendLabels(ByVal TrendNr As Integer)
        Dim Index As Integer

        AntalKurvor = RegModul.Trend(TrendNr).AntalKurvor
        ' ReDim replaces the arrays, so the new indexes run 0 to AntalKurvor.
        ReDim TagLabel(AntalKurvor)
        ReDim TypLabel(AntalKurvor)
        ReDim OmrLabel(AntalKurvor)
        ReDim VärdeLabel(AntalKurvor)
        ReDim KtypLabel(AntalKurvor)
        ReDim KCheckBox(AntalKurvor)
        Dim XHelplabel As New Label
        XHelplabel.BorderStyle = BorderStyle.FixedSingle
        XHelplabel.TextAlign = ContentAlignment.MiddleCenter
        For Index = 1 To AntalKurvor
            TagLabel(Index) = New Label
            TypLabel(Index) = New Label
            OmrLabel(Index) = New Label
            VärdeLabel(Index) = New Label
            KtypLabel(Index) = New Label
            KCheckBox(Index) = New CheckBox

            TagLabel(Index).BorderStyle = BorderStyle.FixedSingle
            TypLabel(Index).BorderStyle = BorderStyle.FixedSingle
            OmrLabel(Index).BorderStyle = BorderStyle.FixedSingle
            VärdeLabel(Index).BorderStyle = BorderStyle.FixedSingle
            KtypLabel(Index).BorderStyle = BorderStyle.FixedSingle
            TagLabel(Index).TextAlign = ContentAlignment.MiddleCenter
            TypLabel(Index).TextAlign = ContentAlignment.MiddleCenter
            OmrLabel(Index).TextAlign = ContentAlignment.MiddleCenter
            VärdeLabel(Index).TextAlign = ContentAlignment.MiddleCenter
            KtypLabel(Index).TextAlign = ContentAlignment.MiddleCenter

            ' Initial texts that PopulateTrendlabels overwrites.
            TagLabel(Index).Text = "TagLabel " & Str(Index)
            TypLabel(Index).Text = "TypLabel " & Str(Index)
            OmrLabel(Index).Text = "OmrLabel " & Str(Index)
            VärdeLabel(Index).Text = "VärdeLabel " & Str(Index)
            KtypLabel(Index).Text = "EnhLabel " & Str(Index)

            ' Tag holds the curve number as Str text, for example Str(3) = " 3" with a leading
            ' sign space. The handlers convert it back to Integer implicitly.
            TagLabel(Index).Tag = Str(Index)
            TypLabel(Index).Tag = Str(Index)
            OmrLabel(Index).Tag = Str(Index)
            VärdeLabel(Index).Tag = Str(Index)
            KtypLabel(Index).Tag = Str(Index)
            KCheckBox(Index).Tag = Str(Index)


            ' The controls go on the form itself, not on the chart, so they sit in the client area
            ' below it.
            Controls.Add(TagLabel(Index))
            Controls.Add(TypLabel(Index))
            Controls.Add(OmrLabel(Index))
            Controls.Add(VärdeLabel(Index))
            Controls.Add(KtypLabel(Index))
            Controls.Add(KCheckBox(Index))

            ' Adding event handlers For the labels
            AddHandler TagLabel(Index).MouseDown, AddressOf HandleDynamicLabelMouseDown
            AddHandler TypLabel(Index).MouseDown, AddressOf HandleDynamicLabelMouseDown
            AddHandler OmrLabel(Index).MouseDown, AddressOf HandleDynamicLabelMouseDown
            AddHandler VärdeLabel(Index).MouseDown, AddressOf HandleDynamicLabelMouseDown
            AddHandler KtypLabel(Index).MouseDown, AddressOf HandleDynamicLabelMouseDown
            '' Adding event handlers for the checkbox
            AddHandler KCheckBox(Index).CheckedChanged, AddressOf HandleDynamicCheckBoxCheckedChanged


        Next Index
        RegModul.Trend(TrendNr).LabelsCreated = True
    End Sub

    ''' <summary>
    ''' Fills each row from Trend(TrendNr).Kurva: name and type text, a range text, a drawn sample
    ''' of the curve's line, and a check state that mirrors CVisible.
    ''' </summary>
    Sub PopulateTrendlabels()
        Dim Kurv As Integer

        For Kurv = 1 To AntalKurvor
            Try
                Dim Text As String
                Text = CreateTrendTagLabelText(Trend(TrendNr).Kurva(Kurv).Sigtyp, Trend(TrendNr).Kurva(Kurv).Signummer, Trend(TrendNr).Kurva(Kurv).Kolumn1_SuggestedText, Trend(TrendNr).Kurva(Kurv).Kolumn2_EgenText, Kurv)
                TagLabel(Kurv).Text = Text
                Text = CreateTrendTypLabelText(Trend(TrendNr).Kurva(Kurv).Sigtyp, Trend(TrendNr).Kurva(Kurv).RegSigSpec, Kurv)
                TypLabel(Kurv).Text = Text
                ' Signal types 1 and 2 build the range from live regulator or load data. Other
                ' types use the stored column-3 text, but values below 1 reach
                ' CreateTrendOmrLabelText and get an empty string.
                If Trend(TrendNr).Kurva(Kurv).Sigtyp < 3 Then
                    Text = CreateTrendOmrLabelText(Trend(TrendNr).Kurva(Kurv).Sigtyp, Trend(TrendNr).Kurva(Kurv).RegSigSpec, (Trend(TrendNr).Kurva(Kurv).Signummer))
                Else
                    Text = Trend(TrendNr).Kurva(Kurv).Kolumn3_UsedText
                End If
                OmrLabel(Kurv).Text = Text

                ' Resets the value label; UpdateScooterLabels writes real values while the trend
                ' is frozen.
                VärdeLabel(Kurv).Text = "VärdeLabel " & Str(Kurv)
                Dim DashCode As Integer = Trend(TrendNr).Kurva(Kurv).DashStyle
                ' The sample bitmap takes the size of the Solid resource image, so every line
                ' sample has the same dimensions.
                Dim CurveSample As New Bitmap(My.Resources.Solid.Width, My.Resources.Solid.Height)
                BasicMethod.DrawCenteredDottedLine(CurveSample, DashCode, Trend(TrendNr).Kurva(Kurv).Kurvfarg, Trend(TrendNr).Kurva(Kurv).Tjocklek)
                Dim OldSample As Image = KtypLabel(Kurv).Image
                KtypLabel(Kurv).Image = CurveSample
                If OldSample IsNot Nothing Then OldSample.Dispose()
                KtypLabel(Kurv).Text = ""

                ' Setting Checked raises CheckedChanged. The handler writes the same CVisible back
                ' and toggles the plot, but only once TrendCreated is set.
                If RegModul.Trend(TrendNr).Kurva(Kurv).CVisible Then
                    KCheckBox(Kurv).Checked = True
                Else
                    KCheckBox(Kurv).Checked = False
                End If

            Catch ex As Exception
                Throw ex
            End Try
        Next Kurv


    End Sub

    ''' <summary>
    ''' Returns the curve's stored column-1 text.
    ''' </summary>
    Private Function CreateTrendTagLabelText(ByVal SigTyp As Integer, ByVal SigNummer As Integer, ByVal Kolumn1_Text As String, ByVal Kolumn2_Text As String, ByVal CurveNumber As Integer) As String
        Dim Text As String = ""
        Text = Trend(TrendNr).Kurva(CurveNumber).Kolumn1_UsedText
        Return Text
    End Function

    ''' <summary>
    ''' Returns the curve's stored column-2 text.
    ''' </summary>
    Private Function CreateTrendTypLabelText(ByVal SigTyp As Integer, ByVal RegSigSpec As Integer, ByVal CurveNumber As Integer) As String
        Dim Text As String = ""
        Text = Trend(TrendNr).Kurva(CurveNumber).Kolumn2_UsedText
        Return Text
    End Function

    ''' <summary>
    ''' Builds the range text. Type 1 with RegSigSpec 1 or 2 gives Mmin–Mmax plus Met, and other
    ''' specs give a fixed percent range. Type 2 gives LastInfo Min–Max plus Enhet, type 3 a fixed
    ''' percent, and any other type an empty string. For example, Mmin 0 and Mmax 150 give " 0 -
    ''' 150 …", because Str pads non-negative numbers.
    ''' </summary>
    Private Function CreateTrendOmrLabelText(ByVal SigTyp As Integer, ByVal RegsigSpec As Integer, ByVal SigNummer As Integer) As String
        Dim Text As String = ""
        Select Case SigTyp
            Case 1
                If RegsigSpec = 1 Or RegsigSpec = 2 Then
                    Text = Str(Reg.Regulator(SigNummer).Mmin) & " - " & Str(Reg.Regulator(SigNummer).Mmax) & " " & Reg.Regulator(SigNummer).Met
                Else : Text = "0 - 100 %"
                End If
            Case 2
                Text = Str(LastInfo.Last(SigNummer).Min) & " - " & Str(LastInfo.Last(SigNummer).Max) & " " & LastInfo.Last(SigNummer).Enhet
            Case 3
                Text = "0 - 100 %"
        End Select
        Return Text
    End Function

    ''' <summary>
    ''' A right click on any label in a row opens TRSVLFRM modally for that row's curve. A left
    ''' click does nothing.
    ''' </summary>
    Private Sub HandleDynamicLabelMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim Index As Integer
        Dim CurrentLabel As Label = DirectCast(sender, Label)

        Index = CurrentLabel.Tag

        ' If no trend is active, this one becomes active before the dialog opens.
        If RegModul.ATP = 0 Then
            RegModul.ATP = TrendNr
        End If

        If RegModul.ATP > 0 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                Dim TRSVLFRM As New TRSVLFRM(Me, Index)
                TRSVLFRM.ShowDialog()
                TRSVLFRM.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows or hides a curve by storing CVisible and enabling or disabling its plot. Changes are
    ''' ignored until TrendCreated is set, so the check states assigned while filling the rows do
    ''' not touch the plots.
    ''' </summary>
    Private Sub HandleDynamicCheckBoxCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim ThisCheckBox As CheckBox = DirectCast(sender, CheckBox)
        Dim Kurva As Integer

        If RegModul.Trend(TrendNr).TrendCreated Then
            Kurva = ThisCheckBox.Tag

            If TrendNr > 0 And RegModul.ATP = 0 Then RegModul.ATP = TrendNr
            If RegModul.ATP > 0 Then
                If ThisCheckBox.Checked Then
                    RegModul.Trend(TrendNr).Kurva(Kurva).CVisible = True
                    SetCurveOnOff(Kurva, True)
                Else
                    RegModul.Trend(TrendNr).Kurva(Kurva).CVisible = False
                    SetCurveOnOff(Kurva, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out the label table under the chart: four equal text columns, a line-sample column,
    ''' then the check box. With rulers on, an extra top row is reserved for the readouts.
    ''' </summary>
    Public Sub SetTrendLabelsPosAndSize(ByVal RulerLabels As Boolean) ''OK testkördes labelstythöjd vid Label Create Metoden
        Dim Radheight As Integer
        Dim Index As Integer
        Const TotAntalKolumnbredder As Integer = 6
        Dim LabelSize As Integer
        Dim LineSize As Integer
        Dim FSize1 As Integer
        Dim Nyhöjd As Integer
        Dim HöjdLedigt As Integer = Me.ClientRectangle.Height - UserChartControl11.Height
        Dim UtrymmeLedigt As Integer = Me.ClientRectangle.Width
        Dim labelLeft(6) As Integer

        ' With no curves there is nothing to lay out, and the row-height division below is never
        ' reached.
        If AntalKurvor = 0 Then Exit Sub

        ' Rulers off removes the two readouts; rulers on creates them if they are missing.
        If RulerLabels = False Then
            Me.Controls.Remove(X_DiffLabel)
            Me.Controls.Remove(Y_DiffLabel)
            If X_DiffLabel IsNot Nothing Then X_DiffLabel.Dispose()
            If Y_DiffLabel IsNot Nothing Then Y_DiffLabel.Dispose()
            X_DiffLabel = Nothing
            Y_DiffLabel = Nothing
        Else
            CreateRulerLabels(True)
        End If

        ' Rows start one pixel below the chart.
        Nyhöjd = UserChartControl11.Height + 1
        LineSize = UtrymmeLedigt / 35
        LabelSize = UtrymmeLedigt / 20
        UtrymmeLedigt = UtrymmeLedigt - LineSize - LabelSize

        ' Example with a 1258×690 client, a 483 px chart, 4 curves and no rulers: LineSize 1258/35
        ' → 36, LabelSize 62.9 → 63, remaining width 1159, FSize1 1159/4 → 290, and free height
        ' 207/4 → Radheight 52. Columns start at 1, 291, 581, 871 and 1161, and the check box at
        ' 1231. Rows start at 484, 536, 588 and 640.
        FSize1 = UtrymmeLedigt / (TotAntalKolumnbredder - 2)
        If RulerLabels = False Then
            ' Splits the free height under the chart evenly between the curve rows.
            Radheight = HöjdLedigt / AntalKurvor
        Else
            ' Adds one row for the ruler readouts, so the curve rows begin one row lower.
            Radheight = HöjdLedigt / (AntalKurvor + 1)
        End If
        ' Stored so that TrendSetup and ApplyTrendLabelsFont can size the font to the row.
        RegModul.Trend(TrendNr).LabelHeight = Radheight
        ' radLeft(i) is the Top of row i.
        Dim radLeft(AntalKurvor) As Integer
        labelLeft(1) = 1
        labelLeft(2) = labelLeft(1) + FSize1
        labelLeft(3) = labelLeft(2) + FSize1
        labelLeft(4) = labelLeft(3) + FSize1
        labelLeft(5) = labelLeft(4) + FSize1
        labelLeft(6) = labelLeft(5) + LabelSize + 7
        If RulerLabels = False Then
            radLeft(1) = Nyhöjd
        Else
            radLeft(1) = Nyhöjd + Radheight
        End If

        For Index = 2 To AntalKurvor
            radLeft(Index) = radLeft(Index - 1) + Radheight
        Next Index

        For Index = 1 To AntalKurvor
            TagLabel(Index).Width = FSize1
            TypLabel(Index).Width = FSize1
            OmrLabel(Index).Width = FSize1
            VärdeLabel(Index).Width = FSize1
            KtypLabel(Index).Width = LabelSize
            ' The check box is 7 px narrower than its column.
            KCheckBox(Index).Width = LineSize - 7 '' 7 är margin sn blir det light 2 på bägge sidor

            TagLabel(Index).Height = Radheight
            TypLabel(Index).Height = Radheight
            OmrLabel(Index).Height = Radheight
            VärdeLabel(Index).Height = Radheight
            KtypLabel(Index).Height = Radheight
            KCheckBox(Index).Height = Radheight
        Next Index

        For Index = 1 To AntalKurvor
            TagLabel(Index).Left = labelLeft(1)
            TypLabel(Index).Left = labelLeft(2)
            OmrLabel(Index).Left = labelLeft(3)
            VärdeLabel(Index).Left = labelLeft(4)
            KtypLabel(Index).Left = labelLeft(5)
            KCheckBox(Index).Left = labelLeft(6)

            TagLabel(Index).Top = radLeft(Index)
            TypLabel(Index).Top = radLeft(Index)
            OmrLabel(Index).Top = radLeft(Index)
            VärdeLabel(Index).Top = radLeft(Index)
            KtypLabel(Index).Top = radLeft(Index)
            KCheckBox(Index).Top = radLeft(Index)
        Next

        ' The two readouts share the reserved top row, each taking half the text width. They copy
        ' the first tag label's font, so the font in use is whatever ApplyTrendLabelsFont last
        ' set.
        If RulerLabels = True Then
            X_DiffLabel.Width = UtrymmeLedigt / 2
            Y_DiffLabel.Width = X_DiffLabel.Width
            X_DiffLabel.Height = Radheight
            Y_DiffLabel.Height = Radheight
            X_DiffLabel.Top = Nyhöjd - 1
            X_DiffLabel.Left = 1
            Y_DiffLabel.Top = Nyhöjd - 1
            Y_DiffLabel.Left = X_DiffLabel.Right + 1
            X_DiffLabel.Font = TagLabel(1).Font
            Y_DiffLabel.Font = TagLabel(1).Font
        End If
        ' Texts are refreshed after every layout, which also resets the value labels.
        PopulateTrendlabels()

    End Sub

    ''' <summary>
    ''' Each readout is created only when it is not already on the form, so repeated calls add no
    ''' duplicates. With Status False nothing happens; SetTrendLabelsPosAndSize does the removal.
    ''' </summary>
    Public Sub CreateRulerLabels(ByVal Status As Boolean)
        If Status Then
            If Not Me.Controls.Contains(X_DiffLabel) Then
                X_DiffLabel = New Label
                X_DiffLabel.BorderStyle = BorderStyle.FixedSingle
                X_DiffLabel.TextAlign = ContentAlignment.MiddleCenter
                X_DiffLabel.ForeColor = Color.Black
                Me.Controls.Add(X_DiffLabel)
            End If

            If Not Me.Controls.Contains(Y_DiffLabel) Then
                Y_DiffLabel = New Label
                Y_DiffLabel.BorderStyle = BorderStyle.FixedSingle
                Y_DiffLabel.TextAlign = ContentAlignment.MiddleCenter
                Y_DiffLabel.ForeColor = Color.Black
                Me.Controls.Add(Y_DiffLabel)
            End If

        End If


    End Sub

    ''' <summary>
    ''' While frozen, turns the scooter's X position into a history sample index and shows each
    ''' curve's value there. ScooterValue is the distance from the right edge. When cntr exceeds
    ''' XRange−1 the index is ScooterValue × NumPoints(1) / XRange. For example, XRange 100,
    ''' NumPoints 500 and an intercept of 40 give 60 × 500 / 100 = 300. Otherwise the index is
    ''' counted back from XCount.
    ''' </summary>
    Public Sub UpdateScooterLabels()
        Dim Kurv As Integer
        Dim Point As New Point2D(0, 0)
        Dim ScooterValue As Single
        Dim ScooterCount As Integer
        If Not RegModul.Trend(TrendNr).Freeze Then Exit Sub

        ScooterValue = RegModul.Trend(TrendNr).XRange - UserChartControl11.Scooter.GetAxisIntercept
        If UserChartControl11.cntr > RegModul.Trend(TrendNr).XRange - 1 Then
            ScooterCount = ScooterValue * RegModul.Trend(TrendNr).NumPoints(1) / RegModul.Trend(TrendNr).XRange
        Else
            ScooterCount = RegModul.Trend(TrendNr).XCount - ((RegModul.Trend(TrendNr).XRange - ScooterValue) * RegModul.Trend(TrendNr).NumPoints(1)) / RegModul.Trend(TrendNr).XRange
        End If


        For Kurv = 1 To AntalKurvor
            ' Each curve's value is formatted with its own AntDec decimals.
            TrendChartForm(TrendNr).VärdeLabel(Kurv).Text = FormatNumber(UserChartControl11.HinputChannel(Kurv).GetHistoryValue(ScooterCount), Trend(TrendNr).Kurva(Kurv).AntDec, _
                                                                        TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        Next Kurv
    End Sub
    ''' <summary>
    ''' Shows the absolute gap between the two rulers of each pair in "00.0" form, for example 12.34
    ''' → "12.3" and 5 → "05.0". Each readout is updated only if it has been created.
    ''' </summary>
    Public Sub UpdateDiffLabels()
        Dim deltaX As Single
        Dim deltaY As Single
        If Not (X_DiffLabel Is Nothing) Then
            deltaY = Math.Abs(UserChartControl11.x_rulerU.GetAxisIntercept - UserChartControl11.x_rulerL.GetAxisIntercept)
            X_DiffLabel.Text = "Linjaler Differens i Y-led   " + Format(deltaY, "00.0")
        End If
        If Not (Y_DiffLabel Is Nothing) Then
            deltaX = Math.Abs(UserChartControl11.y_rulerR.GetAxisIntercept - UserChartControl11.y_rulerL.GetAxisIntercept)
            Y_DiffLabel.Text = "Linjaler Differens i X-led   " + Format(deltaX, "00.0")
        End If
    End Sub
#End Region

#Region "TrendApply"
    ''' <summary>
    ''' Sets the form caption to Överskrift, colors each curve's four text labels with the curve
    ''' color, and applies each curve's visibility to its plot.
    ''' </summary>
    Sub TrendSetup() ''test finns texter färger funkar bra
        Dim FontName As String
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim theFont As Font
        Dim Fontsize As Integer
        Dim radHeight As Single = RegModul.Trend(TrendNr).LabelHeight
        Dim Kurva As Integer

        Text = RegModul.Trend(TrendNr).Överskrift
        FontName = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Name
        Bold = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Bold
        Italic = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Italic
        theFont = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild)
        If RegModul.Trend(TrendNr).FontAutoSize_t = True Then
            Dim ProportionFactor As Single
            Dim NewSize As Single
            ' The factors cancel, so NewSize is half the row height: a LabelHeight of 52 gives 26.
            ProportionFactor = theFont.Height / theFont.Size
            NewSize = ProportionFactor * radHeight / theFont.Height * 0.5 * theFont.Size


            theFont = BasicMethod.CreateFont(FontName, NewSize, Bold, Italic)
        Else
            Fontsize = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Size
        End If

        For Kurva = 1 To AntalKurvor

            TagLabel(Kurva).ForeColor = RegModul.Trend(TrendNr).Kurva(Kurva).Kurvfarg
            TypLabel(Kurva).ForeColor = RegModul.Trend(TrendNr).Kurva(Kurva).Kurvfarg
            OmrLabel(Kurva).ForeColor = RegModul.Trend(TrendNr).Kurva(Kurva).Kurvfarg
            VärdeLabel(Kurva).ForeColor = RegModul.Trend(TrendNr).Kurva(Kurva).Kurvfarg
            SetCurveOnOff(Kurva, RegModul.Trend(TrendNr).Kurva(Kurva).CVisible)
        Next Kurva

    End Sub
    ''' <summary>
    ''' Without auto, the stored tick spacing and minor-tick counts for the current picture are
    ''' applied. With auto, the library recalculates all four axes and both label sets.
    ''' </summary>
    Private Sub ApplyAxisProperties(ByVal AutoStatus As Boolean)
        If AutoStatus = False Then ''Ej auto
            ApplyTrendTickspace_y(RegModul.BasicInfo.VBild) ''Ej test
            ApplyTrendMinorTicksPerMajor_y(RegModul.BasicInfo.VBild)
            ApplyTrendTickspace_x(RegModul.BasicInfo.VBild) ''Ej test
            ApplyTrendMinorTicksPerMajor_x(RegModul.BasicInfo.VBild)
        Else '' Auto calc axes
            UserChartControl11.xaxis1.CalcAutoAxis()
            UserChartControl11.yaxis1.CalcAutoAxis()
            UserChartControl11.xaxis2.CalcAutoAxis()
            UserChartControl11.yaxis2.CalcAutoAxis()
            UserChartControl11.xAxisLab.CalcAutoAxisLabels()
            UserChartControl11.yAxisLab.CalcAutoAxisLabels()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the Y and X numeric label objects with the scale font and color. Each old object is
    ''' deleted, a new one is built on its axis, configured, and added to chartVu. Bild selects the
    ''' font only; the Y tick settings come from the current picture.
    ''' </summary>
    Sub ApplyTrendAxisFont(ByVal Bild As Integer) ''Test ok
        Dim theTrendFont As Font
        Dim yFont As Font
        Dim minimumValue As Double
        Dim labelColorY As Color
        Dim yMinWidth As Integer
        Dim yMinDecimals As Integer
        Dim yfixedDecimals As Integer
        Dim labelMaximumValue As Double
        Dim xMinWidth As Integer
        Dim xMinDecimals As Integer
        Dim xfixedDecimals As Integer
        Dim labelColorX As Color
        Dim xTypeStyle As Integer
        theTrendFont = RegModul.Trend(TrendNr).FontSkalor_Labels(Bild)

        minimumValue = 0.0
        yfixedDecimals = 0
        yMinWidth = 0
        yMinDecimals = 7
        labelColorY = RegModul.Trend(TrendNr).SkalColor
        xTypeStyle = 1
        ' Deleting the old object first keeps exactly one Y label object in the chart.
        UserChartControl11.DeleteChartObject(UserChartControl11.yAxisLab)
        ' Y ticks are set before the new labels are attached, so the labels follow these ticks.
        UserChartControl11.yaxis1.SetAxisMinorTicksPerMajor(RegModul.Trend(TrendNr).MinorTicksPerMajor_y(RegModul.BasicInfo.VBild))
        UserChartControl11.yaxis1.SetAxisTickSpace(RegModul.Trend(TrendNr).tickspace_y(RegModul.BasicInfo.VBild))
        UserChartControl11.yAxisLab = New NumericAxisLabels(UserChartControl11.yaxis1)
        UserChartControl11.yAxisLab.SetAxisLabels(theTrendFont, minimumValue, yfixedDecimals, yMinWidth, yMinDecimals, labelColorY)
        UserChartControl11.yAxisLab.SetAxisLabelsFormat(xTypeStyle)
        UserChartControl11.yAxisLab.SetAxisLabelsDecimalPos(0)
        UserChartControl11.chartVu.AddChartObject(UserChartControl11.yAxisLab)
        yFont = UserChartControl11.yAxisLab.TextFont
        Dim rstemp As Double
        rstemp = UserChartControl11.yAxisLab.ResizeMultiplier

        rstemp = UserChartControl11.GetResizeMultiplier

        labelMaximumValue = 0.0
        xMinWidth = 0
        xMinDecimals = 0
        xfixedDecimals = 1
        labelColorX = RegModul.Trend(TrendNr).SkalColor
        xTypeStyle = 1
        UserChartControl11.DeleteChartObject(UserChartControl11.xAxisLab)
        UserChartControl11.xAxisLab = New NumericAxisLabels(UserChartControl11.xaxis1)
        UserChartControl11.chartVu.AddChartObject(UserChartControl11.xAxisLab)
        UserChartControl11.xAxisLab.SetAxisLabels(theTrendFont, labelMaximumValue, xMinWidth, xMinDecimals, xfixedDecimals, labelColorX)
        UserChartControl11.xAxisLab.SetAxisLabelsFormat(xTypeStyle)
        UserChartControl11.xAxisLab.SetAxisLabelsDecimalPos(0)
        ' Both axis pairs take the scale color.
        UserChartControl11.yaxis1.SetColor(RegModul.Trend(TrendNr).SkalColor)
        UserChartControl11.yaxis2.SetColor(RegModul.Trend(TrendNr).SkalColor)
        UserChartControl11.xaxis1.SetColor(RegModul.Trend(TrendNr).SkalColor)
        UserChartControl11.xaxis2.SetColor(RegModul.Trend(TrendNr).SkalColor)

    End Sub
    ''' <summary>
    ''' Places the Y title at height 0.5 and at X = LeftProc × 0.005. For example, LeftProc 10 gives
    ''' 0.05, half the left plot margin, since ApplyTrendPlotArea treats LeftProc as a percentage.
    ''' </summary>
    Sub ApplyTrend_Y_TitleFont() '' Gammal metod, ej skalorfont
        Dim titleText As String
        Dim PosX As Single
        Dim PosY As Single
        Dim theFont As Font

        titleText = RegModul.Trend(TrendNr).Ytext
        PosY = 0.5
        PosX = RegModul.Trend(TrendNr).PlotAreaPosAndSize.LeftProc(RegModul.BasicInfo.VBild) * 0.005
        UserChartControl11.DeleteChartObject(checkBoxCaption)
        theFont = RegModul.Trend(TrendNr).Font_ti(RegModul.BasicInfo.VBild)

        checkBoxCaption = New ChartText(UserChartControl11.pTransform1, theFont, titleText, PosX, PosY, 3)
        UserChartControl11.AddChartObject(checkBoxCaption)
    End Sub

    ''' <summary>
    ''' Both transforms and both axis pairs get Y from YMin to YMax and X from 0 to XRange, so
    ''' plots, axes and grids share one scale.
    ''' </summary>
    Sub ApplyTrendMinMax() ''Test ok justeringen behöver ha traceknapparna för att kunna visa
        UserChartControl11.pTransform1.ScaleStartY = RegModul.Trend(TrendNr).YMin
        UserChartControl11.pTransform1.ScaleStopY = RegModul.Trend(TrendNr).YMax

        UserChartControl11.pTransform2.ScaleStartY = RegModul.Trend(TrendNr).YMin
        UserChartControl11.pTransform2.ScaleStopY = RegModul.Trend(TrendNr).YMax

        UserChartControl11.pTransform1.ScaleStartX = 0
        UserChartControl11.pTransform1.ScaleStopX = RegModul.Trend(TrendNr).XRange

        UserChartControl11.pTransform2.ScaleStartX = 0
        UserChartControl11.pTransform2.ScaleStopX = RegModul.Trend(TrendNr).XRange

        UserChartControl11.xaxis1.AxisMin = 0
        UserChartControl11.xaxis1.AxisMax = RegModul.Trend(TrendNr).XRange

        UserChartControl11.xaxis2.AxisMin = 0
        UserChartControl11.xaxis2.AxisMax = RegModul.Trend(TrendNr).XRange

        UserChartControl11.pTransform2.ScaleStartY = RegModul.Trend(TrendNr).YMin
        UserChartControl11.pTransform2.ScaleStopY = RegModul.Trend(TrendNr).YMax
        UserChartControl11.yaxis1.AxisMin = RegModul.Trend(TrendNr).YMin
        UserChartControl11.yaxis1.AxisMax = RegModul.Trend(TrendNr).YMax
        UserChartControl11.yaxis2.AxisMin = RegModul.Trend(TrendNr).YMin
        UserChartControl11.yaxis2.AxisMax = RegModul.Trend(TrendNr).YMax

    End Sub
    ''' <summary>
    ''' Puts the right Y axis at X max, the top X axis at Y max and the bottom X axis at Y min,
    ''' which frames the plot. It depends on the limits set by ApplyTrendMinMax.
    ''' </summary>
    Sub ApplyAxisIntercept() ''test ok texter brasty och dashstyle sätts vid aplikation
        UserChartControl11.yaxis2.AxisIntercept = UserChartControl11.xaxis1.AxisMax
        UserChartControl11.xaxis2.AxisIntercept = UserChartControl11.yaxis1.AxisMax
        UserChartControl11.xaxis1.AxisIntercept = UserChartControl11.yaxis1.AxisMin
    End Sub
    Sub ApplyRescaleMargin()
        UserChartControl11.scrollFrame1.ScrollRescaleMargin = RegModul.Trend(TrendNr).ScrollRescaleMargin
    End Sub

    ''' <summary>
    ''' The parameter shadows the TrendNr field. With autosize the factors cancel, so NewSize = row
    ''' height × HeightFactor; for example, 52 × 0.4 = 20.8. The font is applied to the four text
    ''' columns of every row.
    ''' </summary>
    Sub ApplyTrendLabelsFont(ByVal TrendNr As Integer) ''Test ok
        Dim radHeight As Single = RegModul.Trend(TrendNr).LabelHeight
        Dim Index As Integer ' Välj trend-index
        Dim FontName As String
        Dim Bold As Boolean
        Dim Italic As Boolean
        Dim theFont As Font
        Dim Fontsize As Single

        ' Trends hidden in the current picture are skipped.
        If RegModul.Trend(TrendNr).Synlig(RegModul.BasicInfo.VBild) = False Then Exit Sub
        FontName = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Name
        Fontsize = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Size
        Bold = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Bold
        Italic = RegModul.Trend(TrendNr).FontTextrutor(RegModul.BasicInfo.VBild).Italic

        theFont = BasicMethod.CreateFont(FontName, Fontsize, Bold, Italic)

        If RegModul.Trend(TrendNr).FontAutoSize_t = True Then
            Dim ProportionFactor As Single
            Dim NewSize As Single

            ProportionFactor = theFont.Height / theFont.Size
            NewSize = ProportionFactor * radHeight / theFont.Height * RegModul.Trend(TrendNr).HeightFactor * theFont.Size

            theFont.Dispose()
            theFont = BasicMethod.CreateFont(FontName, NewSize, Bold, Italic)
        End If


        If RegModul.Trend(TrendNr).LabelsCreated = True Then
            ' TagLabel.Count is AntalKurvor + 1 when the arrays were built for the current count.
            ' If the stored count has grown since, the message is shown instead. Every row of this
            ' window takes the new font, as the one it had is disposed.
            If TagLabel.Count > RegModul.Trend(TrendNr).AntalKurvor Then
                For Index = 1 To AntalKurvor
                    TagLabel(Index).Font = theFont
                    TypLabel(Index).Font = theFont
                    OmrLabel(Index).Font = theFont
                    VärdeLabel(Index).Font = theFont
                Next Index
                If X_DiffLabel IsNot Nothing Then X_DiffLabel.Font = theFont
                If Y_DiffLabel IsNot Nothing Then Y_DiffLabel.Font = theFont
                If LabelFont IsNot Nothing Then LabelFont.Dispose()
                LabelFont = theFont
            Else
                theFont.Dispose()
                MessageBox.Show("Om du ökat antalet kurvor, måste du gå tillbaka till huvudmenyn och starta programmet igen", "Antalet kurvor ändrat", MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts the stored percentages to fractions, for example 10 → 0.10, and gives both
    ''' transforms the same plot border.
    ''' </summary>
    Sub ApplyTrendPlotArea(ByVal Bild As Integer) ''Test OK proportionerad

        Dim TopProc As Single
        Dim LeftProc As Single
        Dim Height As Single
        Dim Width As Single

        LeftProc = RegModul.Trend(TrendNr).PlotAreaPosAndSize.LeftProc(RegModul.BasicInfo.VBild) / 100
        Width = RegModul.Trend(TrendNr).PlotAreaPosAndSize.WidthProc(RegModul.BasicInfo.VBild) / 100
        TopProc = RegModul.Trend(TrendNr).PlotAreaPosAndSize.TopProc(RegModul.BasicInfo.VBild) / 100
        Height = RegModul.Trend(TrendNr).PlotAreaPosAndSize.HeightProc(RegModul.BasicInfo.VBild) / 100

        UserChartControl11.pTransform1.SetGraphBorderDiagonal(LeftProc, TopProc, Width, Height)
        UserChartControl11.pTransform2.SetGraphBorderDiagonal(LeftProc, TopProc, Width, Height)

    End Sub
    ''' <summary>
    ''' Replaces the graph background with one in BgColor; deleting first keeps a single background
    ''' object.
    ''' </summary>
    Sub ApplyTrendBGColor() ''Test ok
        UserChartControl11.DeleteChartObject(UserChartControl11.graphbackground)
        UserChartControl11.graphbackground = New Background(UserChartControl11.pTransform1, 0, RegModul.Trend(TrendNr).BgColor)
        UserChartControl11.chartVu.AddChartObject(UserChartControl11.graphbackground)
    End Sub
    ''' <summary>
    ''' Replaces the plot-area background with one in plotarea_bgcolor.
    ''' </summary>
    Sub ApplyTrendPlotAreaBGColor() ''Test ok
        UserChartControl11.DeleteChartObject(UserChartControl11.plotbackground)
        UserChartControl11.plotbackground = New Background(UserChartControl11.pTransform1, 1, RegModul.Trend(TrendNr).plotarea_bgcolor)
        UserChartControl11.chartVu.AddChartObject(UserChartControl11.plotbackground)
    End Sub
    ''' <summary>
    ''' Both Y axes get the same minor-tick count, so the left and right scales match.
    ''' </summary>
    Sub ApplyTrendMinorTicksPerMajor_y(ByVal Bild As Integer) ''test ok
        UserChartControl11.yaxis1.SetAxisMinorTicksPerMajor(RegModul.Trend(TrendNr).MinorTicksPerMajor_y(Bild))
        UserChartControl11.yaxis2.SetAxisMinorTicksPerMajor(RegModul.Trend(TrendNr).MinorTicksPerMajor_y(Bild))
    End Sub
    Sub ApplyTrendMinorTicksPerMajor_x(ByVal Bild As Integer) ''test ok
        UserChartControl11.xaxis1.SetAxisMinorTicksPerMajor(RegModul.Trend(TrendNr).MinorTicksPerMajor_x(Bild))
        UserChartControl11.xaxis2.SetAxisMinorTicksPerMajor(RegModul.Trend(TrendNr).MinorTicksPerMajor_x(Bild))
    End Sub
    ''' <summary>
    ''' Tick spacing is copied to both axes of a pair.
    ''' </summary>
    Sub ApplyTrendTickspace_y(ByVal Bild As Integer) ''test ok
        UserChartControl11.yaxis1.AxisTickSpace = RegModul.Trend(TrendNr).tickspace_y(Bild)
        UserChartControl11.yaxis2.AxisTickSpace = RegModul.Trend(TrendNr).tickspace_y(Bild)
    End Sub
    Sub ApplyTrendTickspace_x(ByVal Bild As Integer) ''test ok
        UserChartControl11.xaxis1.AxisTickSpace = RegModul.Trend(TrendNr).tickspace_x(Bild)
        UserChartControl11.xaxis2.AxisTickSpace = RegModul.Trend(TrendNr).tickspace_x(Bild)
    End Sub
    ''' <summary>
    ''' X_enhet True labels the X axis in minutes; otherwise it is labelled in seconds.
    ''' </summary>
    Sub ApplyAxisTitle_x()
        Dim Titletext As String

        If RegModul.Trend(TrendNr).X_enhet = True Then
            Titletext = "Minuter"
        Else : Titletext = "Sekunder"
        End If
        UserChartControl11.xAxTitle1.SetTextString(Titletext)
    End Sub

    ''' <summary>
    ''' Applies the stored decimal counts after ApplyTrendAxisFont has reset them to 0.
    ''' </summary>
    Sub ApplyAxisLabelsDecimals()
        UserChartControl11.xAxisLab.SetAxisLabelsDecimalPos(RegModul.Trend(TrendNr).XDecimaler)
        UserChartControl11.yAxisLab.SetAxisLabelsDecimalPos(RegModul.Trend(TrendNr).YDecimaler)
    End Sub

    ''' <summary>
    ''' Stored grid codes 1, 2 and 3 map to chart codes 1, 0 and 2. Any other stored value leaves
    ''' the grid type unchanged.
    ''' </summary>
    Sub ApplyTrendGridProperties() ''Test ok
        UserChartControl11.xAxisGrid.SetColor(RegModul.Trend(TrendNr).gridcolor) '' black
        UserChartControl11.yAxisGrid.SetColor(RegModul.Trend(TrendNr).gridcolor) '' black
        Select Case RegModul.Trend(TrendNr).GridType_x(RegModul.BasicInfo.VBild)
            Case 1
                UserChartControl11.xAxisGrid.SetGridType(1)
            Case 2
                UserChartControl11.xAxisGrid.SetGridType(0)
            Case 3
                UserChartControl11.xAxisGrid.SetGridType(2)
        End Select
        Select Case RegModul.Trend(TrendNr).GridType_y(RegModul.BasicInfo.VBild)
            Case 1
                UserChartControl11.yAxisGrid.SetGridType(1)
            Case 2
                UserChartControl11.yAxisGrid.SetGridType(0)
            Case 3
                UserChartControl11.yAxisGrid.SetGridType(2)
        End Select
    End Sub

    ''' <summary>
    ''' Flips the grid flag for picture Bild and applies it at once.
    ''' </summary>
    Sub ToggleGrid(ByVal Bild As Integer)
        With RegModul.Trend(TrendNr)
            .GridOn(Bild) = Not (.GridOn(Bild))
            ApplyGridOnOff(.GridOn(Bild)) '' Test ok
        End With
    End Sub

    ''' <summary>
    ''' Both grids are switched together.
    ''' </summary>
    Sub ApplyGridOnOff(ByVal Status As Boolean) ''Test OK
        If Status = True Then
            UserChartControl11.yAxisGrid.SetChartObjEnable(1)
            UserChartControl11.xAxisGrid.SetChartObjEnable(1)
        Else
            UserChartControl11.yAxisGrid.SetChartObjEnable(0)
            UserChartControl11.xAxisGrid.SetChartObjEnable(0)
        End If


    End Sub

    ''' <summary>
    ''' Any TextDir code outside 1 to 4 leaves Angle at 0. The old object is always deleted, but a
    ''' new one is added only when Synlig is set, so turning a text off removes it.
    ''' </summary>
    Sub ApplyTrendText(ByVal Index As Integer) ''Test ok
        Dim AngleIndex As Integer
        Dim Angle As Integer
        Dim Font1 As Font
        Font1 = RegModul.Trend(TrendNr).TrendText.TextFont(Index)
        AngleIndex = RegModul.Trend(TrendNr).TrendText.TextDir(Index) ''1=0  2=90  4=180  3=270
        Select Case AngleIndex
            Case 1
                Angle = 0
            Case 2
                Angle = 90
            Case 4
                Angle = 180
            Case 3
                Angle = 270
        End Select

        UserChartControl11.DeleteChartObject(TrendText(Index))
        If RegModul.Trend(TrendNr).TrendText.Synlig(Index) Then
            TrendText(Index) = New ChartText(UserChartControl11.pTransform1, Font1, RegModul.Trend(TrendNr).TrendText.Text(Index), _
                         RegModul.Trend(TrendNr).TrendText.TextPos_x(Index), RegModul.Trend(TrendNr).TrendText.TextPos_y(Index), 3, 0, 0, Angle)
            TrendText(Index).SetColor(RegModul.Trend(TrendNr).TrendText.TextColor(Index))
            UserChartControl11.chartVu.AddChartObject(TrendText(Index))
        End If

    End Sub

    ''' <summary>
    ''' Flips the ruler flag, shows or hides the four rulers, then re-lays the rows to add or drop
    ''' the readout row.
    ''' </summary>
    Sub ToggleTrendLinjaler()
        RegModul.Trend(TrendNr).Linjaler = Not (RegModul.Trend(TrendNr).Linjaler)
        ApplyTrendLinjaler(RegModul.Trend(TrendNr).Linjaler)
        SetTrendLabelsPosAndSize(RegModul.Trend(TrendNr).Linjaler)
    End Sub

    ''' <summary>
    ''' The redraw makes the change visible immediately.
    ''' </summary>
    Sub ApplyTrendLinjaler(ByVal Status As Boolean)
        If Status = False Then
            UserChartControl11.x_rulerU.SetChartObjEnable(0)
            UserChartControl11.x_rulerL.SetChartObjEnable(0)
            UserChartControl11.y_rulerL.SetChartObjEnable(0)
            UserChartControl11.y_rulerR.SetChartObjEnable(0)
        Else
            UserChartControl11.x_rulerU.SetChartObjEnable(1)
            UserChartControl11.x_rulerL.SetChartObjEnable(1)
            UserChartControl11.y_rulerL.SetChartObjEnable(1)
            UserChartControl11.y_rulerR.SetChartObjEnable(1)
        End If
        UserChartControl11.chartVu.UpdateDraw()

    End Sub

    ''' <summary>
    ''' Does nothing until the chart's TrendCreated flag is set. rtPlot is indexed by curve number.
    ''' A row beyond the chart's curves (a count raised since it was built) has no plot until the
    ''' return to the main menu.
    ''' </summary>
    Public Sub SetCurveOnOff(ByVal Curve As Integer, ByVal Status As Boolean)

        If RegModul.Trend(TrendNr).TrendCreated = False Then Exit Sub
        If Curve > UBound(UserChartControl11.rtPlot) Then Exit Sub

        If Status Then
            UserChartControl11.rtPlot(Curve).SetChartObjEnable(1) '' ENABLE_ON
        Else : UserChartControl11.rtPlot(Curve).SetChartObjEnable(0) '' ENABLE_OFF
        End If
    End Sub
#End Region

    Private Sub TrendChartFormulär_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub

    ''' <summary>
    ''' Refits the chart, re-lays the rows, then reapplies the font. The layout must come first
    ''' because the autosized font uses the new LabelHeight.
    ''' </summary>
    Private Sub TrendChartFormulär_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        SetChartControlPos()
        Dim RulerLabels As Boolean
        RulerLabels = RegModul.Trend(TrendNr).Linjaler
        SetTrendLabelsPosAndSize(RulerLabels)
        ApplyTrendLabelsFont(TrendNr)
    End Sub

    ''' <summary>
    ''' Makes this trend active so the settings dialog edits it.
    ''' </summary>
    Private Sub EgenskaperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EgenskaperToolStripMenuItem.Click
        RegModul.ATP = TrendNr '''OK
        TR_VAL_GEM_EG.ShowDialog()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the chart control exists. Tag on the form and the
    ''' chart carries the trend number (the chart's as Str text). The label arrays are built here,
    ''' so they exist before Load lays them out.
    ''' </summary>
    Public Sub New(ByVal ThisTrendNr As Integer)
        InitializeComponent()
        Me.Tag = ThisTrendNr  ''utbytt till regmodul Atp
        TrendNr = ThisTrendNr
        UserChartControl11.Tag = Str(ThisTrendNr)
        CreateTrendLabels(TrendNr)
    End Sub

    ''' <summary>
    ''' Toggles the grid for the current picture and refreshes the checkmark.
    ''' </summary>
    Private Sub RutnätAvPåToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RutnätAvPåToolStripMenuItem.Click
        ToggleGrid(RegModul.BasicInfo.VBild)
        SetContextMenuToolCheckmarks()

    End Sub
    ''' <summary>
    ''' Toggles the rulers and refreshes the checkmark.
    ''' </summary>
    Private Sub LinjalerAvPåToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinjalerAvPåToolStripMenuItem.Click
        ToggleTrendLinjaler()
        SetContextMenuToolCheckmarks()
    End Sub

    ''' <summary>
    ''' Removes and disposes the labels and check box of each current row, builds new rows for the
    ''' stored count, lays them out without a ruler row, recolors and refonts them, then tells the
    ''' user a return to the main menu is needed.
    ''' </summary>
    Sub ReCreateTrendLabels()
        Dim Index As Integer

        For Index = 1 To AntalKurvor

            Me.Controls.Remove(TagLabel(Index))
            Me.Controls.Remove(TypLabel(Index))
            Me.Controls.Remove(OmrLabel(Index))
            Me.Controls.Remove(VärdeLabel(Index))
            Me.Controls.Remove(KtypLabel(Index))
            Me.Controls.Remove(KCheckBox(Index))
            TagLabel(Index).Dispose()
            TypLabel(Index).Dispose()
            OmrLabel(Index).Dispose()
            VärdeLabel(Index).Dispose()
            KtypLabel(Index).Dispose()
            KCheckBox(Index).Dispose()

        Next Index

        CreateTrendLabels(TrendNr)

        SetTrendLabelsPosAndSize(False)
        TrendSetup()
        ApplyTrendLabelsFont(TrendNr)
        MsgBox("Ändring  av antalet kurvor kräver återgång till huvudmenyn för att verkställas !")
    End Sub
    ''' <summary>
    ''' Frozen: white background, scrolling disabled, and datasets no longer truncated, so history
    ''' is kept for the scooter. Unfrozen: BgColor, scrolling and truncation are restored. Either
    ''' way the scooter follows the flag, the chart redraws and the checkmarks are synced.
    ''' </summary>
    Private Sub FrysKurvorAvPåToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrysKurvorAvPåToolStripMenuItem.Click
        RegModul.Trend(TrendNr).Freeze = Not (RegModul.Trend(TrendNr).Freeze)
        Dim Kurva As Integer

        If RegModul.Trend(TrendNr).Freeze Then
            UserChartControl11.DeleteChartObject(UserChartControl11.graphbackground)
            UserChartControl11.graphbackground = New Background(UserChartControl11.pTransform1, 0, Color.White)
            UserChartControl11.chartVu.AddChartObject(UserChartControl11.graphbackground)
            UserChartControl11.scrollFrame1.ChartObjEnable = 0 '' ENABLE_OFF
            For Kurva = 1 To RegModul.Trend(TrendNr).AntalKurvor
                UserChartControl11.inputChannel(Kurva).AutoTruncateDataset = False
            Next Kurva

        Else
            UserChartControl11.DeleteChartObject(UserChartControl11.graphbackground)
            UserChartControl11.graphbackground = New Background(UserChartControl11.pTransform1, 0, RegModul.Trend(TrendNr).BgColor)
            UserChartControl11.chartVu.AddChartObject(UserChartControl11.graphbackground)
            UserChartControl11.scrollFrame1.ChartObjEnable = 1 '' ENABLE_ON
            For Kurva = 1 To RegModul.Trend(TrendNr).AntalKurvor
                UserChartControl11.inputChannel(Kurva).AutoTruncateDataset = True
            Next Kurva
        End If
        UserChartControl11.ApplyScooter(RegModul.Trend(TrendNr).Freeze)
        UserChartControl11.UpdateDraw()
        SetContextMenuToolCheckmarks()
    End Sub
    ''' <summary>
    ''' The checkmarks mirror the stored flags; the grid flag is read for the current picture.
    ''' </summary>
    Public Sub SetContextMenuToolCheckmarks()
        If RegModul.Trend(TrendNr).GridOn(RegModul.BasicInfo.VBild) Then
            RutnätAvPåToolStripMenuItem.Checked = True
        Else
            RutnätAvPåToolStripMenuItem.Checked = False
        End If

        If RegModul.Trend(TrendNr).Linjaler Then
            LinjalerAvPåToolStripMenuItem.Checked = True
        Else
            LinjalerAvPåToolStripMenuItem.Checked = False
        End If

        If RegModul.Trend(TrendNr).Freeze Then
            FrysKurvorAvPåToolStripMenuItem.Checked = True
        Else
            FrysKurvorAvPåToolStripMenuItem.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Stores a capture of the window and a new landscape PrintDocument in HuvudFormulär's fields,
    ''' then starts printing.
    ''' </summary>
    Private Sub SkrivUtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkrivUtToolStripMenuItem.Click
        HuvudFormulär.m_PrintBitmap = GetFormImage()
        HuvudFormulär.m_PrintDocument = New PrintDocument
        HuvudFormulär.m_PrintDocument.DefaultPageSettings.Landscape = True
        HuvudFormulär.m_PrintDocument.Print()
    End Sub

    ''' <summary>
    ''' Copies what is currently visible in the client area into a bitmap of the same size, using
    ''' BitBlt from the form's device context to the bitmap's. Both device context handles are
    ''' released before the bitmap is returned.
    ''' </summary>
    Function GetFormImage() As Bitmap
        Dim gr_form As Graphics
        Dim bm_form As Bitmap
        Dim gr_bm As Graphics
        Dim dc1 As IntPtr
        Dim dc2 As IntPtr

        gr_form = Me.CreateGraphics()
        bm_form = New Bitmap( _
            Me.ClientSize.Width, _
            Me.ClientSize.Height, gr_form)
        gr_bm = Graphics.FromImage(bm_form)

        ' The handles stay locked until their ReleaseHdc calls below; those Graphics objects
        ' cannot be drawn with until then.
        dc1 = gr_bm.GetHdc
        dc2 = gr_form.GetHdc
        BitBlt(dc1, 0, 0, _
            Me.ClientSize.Width, Me.ClientSize.Height, _
            dc2, 0, 0, HuvudFormulär.SRCCOPY)
        gr_form.ReleaseHdc(dc2)
        gr_bm.ReleaseHdc(dc1)
        gr_bm.Dispose()
        gr_form.Dispose()
        Return bm_form

    End Function

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
    End Sub

    Private Sub TrendChartFormulär_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
End Class
