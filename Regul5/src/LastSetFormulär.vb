Public Class LastSetFormulär

    ''' <summary>
    ''' Index of the channel in LastInfo.Last and HuvudFormulär.LastTimer. The constructor sets it,
    ''' so it is ready before Load reads any channel data.
    ''' </summary>
    Public LastNr As Integer
    ''' <summary>
    ''' The value in raw units. The text box shows it as raw * Slope + Offset, and edits are
    ''' converted back before they are stored here.
    ''' </summary>
    Private LastVärdeRaw As Single
    ''' <summary>
    ''' These fields are working copies. They reach LastInfo only on OK or Apply, except Auto, which
    ''' the checkbox handler writes at once.
    ''' </summary>
    Private LastAuto As Boolean
    Private Decimals As Integer
    Private XPos As Integer
    Private YPos As Integer

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvbrytButton.Click
        ' Closes without saving the value, decimals or positions. An Auto change and its timer
        ' switch stay in effect, because the checkbox handler already applied them.
        Me.Close() : Me.Dispose()
    End Sub
    Private Sub LastSetFormulär_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Runs for every way the dialog closes, whether Cancel or OK. It undoes the LastOpen flag
        ' that Load sets, and forces the graph to be redrawn.
        BasicInfo.LastOpen = False
        Grafik.ForceUpdate = True 'Tvingar ny display av grafen
    End Sub


    Private Sub LastSetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Lastinställning " & "Last" & Str(LastNr)        'Setfönster
        ' The working fields must be loaded before PopulateLastSetValues, which reads LastAuto,
        ' LastVärdeRaw and Decimals.
        LastVärdeRaw = LastInfo.Last(LastNr).Värde             'Hämta värde
        LastAuto = LastInfo.Last(LastNr).Auto                  'Automode av eller på
        Decimals = LastInfo.Last(LastNr).Decimals                 'Decimals
        ' The label position in pixels for the current view BasicInfo.VBild. In demo mode the X/Y
        ' boxes are hidden, so these values pass through to OK unchanged.
        XPos = LastInfo.Last(LastNr).LastLabelArea.GetLastRutaLeftPosInPix(BasicInfo.VBild)
        YPos = LastInfo.Last(LastNr).LastLabelArea.GetLastRutaTopPosInPix(BasicInfo.VBild)

        'Fullversion Lastsetformulär
        If BasicInfo.PMode = ProgramModes.Configuration Then
            MoreButton.Visible = True       'Visa mer knappen
            XYLabel.Visible = True          'X och Y position
            XTextBox.Visible = True
            YTextBox.Visible = True

        Else            'DemoMode
            MoreButton.Visible = False      'Dölj mer knapp
            Label7.Visible = False          'Dölj decimaler
            AutoButton.Visible = True
            DecimalsTextBox.Visible = False 'Dölj decimaler
            AutoButton.Visible = False      'Dölj Autoknapp
            XYLabel.Visible = False
            XTextBox.Visible = False
            YTextBox.Visible = False
        End If

        ' Setting the controls here fires their handlers. Checking the box runs
        ' AutoCheckBox_checkedChanged, which enables the channel timer. Setting the value text
        ' re-parses the rounded text, so LastVärdeRaw may be rounded to the shown decimals.
        PopulateLastSetValues()         'Sätter värden i olika fält
        BasicInfo.LastOpen = True       'Låtsa att lastFormen är öppnad så att ruta blir gul
        SetFormPosAndSize()             'Placerar rätt och sätter rätt storlek på Lastsetfönstret
        ' The Integer is converted to text implicitly. The TextChanged handler then stores it back
        ' only if it passes the range check.
        XTextBox.Text = XPos
        YTextBox.Text = YPos

    End Sub
    Public Sub New(ByVal ThisLast As Integer)
        ' Detta anrop är nödvändigt.
        InitializeComponent()
        ' Lägg till valfri initialisering efter anropet InitializeComponent().
        LastNr = ThisLast
    End Sub
    Public Sub SetFormPosAndSize()
        ' Area values are percentages of the work area. For example, LeftProc 25 on a
        ' 1600-pixel-wide work area gives Left = 400.
        Me.Left = LastInfo.Last(LastNr).LastSetRutaArea.LeftProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100
        Me.Top = LastInfo.Last(LastNr).LastSetRutaArea.TopProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100
        Me.Width = LastInfo.Last(LastNr).LastSetRutaArea.WidthProc(BasicInfo.VBild) * BasicInfo.WorkArea.Width / 100
        Me.Height = LastInfo.Last(LastNr).LastSetRutaArea.HeightProc(BasicInfo.VBild) * BasicInfo.WorkArea.Height / 100
    End Sub
    Public Sub StorePosAndSize()
        ' The inverse of SetFormPosAndSize. For example, Left 400 on a 1600-pixel-wide work area
        ' stores 25.
        LastInfo.Last(LastNr).LastSetRutaArea.LeftProc(BasicInfo.VBild) = Me.Left / BasicInfo.WorkArea.Width * 100
        LastInfo.Last(LastNr).LastSetRutaArea.TopProc(BasicInfo.VBild) = Me.Top / BasicInfo.WorkArea.Height * 100
        LastInfo.Last(LastNr).LastSetRutaArea.WidthProc(BasicInfo.VBild) = Me.Width / BasicInfo.WorkArea.Width * 100
        LastInfo.Last(LastNr).LastSetRutaArea.HeightProc(BasicInfo.VBild) = Me.Height / BasicInfo.WorkArea.Height * 100
    End Sub


    Public Sub PopulateLastSetValues()
        If LastAuto Then                                                    'Handle the Auto Checkbox
            AutoCheckBox.Checked = True
            AutoButton.Enabled = True
        Else
            AutoCheckBox.Checked = False
            AutoButton.Enabled = False
        End If
        ' Example: raw 12.345, Slope 2, Offset 1 and 1 decimal gives "25.7". The TextChanged
        ' handler then sets raw to (25.7 - 1) / 2 = 12.35 if 25.7 lies within Min..Max.
        ' In percent mode the raw percent is shown, as on the load's label.
        If Reg.Procent Then
            LastTextBox.Text = FormatNumber(LastVärdeRaw, Decimals)
        Else
            LastTextBox.Text = FormatNumber(LastVärdeRaw * LastInfo.Last(LastNr).Slope + LastInfo.Last(LastNr).Offset, Decimals)       'Hantera last textbox värdet
        End If
        DecimalsTextBox.Text = CStr(Decimals)               'Hantera DecimalsTextBox värdet
    End Sub

    Private Sub LastTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastTextBox.TextChanged
        ' Non-numeric or out-of-range text is ignored, and the last accepted value stays in
        ' LastVärdeRaw.
        If IsNumeric(LastTextBox.Text) Then
            Dim NewReference As Single = CType(LastTextBox.Text, Single)    'Read LastTextbox as a Single type
            If Reg.Procent = False Then                                     'Check if we are in procentmode
                ' Min and Max are in scaled units, so the check is done before undoing Slope and
                ' Offset.
                If (NewReference >= LastInfo.Last(LastNr).Min And NewReference <= LastInfo.Last(LastNr).Max) Then
                    LastVärdeRaw = (NewReference - LastInfo.Last(LastNr).Offset) / LastInfo.Last(LastNr).Slope
                End If
            Else
                ' In percent mode the entry is stored as raw directly, with no Slope or Offset
                ' applied.
                If (NewReference >= 0 And NewReference <= 100) Then
                    LastVärdeRaw = NewReference
                End If
            End If
        End If
    End Sub

    Private Sub AutoCheckBox_checkedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoCheckBox.CheckedChanged
        If AutoCheckBox.Checked Then
            LastAuto = True
            AutoButton.Enabled = True
            ' The timer is switched as soon as the box changes, not when OK is pressed.
            HuvudFormulär.LastTimer(LastNr).Enabled = True
        Else
            LastAuto = False
            AutoButton.Enabled = False
            HuvudFormulär.LastTimer(LastNr).Enabled = False
        End If
        LastInfo.Last(LastNr).Auto = LastAuto
    End Sub

    ''' <summary>
    ''' Does the same saving as ApplyButton_Click and then closes the dialog.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        StorePosAndSize()
        LastInfo.Last(LastNr).LastLabel.Left = XPos
        LastInfo.Last(LastNr).LastLabel.Top = YPos
        ' The label is moved first, so the label area stores the new X/Y position.
        LastInfo.Last(LastNr).LastLabelArea.StoreLastrutaPosAndSize(BasicInfo.VBild)
        LastInfo.Last(LastNr).Auto = LastAuto                                    'Ställ in autovärdet
        LastInfo.Last(LastNr).Värde = LastVärdeRaw                               'Spara värdet
        ' Startvärde gets the same raw value as Värde.
        LastInfo.Last(LastNr).Startvärde = LastVärdeRaw
        LastInfo.Last(LastNr).Decimals = Decimals                               'Antal decimaler
        ' Only PMode 1 sets the timer here. In other modes only the checkbox handler switches it.
        If BasicInfo.PMode = ProgramModes.Driftläge Then
            HuvudFormulär.LastTimer(LastNr).Enabled = LastAuto                       'Ställ in autoldags
        End If
        ' Runs last, so the label is set up from the values just stored.
        LastInfo.Last(LastNr).SetLastLabelProperties(BasicInfo.VBild)
        Me.Close() : Me.Dispose()             'Stäng Form
    End Sub

    Private Sub MoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreButton.Click
        ' Opens modally for the same channel. This dialog's working fields are not reloaded
        ' afterwards.
        Dim LastSetMerForm As New LastSetMerFormulär(LastNr)
        LastSetMerForm.ShowDialog()
    End Sub

    Private Sub AutoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoButton.Click
        Dim LastAutoSetForm As New LastAutoSetFormulär(LastNr)
        LastAutoSetForm.ShowDialog()
    End Sub

    Private Sub DecimalsTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecimalsTextBox.TextChanged
        If IsNumeric(DecimalsTextBox.Text) AndAlso Math.Abs(Math.Round(CDbl(DecimalsTextBox.Text))) <= Integer.MaxValue Then
            Dim DecimalsTest As Integer = CType(DecimalsTextBox.Text, Integer)    'Read DecimalsTextBox as an Integer type
            ' Accepts only 0 to 5 decimals. Other numbers leave Decimals unchanged.
            If (DecimalsTest >= 0 And DecimalsTest <= 5) Then
                Decimals = DecimalsTest
            End If
        End If
    End Sub

    Private Sub XTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XTextBox.TextChanged
        If IsNumeric(XTextBox.Text) AndAlso Math.Abs(Math.Round(CDbl(XTextBox.Text))) <= Integer.MaxValue Then
            Dim XTest As Integer = CType(XTextBox.Text, Integer)    'Read XTextBox as an Integer type
            ' The bounds are strict. For example, 0 and 1 are rejected, and so is any value equal
            ' to or above the work-area width.
            If (XTest > 1 And XTest < BasicInfo.WorkArea.Width) Then
                XPos = XTest
            End If
        End If
    End Sub

    Private Sub YTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YTextBox.TextChanged
        If IsNumeric(YTextBox.Text) AndAlso Math.Abs(Math.Round(CDbl(YTextBox.Text))) <= Integer.MaxValue Then
            Dim YTest As Integer = CType(YTextBox.Text, Integer)    'Read YTextBox as an Integer type
            ' Uses the same strict bounds as X, but against the work-area height.
            If (YTest > 1 And YTest < BasicInfo.WorkArea.Height) Then
                YPos = YTest
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves everything exactly as OK does but keeps the dialog open, so further edits can be
    ''' applied again.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        StorePosAndSize()
        LastInfo.Last(LastNr).LastLabel.Left = XPos
        LastInfo.Last(LastNr).LastLabel.Top = YPos
        LastInfo.Last(LastNr).LastLabelArea.StoreLastrutaPosAndSize(BasicInfo.VBild)
        LastInfo.Last(LastNr).Auto = LastAuto                                    'Ställ in autovärdet
        LastInfo.Last(LastNr).Värde = LastVärdeRaw                               'Spara värdet
        LastInfo.Last(LastNr).Startvärde = LastVärdeRaw
        LastInfo.Last(LastNr).Decimals = Decimals                               'Antal decimaler
        If BasicInfo.PMode = ProgramModes.Driftläge Then
            HuvudFormulär.LastTimer(LastNr).Enabled = LastAuto                       'Ställ in autoldags
        End If
        LastInfo.Last(LastNr).SetLastLabelProperties(BasicInfo.VBild)
    End Sub


End Class
