''' <summary>
''' Edits the settings of one automatic load on a serialized copy, and writes that copy back into
''' LastInfo.Last only when OK is clicked. On Load the form keeps the live load's label, clones the
''' load into TempLast, builds ten runtime triplets of sine controls, and then fills every box from
''' the copy. Each TextChanged handler parses its box and stores the value in TempLast only when it
''' is numeric and in range, so rejected text leaves the previous value. OK checks the min/max pairs
''' before committing. Cancel just disposes the form, which discards TempLast.
''' </summary>
Public Class LastAutoSetFormulär
    ''' <summary>
    ''' Index into LastInfo.Last, set by the constructor before Load reads it.
    ''' </summary>
    Private LastNr As Integer
    'Lagras för att lastens etikett inte ska förändras
    Private TempLastLabel As Label
    'En temporär kopia av den aktuella lasten som används tills OK- resp Avbrytknappen klickas
    Private TempLast As ClassLaster
    'Arrayer med dynamiska kontroller för sinuslasten
    Dim SinusCheckBox(10) As CheckBox
    ''' <summary>
    ''' Declared with upper bound 10, so each array has elements 0 to 10; only 1 to 10 are filled,
    ''' matching the Tag each control carries, and element 0 stays Nothing.
    ''' </summary>
    Dim SinusAmplitudTextBox(10) As TextBox
    Dim SinusWaveLengthTextBox(10) As TextBox

    ''' <summary>
    ''' Order matters: TempLast must exist before the populate calls, because setting Checked and
    ''' Text there fires the handlers, which write straight back into TempLast.
    ''' </summary>
    Private Sub LastAutoSetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Inställningar för autolast. Last nummer" & Str(LastNr)
        ToolTip1.SetToolTip(MinTidTextBox, "Minimumtid innan lasten ändras [S]")
        ToolTip1.SetToolTip(MaxTidTextBox, "Maximumtid innan lasten ändras [S]")
        ToolTip1.SetToolTip(MinÄndringTextbox, "Minimumändring vid ändring av last")
        ToolTip1.SetToolTip(MaxÄndringTextbox, "Maximumändring vid ändring av last")
        ToolTip1.SetToolTip(FördelningTextbox, "Fördelning [0 - 100%] mellan stegändring och rampändring av last")
        ToolTip1.SetToolTip(UpdateRateTextbox, "Uppdateringstid för denna last [ggr/Sekund]")
        ToolTip1.SetToolTip(Label7, "Addera en sinusvåg till autolastvärdet. 10 stycken vågor är möjliga.")
        ToolTip1.SetToolTip(Label8, "Amplitud för sinusvågen.")
        ToolTip1.SetToolTip(Label9, "Våglängd för sinusvågen.")
        ' The label is read from the live load before cloning; OK puts it back on the committed
        ' clone if that clone's LastLabel is Nothing.
        TempLastLabel = (LastInfo.Last(LastNr).LastLabel)
        ' Every edit goes to this copy, so the live load is untouched until OK.
        TempLast = BasicMethod.CloneViaSerialization(LastInfo.Last(LastNr))
        CreateSinusItems()
        PopulateSinusControls()
        PopulateLastAutoSetValues()



    End Sub


    ''' <summary>
    ''' LastNr has to be set here, because the Load handler uses it to pick the load and title the
    ''' form.
    ''' </summary>
    Public Sub New(ByVal ThisLast As Integer)
        InitializeComponent()
        LastNr = ThisLast
    End Sub
    Private Sub CreateSinusItems()
        'Skapa 10 stycken checkboxar, amplitudtextboxar och våglängdstextboxar.
        Dim i As Integer
        For i = 1 To 10
            SinusCheckBox(i) = New CheckBox
            ' The shared handlers read Tag to learn which of the ten sine slots raised the event.
            SinusCheckBox(i).Tag = i
            SinusCheckBox(i).Size = New Size(50, 20)
            AddHandler SinusCheckBox(i).CheckedChanged, AddressOf Me.HandleDynamicSinusCheckBoxcheckedChanged

            SinusAmplitudTextBox(i) = New TextBox
            SinusAmplitudTextBox(i).Tag = i
            SinusAmplitudTextBox(i).AutoSize = False
            SinusAmplitudTextBox(i).Width = 60
            SinusAmplitudTextBox(i).TextAlign = HorizontalAlignment.Center
            AddHandler SinusAmplitudTextBox(i).TextChanged, AddressOf Me.HandleSinusAmplitudeDynamicTextbox_TextChanged

            SinusWaveLengthTextBox(i) = New TextBox
            SinusWaveLengthTextBox(i).Tag = i
            SinusWaveLengthTextBox(i).AutoSize = False
            SinusWaveLengthTextBox(i).Width = 60
            SinusWaveLengthTextBox(i).TextAlign = HorizontalAlignment.Center
            AddHandler SinusWaveLengthTextBox(i).TextChanged, AddressOf Me.HandleSinusWaveLengthDynamicTextbox_TextChanged
            Me.Controls.Add(SinusCheckBox(i))
            Me.Controls.Add(SinusAmplitudTextBox(i))
            Me.Controls.Add(SinusWaveLengthTextBox(i))
        Next

        'Placera första i en någolunda ordentlig layout
        SinusCheckBox(1).Top = Label7.Top
        ' Label7 to Label9 all sit at x 25 with width 100, so Right is 125 and column 1 starts at
        ' 130; being 60 wide, it ends at 190, and column 2 starts at 195.
        SinusCheckBox(1).Left = Label7.Right + 5
        SinusAmplitudTextBox(1).Top = Label8.Top
        SinusAmplitudTextBox(1).Left = Label8.Right + 5
        SinusWaveLengthTextBox(1).Top = Label9.Top
        SinusWaveLengthTextBox(1).Left = Label9.Right + 5

        'Placera resten av amplitud och våglängd textboxarna
        For i = 2 To 10
            SinusAmplitudTextBox(i).Top = Label8.Top
            ' Each box is chained 5 pixels to the right of the previous one, so the ten columns of
            ' the amplitude and wavelength rows line up.
            SinusAmplitudTextBox(i).Left = SinusAmplitudTextBox(i - 1).Right + 5
            SinusWaveLengthTextBox(i).Top = Label9.Top
            SinusWaveLengthTextBox(i).Left = SinusWaveLengthTextBox(i - 1).Right + 5

        Next
        'Placera checkboxar i någorlunda fin layout
        For i = 2 To 10
            SinusCheckBox(i).Top = Label7.Top
            ' Check boxes take the left edge of the wavelength box in their column; column 1
            ' already gets the same x of 130 from Label7.
            SinusCheckBox(i).Left = SinusWaveLengthTextBox(i).Left
        Next

    End Sub
    ''' <summary>
    ''' The Enabled state follows SinusUsed, so a slot's boxes can be edited only while it is
    ''' ticked.
    ''' </summary>
    Private Sub PopulateSinusControls()
        'Kopiera värden ur minnet
        Dim i As Integer
        For i = 1 To 10
            'Kontrollera status, om sinusvågen används, aktivera. I annat fall så inaktiveras dessa.
            If TempLast.SinusUsed(i) = True Then
                SinusCheckBox(i).Checked = True
                SinusAmplitudTextBox(i).Enabled = True
                SinusWaveLengthTextBox(i).Enabled = True
            Else
                SinusCheckBox(i).Checked = False
                SinusAmplitudTextBox(i).Enabled = False
                SinusWaveLengthTextBox(i).Enabled = False

            End If
            'Kopiera till textbox från den temporära lasten
            SinusAmplitudTextBox(i).Text = CStr(TempLast.SinusAmplitude(i))
            SinusWaveLengthTextBox(i).Text = CStr(TempLast.SinusWaveLength(i))

        Next
    End Sub
    ''' <summary>
    ''' Called on every tick change, including those made by PopulateSinusControls itself; setting
    ''' Checked to its current value raises no event, which keeps the refresh from looping.
    ''' </summary>
    Private Sub HandleDynamicSinusCheckBoxcheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim SenderCheckBox As CheckBox
        Dim CheckBoxIndex As Integer
        SenderCheckBox = sender
        CheckBoxIndex = SenderCheckBox.Tag
        If SenderCheckBox.Checked = True Then
            TempLast.SinusUsed(CheckBoxIndex) = True
        Else
            TempLast.SinusUsed(CheckBoxIndex) = False
        End If
        ' Refreshes all ten slots so the Enabled state of this slot's boxes follows the new flag.
        PopulateSinusControls()
    End Sub
    ''' <summary>
    ''' Non-numeric text, such as an empty box, leaves the value at its default 0, which passes the
    ''' non-negative test and stores 0. Negative numbers are ignored.
    ''' </summary>
    Private Sub HandleSinusAmplitudeDynamicTextbox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim SenderAmplitudeTextBox As TextBox
        Dim NewSinusAmplitudeValue As Single
        Dim TextBoxIndex As Integer

        SenderAmplitudeTextBox = sender
        TextBoxIndex = SenderAmplitudeTextBox.Tag

        If IsNumeric(SinusAmplitudTextBox(TextBoxIndex).Text) = True Then
            NewSinusAmplitudeValue = CSng(SinusAmplitudTextBox(TextBoxIndex).Text)
        End If
        'Acceptera endast ickenegativa värden
        If NewSinusAmplitudeValue >= 0 Then
            TempLast.SinusAmplitude(TextBoxIndex) = NewSinusAmplitudeValue
        End If
    End Sub
    Private Sub HandleSinusWaveLengthDynamicTextbox_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim SenderWaveLengthTextBox As TextBox
        Dim NewSinusWaveLengthValue As Single

        Dim TextBoxIndex As Integer

        SenderWaveLengthTextBox = sender
        TextBoxIndex = SenderWaveLengthTextBox.Tag

        If IsNumeric(SinusWaveLengthTextBox(TextBoxIndex).Text) = True Then
            NewSinusWaveLengthValue = CSng(SinusWaveLengthTextBox(TextBoxIndex).Text)
        End If
        'Acceptera endast positiva värden
        If NewSinusWaveLengthValue > 0 Then
            TempLast.SinusWaveLength(TextBoxIndex) = NewSinusWaveLengthValue
        End If
    End Sub
    Private Sub MinÄndringTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinÄndringTextbox.TextChanged


        Dim NewÄndringsvärde As Single
        ' Accepts zero and up as Single; anything else keeps the earlier value.
        If IsNumeric(MinÄndringTextbox.Text) Then
            NewÄndringsvärde = CSng(MinÄndringTextbox.Text)
            If NewÄndringsvärde >= 0 Then
                TempLast.Minimiändring = NewÄndringsvärde
            End If
        End If
    End Sub
    ''' <summary>
    ''' Str gives non-negative numbers a leading space, which IsNumeric still accepts. Each
    ''' assignment fires the matching TextChanged handler, which parses the text back into TempLast.
    ''' </summary>
    Public Sub PopulateLastAutoSetValues()
        'Skriver in värden från nuvarande last i textboxarna

        MinTidTextBox.Text = Str(TempLast.Minimitid)
        MaxTidTextBox.Text = Str(TempLast.Maximitid)
        MinÄndringTextbox.Text = Str(TempLast.Minimiändring)
        MaxÄndringTextbox.Text = Str(TempLast.Maximiändring)
        FördelningTextbox.Text = Str(TempLast.Fördelning)
        UpdateRateTextbox.Text = Str(TempLast.UpdateRate)
        AutoOffsetTextBox.Text = Str(TempLast.AutoOffset)

    End Sub


    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        ' Nothing is written to LastInfo, so all edits in TempLast are dropped.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' An inverted pair restores both times from the live load, not just one. For example, min
        ' 10 and max 5 both revert, and a beep is sounded; the other fields are still committed.
        If TempLast.Maximitid < TempLast.Minimitid Then
            TempLast.Minimitid = LastInfo.Last(LastNr).Minimitid
            TempLast.Maximitid = LastInfo.Last(LastNr).Maximitid
            Beep()

        End If

        ' Same rule for the change size: both limits revert together when max is below min.
        If TempLast.Maximiändring < TempLast.Minimiändring Then
            TempLast.Maximiändring = LastInfo.Last(LastNr).Maximiändring
            TempLast.Minimiändring = LastInfo.Last(LastNr).Minimiändring
            Beep()

        End If

        ' Cloning again gives LastInfo an object separate from TempLast.
        LastInfo.Last(LastNr) = BasicMethod.CloneViaSerialization(TempLast)
        If IsNothing(LastInfo.Last(LastNr).LastLabel) Then
            LastInfo.Last(LastNr).LastLabel = TempLastLabel
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub MinTidTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinTidTextBox.TextChanged
        Dim NewTidsvärde As Integer
        If IsNumeric(MinTidTextBox.Text) AndAlso Math.Abs(Math.Round(CDbl(MinTidTextBox.Text))) <= Integer.MaxValue Then
            ' CInt rounds to the nearest integer, with halves going to the even one, so "2.5"
            ' stores 2 and "0.4" gives 0, which the test below rejects.
            NewTidsvärde = CInt(MinTidTextBox.Text)
            If NewTidsvärde > 0 Then
                TempLast.Minimitid = NewTidsvärde
            End If
        End If
    End Sub

    Private Sub MaxTidTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxTidTextBox.TextChanged
        Dim NewTidsvärde As Integer
        If IsNumeric(MaxTidTextBox.Text) AndAlso Math.Abs(Math.Round(CDbl(MaxTidTextBox.Text))) <= Integer.MaxValue Then
            ' Same rules as the minimum time: whole seconds, greater than zero.
            NewTidsvärde = CInt(MaxTidTextBox.Text)
            If NewTidsvärde > 0 Then
                TempLast.Maximitid = NewTidsvärde
            End If
        End If
    End Sub

    Private Sub MaxÄndringTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxÄndringTextbox.TextChanged
        Dim NewÄndringsvärde As Single
        If IsNumeric(MaxÄndringTextbox.Text) Then
            ' Accepts zero and up; whether max is below min is checked only on OK.
            NewÄndringsvärde = CSng(MaxÄndringTextbox.Text)
            If NewÄndringsvärde >= 0 Then
                TempLast.Maximiändring = NewÄndringsvärde
            End If
        End If

    End Sub

    Private Sub FördelningTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FördelningTextbox.TextChanged
        Dim NewFördelningsvärde As Single
        If IsNumeric(FördelningTextbox.Text) Then
            NewFördelningsvärde = CSng(FördelningTextbox.Text)
            'Acceptera endast värden mellan 0 och 100
            If (NewFördelningsvärde >= 0) And (NewFördelningsvärde <= 100) Then
                TempLast.Fördelning = NewFördelningsvärde
            End If
        End If

    End Sub

    Private Sub UppdateringstidTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateRateTextbox.TextChanged
        Dim NewUppdateringstidsvärde As Integer

        If IsNumeric(UpdateRateTextbox.Text) AndAlso Math.Abs(Math.Round(CDbl(UpdateRateTextbox.Text))) <= Integer.MaxValue Then
            ' Whole updates per second only, rounded by CInt, and it must be above zero.
            NewUppdateringstidsvärde = CInt(UpdateRateTextbox.Text)
            If NewUppdateringstidsvärde > 0 Then
                TempLast.UpdateRate = NewUppdateringstidsvärde
            End If
        End If
    End Sub

    Private Sub AutoOffsetTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoOffsetTextBox.TextChanged
        Dim NewOffsetvärde As Single

        If IsNumeric(AutoOffsetTextBox.Text) Then
            ' Any numeric value is stored, including zero and negatives, since the offset is added
            ' to the load value.
            NewOffsetvärde = CSng(AutoOffsetTextBox.Text)
            TempLast.AutoOffset = NewOffsetvärde
        End If

    End Sub
End Class
