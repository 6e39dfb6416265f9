''' <summary>
''' Edits one shared load entry through a private serialized copy, so nothing reaches LastInfo.Last
''' until OK is pressed. Load makes the copy and fills the controls from it, each control's event
''' handler writes the user's change back into the copy, and the font and colour handlers refill the
''' controls so their previews follow. OK copies the edited values into the shared entry and
''' refreshes its on-screen label. Cancel only disposes the form, so the copy is dropped. Font,
''' frame and transparency are indexed by BasicInfo.VBild, so only that entry of each changes.
''' </summary>
Public Class LastSetMerFormulär

    ''' <summary>
    ''' Index into LastInfo.Last, fixed by the constructor before Load runs.
    ''' </summary>
    Private LastNr As Integer
    Private TempLast As ClassLaster
    Private TempLabel As System.Windows.Forms.Label
    Private Const StartHeight As Integer = 384
    Private Const StartWidth As Integer = 380

    Private Sub LastSetMerFormulär_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Work on a serialized clone so that edits stay private until OK; the live label is held
        ' separately below.
        TempLast = BasicMethod.CloneViaSerialization(LastInfo.Last(LastNr))
        TempLabel = LastInfo.Last(LastNr).LastLabel
        PopulateLastSettings()
    End Sub

    Public Sub New(ByVal ThisLast As Integer)
        InitializeComponent()
        LastNr = ThisLast
    End Sub

    Private Sub AvbrytButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The label is captured before the entry is replaced by a fresh clone and then put back,
        ' so the clone is drawn through the label already on screen.
        TempLabel = LastInfo.Last(LastNr).LastLabel
        Dim OldLast As ClassLaster = LastInfo.Last(LastNr)
        LastInfo.Last(LastNr) = BasicMethod.CloneViaSerialization(TempLast)
        LastInfo.Last(LastNr).LastLabel = TempLabel
        LastInfo.Last(LastNr).Font_(BasicInfo.VBild) = TempLast.Font_(BasicInfo.VBild)
        LastInfo.Last(LastNr).TextColor = TempLast.TextColor
        LastInfo.Last(LastNr).BgColor = TempLast.BgColor
        LastInfo.Last(LastNr).Ram(BasicInfo.VBild) = TempLast.Ram(BasicInfo.VBild)
        LastInfo.Last(LastNr).Trans(BasicInfo.VBild) = TempLast.Trans(BasicInfo.VBild)
        ' The unit is trimmed and given one leading space, so "kW " and " kW" both become " kW".
        LastInfo.Last(LastNr).Enhet = " " & Trim(TempLast.Enhet)
        ' The comparison is strict, so Max 100 with Min 0 passes, but Max 5 with Min 5 shows the
        ' warning; the dialog closes in either case.
        If TempLast.Max > TempLast.Min Then
            LastInfo.Last(LastNr).Max = TempLast.Max
            LastInfo.Last(LastNr).Min = TempLast.Min
        Else
            LastInfo.Last(LastNr).Max = OldLast.Max
            LastInfo.Last(LastNr).Min = OldLast.Min
            MsgBox("Maxvärdet måste vara större än minvärdet !")
        End If
        ' Pushes the new values onto the shared label for the current VBild.
        LastInfo.Last(LastNr).SetLastLabelProperties(BasicInfo.VBild)
        Me.Close() : Me.Dispose()
    End Sub

    Public Sub PopulateLastSettings()
        ' Str puts a leading space before a non-negative number, so load 3 gives the title "Last 3
        ' Extra inställningar".
        Me.Text = "Last" & Str(LastNr) & " Extra inställningar"
        FontTextLabel.Font = TempLast.Font_(BasicInfo.VBild)
        FontTextLabel.Text = BasicMethod.CreateFontInfo(TempLast.Font_(BasicInfo.VBild))
        LastTextColorLabel.BackColor = TempLast.TextColor
        FontTextLabel.ForeColor = TempLast.TextColor
        LastBGColorLabel.BackColor = TempLast.BgColor
        FontTextLabel.BackColor = TempLast.BgColor
        ' Setting Checked fires the CheckedChanged handlers, which write the same value back into
        ' TempLast.
        If TempLast.Ram(BasicInfo.VBild) Then
            LastRamCheckBox.Checked = True
        Else
            LastRamCheckBox.Checked = False
        End If
        If TempLast.Trans(BasicInfo.VBild) Then
            LastTransparentCheckBox.Checked = True
        Else
            LastTransparentCheckBox.Checked = False
        End If
        LastEnhetTextBox.Text = TempLast.Enhet
        ' Filling these boxes fires their TextChanged handlers, which store the parsed values back
        ' into TempLast.
        MaxLastTextBox.Text = Str(TempLast.Max)
        MinLastTextBox.Text = Str(TempLast.Min)
        CommentTextBox.Text = TempLast.Comment
    End Sub

    Private Sub FontTextLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FontTextLabel.Click
        ' The dialog always opens at Arial 10 in world units, not at the load's current font.
        Dim TempFont As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.World)
        Dim UserPressesCancel As Boolean

        UserPressesCancel = False
        FontDialog1.ShowEffects = False
        FontDialog1.AllowScriptChange = False
        FontDialog1.ScriptsOnly = False
        FontDialog1.Font = TempFont
        If FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            TempLast.Font_(BasicInfo.VBild) = FontDialog1.Font
        Else
            UserPressesCancel = True
        End If
        ' On Cancel the copy and the preview stay unchanged.
        If UserPressesCancel = True Then Exit Sub
        PopulateLastSettings()
    End Sub

    Private Sub LastTextColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastTextColorLabel.Click
        ' The dialog opens at the current colour, and only OK changes the copy and refreshes the
        ' swatches and the font preview.
        ColorDialog1.Color = TempLast.TextColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempLast.TextColor = ColorDialog1.Color
            PopulateLastSettings()
        End If
    End Sub

    Private Sub LastBGColorLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastBGColorLabel.Click
        ColorDialog1.Color = TempLast.BgColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TempLast.BgColor = ColorDialog1.Color
            PopulateLastSettings()
        End If
    End Sub

    Private Sub LastRamCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastRamCheckBox.CheckedChanged
        If LastRamCheckBox.Checked Then
            TempLast.Ram(BasicInfo.VBild) = True
        Else
            TempLast.Ram(BasicInfo.VBild) = False
        End If
    End Sub

    Private Sub LastTransparentCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastTransparentCheckBox.CheckedChanged
        If LastTransparentCheckBox.Checked Then
            TempLast.Trans(BasicInfo.VBild) = True
        Else
            TempLast.Trans(BasicInfo.VBild) = False
        End If
    End Sub

    Private Sub MaxLastTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaxLastTextBox.TextChanged
        ' Text that is not numeric, such as an empty box or a lone "-", is ignored, so TempLast
        ' keeps the last numeric value typed.
        If IsNumeric(MaxLastTextBox.Text) Then
            TempLast.Max = CSng(MaxLastTextBox.Text)
        End If
    End Sub

    Private Sub MinLastTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinLastTextBox.TextChanged
        If IsNumeric(MinLastTextBox.Text) Then
            TempLast.Min = CSng(MinLastTextBox.Text)
        End If
    End Sub

    Private Sub LastEnhetTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastEnhetTextBox.TextChanged
        TempLast.Enhet = LastEnhetTextBox.Text
    End Sub


    Private Sub CommentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommentTextBox.TextChanged
        TempLast.Comment = CommentTextBox.Text
    End Sub

End Class
