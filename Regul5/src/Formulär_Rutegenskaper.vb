Public Class RutEgenskaperFormulär
    ''' <summary>
    ''' One caption label per row, indexed 0 to 17. Row 0 has no caption text and no value box.
    ''' </summary>
    Private InfoLabel() As Label
    ''' <summary>
    ''' Value boxes are indexed by row number 1 to 17, and element 0 stays Nothing. Each box stores
    ''' its row number in Tag, so the shared handlers can tell which setting fired.
    ''' </summary>
    Private ValueTextB() As TextBox
    Private Col0, Col1 As Integer 'Lägen för de absoluta positionerna för knappar och etiketter i formuläret
    Private Col0W As Integer 'Bredd på Etikett-kolumnen
    Private Col1W As Integer 'Bredd på Värdeknapp-kolumnen
    Private Row0, Row1, Row2, Row3, Row4, Row5, Row6, Row7, Row8, Row9 As Integer 'Radernas lägen
    Private Row10, Row11, Row12, Row13, Row14, Row15, Row16, Row17 As Integer 'Radernas lägen
    Private RegNr As Integer
    ''' <summary>
    ''' This placeholder is replaced in Load by CopyToTempRegulator. All edits go into this working
    ''' copy, and Reg.Regulator(RegNr) changes only when OK or Apply runs CopyToActualRegulator.
    ''' </summary>
    Private TempRegulator As New ClassRegulator(0)
    ''' <summary>
    ''' Set by ValueTextB_LostFocus whenever a typed value fails its check. While it is True, OK and
    ''' Apply return without doing anything. It is recomputed on every focus loss from FelRad.
    ''' </summary>
    Private Fel As Boolean = False
    ''' <summary>
    ''' One flag per row, indexed like ValueTextB, telling whether that row's last check failed.
    ''' </summary>
    Private FelRad(17) As Boolean
    ''' <summary>
    ''' Builds the form at run time in a fixed order. The working copy is loaded first, then the
    ''' controls are created, then positioned, then filled. FillValues reads TempRegulator and the
    ''' controls, so it must come last.
    ''' </summary>
    Public Sub RutEgenEgenskaperForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = CStr(35)
        ' The dialog opens when RegNr is positive, or when BasicInfo.VBild is 0. Otherwise the
        ' form closes itself and stops here, before any control is created.
        If RegNr > 0 Or BasicInfo.VBild = 0 Then
            Me.Text = "Egenskaper för ruta " & Str(RegNr)
        Else
            MsgBox("Ingen ruta vald")
            Close()
            Exit Sub
        End If
        ' Must run before FillValues, which reads every shown value from TempRegulator.
        CopyToTempRegulator()
        Col1W = 200
        Dim NumberOfRows As Integer
        Dim LabelFont As Font
        LabelFont = New Font("Sans Serif", 13, FontStyle.Regular)
        NumberOfRows = 17
        ReDim InfoLabel(NumberOfRows)
        ' The Top set in both loops is only a starting value. SetPositions later overwrites Left
        ' and Top from the computed row positions.
        For Q = 0 To NumberOfRows
            InfoLabel(Q) = New Label
            InfoLabel(Q).Top = 20 * Q
            InfoLabel(Q).Width = 270
            InfoLabel(Q).Height = 25
            InfoLabel(Q).Font = LabelFont
            InfoLabel(Q).BorderStyle = BorderStyle.FixedSingle
            InfoLabel(Q).AutoSize = False
            Me.Controls.Add(InfoLabel(Q))
        Next
        ' The last row carries a longer caption, so its label is twice the normal height.
        ' SetPositions places the buttons below this label's Bottom, so this height also moves
        ' them.
        InfoLabel(17).Height = 50 'Extra höjd för dfilter-texten
        ReDim ValueTextB(NumberOfRows)
        ' Starts at 1 because row 0 has no editable value. All 17 boxes share the same three
        ' handlers and are told apart by Tag.
        For Q = 1 To NumberOfRows
            ValueTextB(Q) = New TextBox
            ValueTextB(Q).Top = 20 * Q
            ValueTextB(Q).Width = 220
            ValueTextB(Q).Font = LabelFont
            ValueTextB(Q).BorderStyle = BorderStyle.FixedSingle
            ValueTextB(Q).AutoSize = False
            ValueTextB(Q).Tag = Q
            Me.Controls.Add(ValueTextB(Q))
            AddHandler ValueTextB(Q).Click, AddressOf ValueTextB_Click
            AddHandler ValueTextB(Q).LostFocus, AddressOf ValueTextB_LostFocus
            AddHandler ValueTextB(Q).GotFocus, AddressOf ValueTextB_GotFocus
        Next
        CalcPositions()
        SetPositions()
        FillValues()
    End Sub
    ''' <summary>
    ''' Rows 2, 3, 12, 13 and 17 are not typed into; each click steps or toggles a setting in
    ''' TempRegulator. Clicking a box does not change Fel. FillValues then rewrites every box from
    ''' TempRegulator.
    ''' </summary>
    Private Sub ValueTextB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ValueBox As TextBox = CType(sender, Windows.Forms.TextBox)
        Dim QuestionNr As Integer = ValueBox.Tag
        Select Case QuestionNr
            Case 2 'Regulatortyp 
                ' Cycles through 0 to 4 and wraps back to 0. These are the five types FillValues
                ' turns into text. For example, from 4 (Regulatorvisning) the next click gives 0
                ' (Inget).
                TempRegulator.RegTyp += 1
                If TempRegulator.RegTyp > 4 Then TempRegulator.RegTyp = 0
            Case 3 'Ext/Lok Tillåtet
                TempRegulator.Lext = Not TempRegulator.Lext
            Case 12 'Larmvisning
                TempRegulator.LarmFnuttOn = Not TempRegulator.LarmFnuttOn
            Case 13 'Framkoppling
                TempRegulator.FF_used = Not TempRegulator.FF_used
            Case 17 'Valbart D-filter
                TempRegulator.UseOwnDfilter = Not TempRegulator.UseOwnDfilter
        End Select
        FillValues()
    End Sub
    ''' <summary>
    ''' Commits one typed value into TempRegulator when its box loses focus. Numeric rows pass
    ''' IsNumeric first. On failure the box turns red and Fel is set, and it goes white again on the
    ''' next GotFocus. Rows 2, 3, 12, 13 and 17 are click-only and fall through with no case.
    ''' </summary>
    Private Sub ValueTextB_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ValueBox As TextBox = CType(sender, Windows.Forms.TextBox)
        Dim QuestionNr As Integer
        Dim CurrentValue As String
        QuestionNr = ValueBox.Tag
        CurrentValue = ValueTextB(QuestionNr).Text
        Fel = False
        Select Case QuestionNr
            Case 1 'Namn
                TempRegulator.KretsNamn = CurrentValue
            Case 4
                If IsNumeric(CurrentValue) Then
                    ' CDbl parses with the current culture's decimal separator. No
                    ' range is checked for the measuring limits.
                    TempRegulator.Mmin = CDbl(CurrentValue)
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 5
                If IsNumeric(CurrentValue) Then
                    TempRegulator.Mmax = (CDbl(CurrentValue))
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 6
                If IsNumeric(CurrentValue) Then
                    ' The value is stored before the range check, so a negative entry stays in
                    ' TempRegulator. Only Fel and the red colour keep it from being applied.
                    ' Whether it is below UtMax is checked later, in OK and Apply.
                    TempRegulator.UtMin = CDbl(CurrentValue)
                    If TempRegulator.UtMin < 0 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 7
                If IsNumeric(CurrentValue) Then
                    TempRegulator.UtMax = CDbl(CurrentValue)
                    ' The output maximum may not exceed 100. Any value from 0 up, including values
                    ' below UtMin, passes here.
                    If TempRegulator.UtMax > 100 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 8
                TempRegulator.Met = CurrentValue
            Case 9
                If IsNumeric(CurrentValue) Then
                    ' The three decimal counts share one rule: numeric and not negative. For
                    ' example, "2" is accepted, while "-1" is stored but marks the box red.
                    TempRegulator.Bördec = Val(CurrentValue)
                    If TempRegulator.Bördec < 0 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 10
                If IsNumeric(CurrentValue) Then
                    TempRegulator.Ärvdec = Val(CurrentValue)
                    If TempRegulator.Ärvdec < 0 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 11
                If IsNumeric(CurrentValue) Then
                    TempRegulator.Utdec = Val(CurrentValue)
                    If TempRegulator.Utdec < 0 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 14
                If IsNumeric(CurrentValue) Then
                    ' The accepted range is 0.1 to 200 updates per second, inclusive. For example,
                    ' 0.05 or 250 is stored but turns the box red and sets Fel.
                    TempRegulator.UpdateRateRegleringSetpoint = CSng(CurrentValue)
                    If TempRegulator.UpdateRateRegleringSetpoint < 0.1 Or TempRegulator.UpdateRateRegleringSetpoint > 200 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 15
                If IsNumeric(CurrentValue) Then
                    ' Same check as row 14, but the upper limit is 100 updates per second.
                    TempRegulator.UpdateRateBildSetpoint = CSng(CurrentValue)
                    If TempRegulator.UpdateRateBildSetpoint < 0.1 Or TempRegulator.UpdateRateBildSetpoint > 100 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
            Case 16
                If IsNumeric(CurrentValue) Then
                    ' The link is stored per picture, indexed by the current BasicInfo.VBild, so
                    ' the dialog edits only the entry for the picture now shown. Accepted values
                    ' are 0 to 14.
                    TempRegulator.BildKoppling(BasicInfo.VBild) = Val(CurrentValue)
                    If TempRegulator.BildKoppling(BasicInfo.VBild) < 0 Or TempRegulator.BildKoppling(BasicInfo.VBild) > 14 Then
                        ValueTextB(QuestionNr).BackColor = Color.Red
                        Fel = True
                    End If
                Else
                    ValueTextB(QuestionNr).BackColor = Color.Red
                    Fel = True
                End If
        End Select
        FelRad(QuestionNr) = Fel
        Fel = Array.IndexOf(FelRad, True) >= 0
    End Sub
    ''' <summary>
    ''' Clears the red error colour when a box is entered again. Fel is not reset here.
    ''' </summary>
    Private Sub ValueTextB_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ValueBox As TextBox = CType(sender, Windows.Forms.TextBox)
        Dim QuestionNr As Integer
        QuestionNr = ValueBox.Tag
        ValueTextB(QuestionNr).BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Derives the column and row positions from the current form size, so the layout scales with
    ''' the size set by the designer. Rows are spaced by fractions of Height plus a margin H of
    ''' Height/32. The Single results are rounded on assignment to Integer. For example, a Height of
    ''' 400 gives H = 12.5 and Row1 = 20 + 12.5 = 32.5, which rounds to 32.
    ''' </summary>
    Private Sub CalcPositions()
        Dim H, LeftMargin As Single
        H = Me.Height / 32.0
        LeftMargin = Me.Width / 17.0
        Col0 = LeftMargin
        ' The value column starts a fixed 290 pixels to the right of the caption column. That
        ' leaves room for the 270-pixel-wide labels.
        Col1 = (290 + LeftMargin)
        Row0 = H
        Row1 = Me.Height * 0.05 + H
        Row2 = Me.Height * 0.11 + H
        Row3 = Me.Height * 0.17 + H
        Row4 = Me.Height * 0.23 + H
        Row5 = Me.Height * 0.29 + H
        Row6 = Me.Height * 0.35 + H
        Row7 = Me.Height * 0.41 + H
        Row8 = Me.Height * 0.47 + H
        Row9 = Me.Height * 0.53 + H
        Row10 = Me.Height * 0.6 + H
        Row11 = Me.Height * 0.66 + H
        Row12 = Me.Height * 0.72 + H
        Row13 = Me.Height * 0.78 + H
        Row14 = Me.Height * 0.84 + H
        Row15 = Me.Height * 0.9 + H
        Row16 = Me.Height * 0.96 + H
        ' A factor of 1.02 puts the last row below the form's starting height. SetPositions then
        ' resizes the form to fit.
        Row17 = Me.Height * 1.02 + H
    End Sub
    ''' <summary>
    ''' Moves every label and box to the positions from CalcPositions, sets captions and tooltips,
    ''' and places the three buttons under the last label. Last, it resizes the form around the
    ''' value column and the buttons. This resize changes Width and Height, so a second
    ''' CalcPositions call would give different rows.
    ''' </summary>
    Private Sub SetPositions()
        'Etiketterna
        InfoLabel(0).Left = Col0
        InfoLabel(0).Top = Row0
        InfoLabel(1).Left = Col0
        InfoLabel(1).Top = Row1
        InfoLabel(1).Text = "Namn"
        InfoLabel(2).Left = Col0
        InfoLabel(2).Top = Row2
        InfoLabel(2).Text = "Typ"
        ToolTip1.SetToolTip(InfoLabel(2), "Inget/Indikator/Regulator/Kvotstation/Regulatorvisning. 'Regulatorvisning' innebär att själva regulatorn ligger i ett anslutet Arduino- eller Propellerkort.")
        InfoLabel(3).Left = Col0
        InfoLabel(3).Top = Row3
        InfoLabel(3).Text = "Extern/Lokal tillåten"
        InfoLabel(4).Left = Col0
        InfoLabel(4).Top = Row4
        InfoLabel(4).Text = "Mätområde Min"
        InfoLabel(5).Left = Col0
        InfoLabel(5).Top = Row5
        InfoLabel(5).Text = "Mätområde Max"
        InfoLabel(6).Left = Col0
        InfoLabel(6).Top = Row6
        InfoLabel(6).Text = "Utsignal Min"
        InfoLabel(7).Left = Col0
        InfoLabel(7).Top = Row7
        InfoLabel(7).Text = "Utsignal Max"
        InfoLabel(8).Left = Col0
        InfoLabel(8).Top = Row8
        InfoLabel(8).Text = "Mätenhet"
        InfoLabel(9).Left = Col0
        InfoLabel(9).Top = Row9
        InfoLabel(9).Text = "Decimaler Börvärde"
        InfoLabel(10).Left = Col0
        InfoLabel(10).Top = Row10
        InfoLabel(10).Text = "Decimaler Ärvärde"
        InfoLabel(11).Left = Col0
        InfoLabel(11).Top = Row11
        InfoLabel(11).Text = "Decimaler Utsignal"
        InfoLabel(12).Left = Col0
        InfoLabel(12).Top = Row12
        InfoLabel(12).Text = "Larmvisning"
        InfoLabel(13).Left = Col0
        InfoLabel(13).Top = Row13
        InfoLabel(13).Text = "Framkoppling"
        InfoLabel(14).Left = Col0
        InfoLabel(14).Top = Row14
        InfoLabel(14).Text = "Uppdatering reglering ggr/Sek"
        InfoLabel(15).Left = Col0
        InfoLabel(15).Top = Row15
        InfoLabel(15).Text = "Uppdatering regulatorbild ggr/Sek"
        InfoLabel(16).Left = Col0
        InfoLabel(16).Top = Row16
        InfoLabel(16).Text = "Bildkoppling"
        InfoLabel(17).Left = Col0
        InfoLabel(17).Top = Row17
        InfoLabel(17).Text = "Valbart D-Filter och Storlek på D-Buffer"
        'Funktionsknapparna
        ValueTextB(1).Left = Col1
        ValueTextB(1).Top = Row1
        ToolTip1.SetToolTip(ValueTextB(1), "Skriv in text för Kretsnamnet")
        ValueTextB(2).Left = Col1
        ValueTextB(2).Top = Row2
        ToolTip1.SetToolTip(ValueTextB(2), "Klicka för att ändra")
        ValueTextB(3).Left = Col1
        ValueTextB(3).Top = Row3
        ToolTip1.SetToolTip(ValueTextB(3), "Klicka för att ändra")
        ValueTextB(4).Left = Col1
        ValueTextB(4).Top = Row4
        ToolTip1.SetToolTip(ValueTextB(4), "Skriv in värde för min mätområde")
        ValueTextB(5).Left = Col1
        ValueTextB(5).Top = Row5
        ToolTip1.SetToolTip(ValueTextB(5), "Skriv in värde för max mätområde")
        ValueTextB(6).Left = Col1
        ValueTextB(6).Top = Row6
        ToolTip1.SetToolTip(ValueTextB(6), "Skriv in värde för min utsignal")
        ValueTextB(7).Left = Col1
        ValueTextB(7).Top = Row7
        ToolTip1.SetToolTip(ValueTextB(7), "Skriv in värde för max utsignal")
        ValueTextB(8).Left = Col1
        ValueTextB(8).Top = Row8
        ToolTip1.SetToolTip(ValueTextB(8), "Skriv in text för enhet")
        ValueTextB(9).Left = Col1
        ValueTextB(9).Top = Row9
        ToolTip1.SetToolTip(ValueTextB(9), "Skriv in antal decimaler för börvärdet")
        ValueTextB(10).Left = Col1
        ValueTextB(10).Top = Row10
        ToolTip1.SetToolTip(ValueTextB(10), "Skriv in antal decimaler för ärvärdet")
        ValueTextB(11).Left = Col1
        ValueTextB(11).Top = Row11
        ToolTip1.SetToolTip(ValueTextB(11), "Skriv in antal decimaler för utsignalen")
        ValueTextB(12).Left = Col1
        ValueTextB(12).Top = Row12
        ToolTip1.SetToolTip(ValueTextB(12), "Klicka för att ändra")
        ValueTextB(13).Left = Col1
        ValueTextB(13).Top = Row13
        ToolTip1.SetToolTip(ValueTextB(13), "Klicka för att ändra")
        ValueTextB(14).Left = Col1
        ValueTextB(14).Top = Row14
        ToolTip1.SetToolTip(ValueTextB(14), "Skriv in värde för uppdateringshastighet, gånger/Sekund")
        ValueTextB(15).Left = Col1
        ValueTextB(15).Top = Row15
        ToolTip1.SetToolTip(ValueTextB(15), "Skriv in värde för uppdateringshastighet, gånger/Sekund")
        ValueTextB(16).Left = Col1
        ValueTextB(16).Top = Row16
        ToolTip1.SetToolTip(ValueTextB(16), "Skriv in nummer på bild som skall visas när man dubbelklickar i rutan")
        ValueTextB(17).Left = Col1
        ' Shifted down by 15 so the box sits lower beside the double-height last label.
        ValueTextB(17).Top = Row17 + 15
        ToolTip1.SetToolTip(ValueTextB(17), "Klicka för att ändra")

        OKButton.Left = Col0
        ' The buttons follow the bottom of the last label. Any change to row count or label height
        ' moves them automatically.
        OKButton.Top = InfoLabel(17).Bottom + 10
        ApplyButton.Left = OKButton.Right + 10
        ApplyButton.Top = InfoLabel(17).Bottom + 10
        CloseButton.Left = ApplyButton.Right + 10
        CloseButton.Top = OKButton.Top
        ' The form width is taken from the value column's right edge. The buttons must therefore
        ' fit inside that width, since their placement does not widen the form.
        Me.Width = ValueTextB(1).Right + 30
        Me.Height = OKButton.Bottom + 60

    End Sub
    ''' <summary>
    ''' Rewrites every value box from TempRegulator. It is called after Load and after every click,
    ''' so any typed text not yet committed by LostFocus is replaced by the stored value. Booleans
    ''' are shown as Ja/Nej or På/Av.
    ''' </summary>
    Private Sub FillValues()
        ValueTextB(1).Text = TempRegulator.KretsNamn
        ' Only types 0 to 4 have text. Any other RegTyp value would leave the box's previous text
        ' unchanged.
        Select Case TempRegulator.RegTyp
            Case 0
                ValueTextB(2).Text = "Inget"
            Case 1
                ValueTextB(2).Text = "Indikator"
            Case 2
                ValueTextB(2).Text = "Regulator"
            Case 3
                ValueTextB(2).Text = "Kvotstation"
            Case 4
                ValueTextB(2).Text = "Regulatorvisning"
        End Select
        If TempRegulator.Lext = True Then
            ValueTextB(3).Text = "Ja"
        Else
            ValueTextB(3).Text = "Nej"
        End If
        ValueTextB(4).Text = TempRegulator.Mmin
        ValueTextB(5).Text = TempRegulator.Mmax
        ValueTextB(6).Text = TempRegulator.UtMin
        ValueTextB(7).Text = TempRegulator.UtMax
        ValueTextB(8).Text = TempRegulator.Met
        ValueTextB(9).Text = TempRegulator.Bördec
        ValueTextB(10).Text = TempRegulator.Ärvdec
        ValueTextB(11).Text = TempRegulator.Utdec
        If TempRegulator.LarmFnuttOn = True Then
            ValueTextB(12).Text = "På"
        Else
            ValueTextB(12).Text = "Av"
        End If
        If TempRegulator.FF_used = True Then
            ValueTextB(13).Text = "På"
        Else
            ValueTextB(13).Text = "Av"
        End If
        ValueTextB(14).Text = TempRegulator.UpdateRateRegleringSetpoint
        ValueTextB(15).Text = TempRegulator.UpdateRateBildSetpoint
        ValueTextB(16).Text = TempRegulator.BildKoppling(BasicInfo.VBild)
        If TempRegulator.UseOwnDfilter = True Then
            ValueTextB(17).Text = "På"
        Else
            ValueTextB(17).Text = "Av"
        End If
    End Sub
    ''' <summary>
    ''' Refuses to apply while any typed value has failed its check, or while the output minimum
    ''' exceeds the output maximum. Otherwise it copies the working copy into the live table. It
    ''' then calls BeräknaSlope and redraws the controller window, and both run only after
    ''' Reg.Regulator(RegNr) has been replaced. Last, it closes the dialog.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If Fel = True Then Return
        ' This cross-field check is done here, not on focus loss, because the two limits are typed
        ' in separate boxes. For example, UtMin 80 with UtMax 20 is blocked with a message.
        If TempRegulator.UtMin > TempRegulator.UtMax Then
            MsgBox("Minvärde för utsignal är större än maxvärdet")
            Exit Sub
        End If
        CopyToActualRegulator()
        BeräknaSlope(RegNr)
        RegForm(RegNr).RitaRegObjekt(True)
        ' The window title follows the name just applied, read back from the live entry.
        RegForm(RegNr).Text = Reg.Regulator(RegNr).KretsNamn
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Discards the working copy. Anything already applied with Apply stays in Reg.Regulator.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Same steps as OKButton_Click, but the dialog stays open. Further edits keep going into
    ''' TempRegulator and reach the live controller only on the next OK or Apply.
    ''' </summary>
    Private Sub ApplyButton_Click(sender As System.Object, e As System.EventArgs) Handles ApplyButton.Click
        If Fel = True Then Return
        If TempRegulator.UtMin > TempRegulator.UtMax Then
            MsgBox("Minvärde för utsignal är större än maxvärdet")
            Exit Sub
        End If
        CopyToActualRegulator()
        BeräknaSlope(RegNr)
        RegForm(RegNr).RitaRegObjekt(True)
        RegForm(RegNr).Text = Reg.Regulator(RegNr).KretsNamn
    End Sub

    ''' <summary>
    ''' Fills the working copy from the live entry through BasicMethod.CloneViaSerialization, not by
    ''' assigning the reference directly.
    ''' </summary>
    Private Sub CopyToTempRegulator()
        TempRegulator = BasicMethod.CloneViaSerialization(Reg.Regulator(RegNr))
    End Sub
    Private Sub CopyToActualRegulator()
        ' Replaces the live table entry with a new object from the same cloning call, instead of
        ' storing TempRegulator itself. TempRegulator stays a separate object, so edits after
        ' Apply go into that copy until the next OK or Apply.
        Reg.Regulator(RegNr) = BasicMethod.CloneViaSerialization(TempRegulator)
    End Sub

    Public Sub New(ByVal MyRegNr As Integer)

        ' This call is required by the designer.
        InitializeComponent()
        ' Set after InitializeComponent and before Load runs. Load uses this value both to pick
        ' the controller to edit and in the title.
        RegNr = MyRegNr
    End Sub
End Class
