Imports System.IO
''' <summary>
''' Dialog that edits a working copy of the page settings and copies it back over BildEgenskaper
''' only when OK is pressed; closing any other way leaves the live settings untouched.
''' </summary>
Public Class BildEgenskaperFormulär

    ''' <summary>
    ''' Per-page control arrays, filled by PopulateForm for indexes 1 to 14; element 0 is never
    ''' assigned.
    ''' </summary>
    Private BildNrLabel() As Label
    Private ÖverskriftTextBox() As TextBox
    Private BGFärgLabel() As Label
    Private BGPictureLabel() As Label
    Private UpDateRateText() As TextBox
    Private BGBildUsedCheckBox() As CheckBox
    Private Offset_X_TextBox() As TextBox
    Private Offset_Y_TextBox() As TextBox
    ''' <summary>
    ''' Working copy covering pages 1 to 20; index 0 stays Nothing, and pages 15 to 20 have no
    ''' controls, so they are copied back exactly as they were cloned.
    ''' </summary>
    Private TempBildegenskaper() As ClassBildEgenskaper

    ''' <summary>
    ''' Left edges of the grid columns, taken from the header labels by CalcPositions.
    ''' </summary>
    Private Col0 As Integer
    Private Col1 As Integer
    Private Col2 As Integer
    Private Col3 As Integer
    Private Col4 As Integer
    Private col5 As Integer
    Private col6 As Integer
    Private col7 As Integer
    Private col8 As Integer

    ''' <summary>
    ''' Fixed column widths in pixels, set by CalcPositions.
    ''' </summary>
    Private Col0W As Integer
    Private Col1W As Integer
    Private Col2W As Integer
    Private Col3W As Integer
    Private Col4W As Integer
    Private col5W As Integer
    Private col6w As Integer
    Private col7w As Integer
    Private col8w As Integer

    ''' <summary>
    ''' Row positions derived from the form height by CalcPositions; PopulateForm places rows from
    ''' Label_1 instead.
    ''' </summary>
    Private Row0 As Integer
    Private Row1 As Integer
    Private Row2 As Integer
    Private Row3 As Integer
    Private Row4 As Integer
    Private Row5 As Integer
    Private Row6 As Integer
    Private Row7 As Integer
    Private Row8 As Integer
    Private Row9 As Integer
    Private Row10 As Integer
    Private Row11 As Integer
    Private Row12 As Integer
    Private Row13 As Integer
    Private Row14 As Integer

    Public Sub BildEgenskaperForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer

        ' Clones every page so edits in the dialog do not reach BildEgenskaper until
        ' OKButton_Click copies them back.
        ReDim TempBildegenskaper(ClassBasicInfo.AntalBilder)
        For I = 1 To ClassBasicInfo.AntalBilder
            TempBildegenskaper(I) = New ClassBildEgenskaper(I)
            TempBildegenskaper(I) = BasicMethod.CloneViaSerialization(BildEgenskaper(I))
        Next
        ' Must run after the working copy exists, because PopulateForm reads TempBildegenskaper to
        ' fill the controls.
        PopulateForm()

    End Sub

    Private Sub BGFärgLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim BildNr As Integer
        Dim Bakgrundsfärg As Color
        Dim LabelObject As Label

        LabelObject = CType(sender, Label)
        ' Tag holds the page number that PopulateForm stored, so one handler serves all 14 colour
        ' labels.
        BildNr = CInt(LabelObject.Tag)

        ' A cancelled colour dialog leaves both the swatch and the working copy unchanged.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Bakgrundsfärg = ColorDialog1.Color
            BGFärgLabel(BildNr).BackColor = Bakgrundsfärg
            TempBildegenskaper(BildNr).BGColor = Bakgrundsfärg
        End If
    End Sub

    Private Sub BGPictureLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim BildNr As Integer

        Dim BG_Bild As String
        Dim LabelObject As Label

        LabelObject = CType(sender, Label)
        BildNr = CInt(LabelObject.Tag)

        OpenFileDialog1.InitialDirectory = BasicInfo.ProgramDatafolder + BasicInfo.ImageSubDirectory

        OpenFileDialog1.Filter = "Bildfiler (*.bmp, *.jpg,*.png)|*.bmp;*.jpg;*.png|Alla Filer (*.*)|*.*"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then


            BG_Bild = OpenFileDialog1.FileName
            Me.BGPictureLabel(BildNr).Text = Path.GetFileName(BG_Bild)
            ' The working copy gets the full path, while the label shows only the file name and
            ' the tooltip keeps the path set at load time.
            Me.TempBildegenskaper(BildNr).BGBild = BG_Bild

        End If
    End Sub

    Private Sub BGBildUsedCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim I As Integer

        Dim Checkbox As CheckBox = CType(sender, CheckBox)

        ' Tag is the page number set in PopulateForm.
        I = CInt(Checkbox.Tag)

        ' The handler is attached only after Checked is set in PopulateForm, so it runs on user
        ' clicks and not while the form is being built.
        TempBildegenskaper(I).BGBildUsed = Checkbox.Checked
        If TempBildegenskaper(I).BGBildUsed Then
            Me.BGPictureLabel(I).Enabled = True
            ' The file name comes from the working copy, so an image picked earlier in this
            ' session is shown here.
            Me.BGPictureLabel(I).Text = Path.GetFileName(TempBildegenskaper(I).BGBild)
        Else
            Me.BGPictureLabel(I).Text = "---------------"
            Me.BGPictureLabel(I).Enabled = False
        End If

    End Sub

    Private Sub CalcPositions()
        Dim CellWidth As Single
        Dim CellHeight As Single

        ' The form is split into a 17 by 32 grid; only the first column and first row use these
        ' cell sizes directly.
        CellHeight = CSng(Me.Height / 32)
        CellWidth = CSng(Me.Width / 17)

        Col1W = 50
        Col2W = 135
        Col3W = 40
        Col4W = 200
        col5W = 25
        col6w = 75
        col7w = 75
        col8w = 50

        Col0 = CInt(CellWidth)
        ' Columns follow the header labels, so moving a header in the designer moves its whole
        ' column; Col3 is nudged 5 pixels right.
        Col1 = Me.Label_1.Left
        Col2 = Me.Label_2.Left
        Col3 = Me.Label_3.Left + 5
        Col4 = Me.Label_4.Left
        col5 = Me.Label_5.Left
        col6 = Me.Label_6.Left
        col7 = Me.Label_7.Left
        col8 = Me.Label_8.Left

        Row0 = CInt(CellHeight)
        Row1 = CInt(Me.Height * 0.05 + CellHeight)
        Row2 = CInt(Me.Height * 0.1 + CellHeight)
        Row3 = CInt(Me.Height * 0.15 + CellHeight)
        Row4 = CInt(Me.Height * 0.2 + CellHeight)
        Row5 = CInt(Me.Height * 0.25 + CellHeight)
        Row6 = CInt(Me.Height * 0.3 + CellHeight)
        Row7 = CInt(Me.Height * 0.35 + CellHeight)
        Row8 = CInt(Me.Height * 0.4 + CellHeight)
        Row9 = CInt(Me.Height * 0.45 + CellHeight)
        Row10 = CInt(Me.Height * 0.5 + CellHeight)
        Row11 = CInt(Me.Height * 0.55 + CellHeight)
        Row12 = CInt(Me.Height * 0.6 + CellHeight)
        Row13 = CInt(Me.Height * 0.65 + CellHeight)
        Row14 = CInt(Me.Height * 0.7 + CellHeight)
    End Sub

    Public Sub PopulateForm()
        Dim I As Integer
        Label1.Text = CStr(35)
        Label_3.Text = "Bakgrunds" + vbNewLine + "färg"
        Label_5.Text = "Använd" + vbNewLine + "Bild"
        Label_6.Text = "Offset X" + vbNewLine + "Pixels"
        Label_7.Text = "Offset Y" + vbNewLine + "Pixels"
        Label_8.Text = "Uppdatering" + vbNewLine + "ggr/S"
        Dim Labelfont As New Font("Sans Serif", 10, FontStyle.Regular)
        Dim BildPictureBoxHeight As Integer

        BildPictureBoxHeight = 18
        ' Column positions must exist before any control below is placed.
        CalcPositions()

        ReDim BildNrLabel(14)

        For I = 1 To 14
            BildNrLabel(I) = New Label
            BildNrLabel(I).TextAlign = ContentAlignment.MiddleCenter
            BildNrLabel(I).Text = Str(I)
            ' Rows are spaced 20 pixels apart below the header; with Label_1 at top 20 and height
            ' 28, row 1 sits at 62 and row 14 at 322.
            BildNrLabel(I).Top = Label_1.Bottom + 20 * I - 6
            BildNrLabel(I).Left = Col1
            BildNrLabel(I).Width = Col1W
            BildNrLabel(I).Font = Labelfont
            BildNrLabel(I).BorderStyle = BorderStyle.FixedSingle
            BildNrLabel(I).AutoSize = False
            Me.Controls.Add(BildNrLabel(I))
        Next

        ReDim ÖverskriftTextBox(14)

        For I = 1 To 14
            ÖverskriftTextBox(I) = New TextBox
            ÖverskriftTextBox(I).Text = TempBildegenskaper(I).ÖverskriftText
            ÖverskriftTextBox(I).TextAlign = HorizontalAlignment.Center
            ÖverskriftTextBox(I).Top = BildNrLabel(I).Top
            ÖverskriftTextBox(I).Left = Col2
            ÖverskriftTextBox(I).Width = Col2W
            ÖverskriftTextBox(I).Font = Labelfont
            ÖverskriftTextBox(I).BorderStyle = BorderStyle.FixedSingle
            ÖverskriftTextBox(I).AutoSize = False
            ÖverskriftTextBox(I).Height = BildNrLabel(I).Height
            Me.Controls.Add(ÖverskriftTextBox(I))
        Next


        ReDim BGFärgLabel(14)

        For I = 1 To 14
            BGFärgLabel(I) = New Label
            BGFärgLabel(I).Top = BildNrLabel(I).Top
            ' With the designer layout this puts the colour swatch at 233 + 15 = 248.
            BGFärgLabel(I).Left = Col3 + 15
            BGFärgLabel(I).Width = Col3W
            BGFärgLabel(I).BorderStyle = BorderStyle.FixedSingle
            BGFärgLabel(I).AutoSize = False
            BGFärgLabel(I).BackColor = TempBildegenskaper(I).BGColor
            BGFärgLabel(I).Tag = I
            Me.Controls.Add(BGFärgLabel(I))
            ' Each swatch is clickable and opens the colour picker through BGFärgLabel_Click.
            AddHandler BGFärgLabel(I).Click, AddressOf BGFärgLabel_Click
        Next

        ReDim BGPictureLabel(14)

        For I = 1 To 14
            BGPictureLabel(I) = New Label
            BGPictureLabel(I).TextAlign = ContentAlignment.MiddleLeft
            BGPictureLabel(I).Top = BildNrLabel(I).Top
            BGPictureLabel(I).Left = Col4 - 10
            BGPictureLabel(I).Width = Col4W
            BGPictureLabel(I).BorderStyle = BorderStyle.FixedSingle
            BGPictureLabel(I).AutoSize = False
            ' A page without a background image shows dashes and a disabled label, which also
            ' blocks clicking it to choose a file.
            If TempBildegenskaper(I).BGBildUsed Then
                BGPictureLabel(I).Enabled = True
                BGPictureLabel(I).Text = Path.GetFileName(BildEgenskaper(I).BGBild)
            Else
                BGPictureLabel(I).Text = "---------------"
                BGPictureLabel(I).Enabled = False
            End If
            BGPictureLabel(I).Tag = I
            Me.Controls.Add(BGPictureLabel(I))
            AddHandler BGPictureLabel(I).Click, AddressOf BGPictureLabel_Click
            ToolTip1.SetToolTip(BGPictureLabel(I), TempBildegenskaper(I).BGBild)
        Next

        ReDim BGBildUsedCheckBox(14)

        For I = 1 To 14
            BGBildUsedCheckBox(I) = New CheckBox
            BGBildUsedCheckBox(I).Top = BildNrLabel(I).Top
            BGBildUsedCheckBox(I).Left = col5 + 25
            BGBildUsedCheckBox(I).Width = col5W
            BGBildUsedCheckBox(I).Text = ""
            BGBildUsedCheckBox(I).Checked = TempBildegenskaper(I).BGBildUsed
            BGBildUsedCheckBox(I).Tag = I
            Me.Controls.Add(BGBildUsedCheckBox(I))
            AddHandler BGBildUsedCheckBox(I).CheckedChanged, AddressOf BGBildUsedCheckBox_CheckedChanged
        Next

        ReDim UpDateRateText(14)

        For I = 1 To 14
            UpDateRateText(I) = New TextBox
            ' The update-rate column sits on col8, which shares its left edge with the hidden
            ' offset-X header, so these boxes start at 620.
            UpDateRateText(I).Left = col8 + 10
            UpDateRateText(I).TextAlign = HorizontalAlignment.Center
            UpDateRateText(I).Top = BildNrLabel(I).Top
            UpDateRateText(I).Width = col8w
            UpDateRateText(I).BorderStyle = BorderStyle.FixedSingle
            UpDateRateText(I).AutoSize = False
            ' Initial value comes from the live settings; on OK it only changes if the text passes
            ' the checks in OKButton_Click.
            UpDateRateText(I).Text = CStr(BildEgenskaper(I).UpdateRate)
            UpDateRateText(I).Tag = I
            Me.Controls.Add(UpDateRateText(I))
        Next


    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim I As Integer
        Dim TempValue As Single

        For I = 1 To 14
            ' Headings are copied from the text boxes here rather than on each keystroke.
            TempBildegenskaper(I).ÖverskriftText = ÖverskriftTextBox(I).Text

            If TempBildegenskaper(I).BGBildUsed Then
                ' The label holds only a file name or dashes, so this stores the name without its
                ' folder; pages with the image turned off keep their existing BGBild.
                TempBildegenskaper(I).BGBild = BGPictureLabel(I).Text
            End If


            ' Non-numeric text, and values at or below 0 or at or above 50, leave the previous
            ' rate in place.
            If IsNumeric(UpDateRateText(I).Text) Then
                TempValue = Math.Round(CSng(UpDateRateText(I).Text))
                If TempValue > 0 And TempValue < 50 Then
                    ' Math.Round rounds half to even, so 2.5 becomes 2, 49.6 becomes 50 and 0.3
                    ' becomes 0; the range check applies to the rounded value.
                    TempBildegenskaper(I).UpdateRate = CInt(TempValue)
                End If
            End If

        Next


        For I = 1 To ClassBasicInfo.AntalBilder
            ' All 20 pages are cloned back, so the live settings never share objects with the
            ' working copy.
            BildEgenskaper(I) = BasicMethod.CloneViaSerialization(TempBildegenskaper(I))
        Next

        ' The main window title shows the heading of the page given by BasicInfo.VBild, taken from
        ' the settings just committed.
        HuvudFormulär.Text = BildEgenskaper(BasicInfo.VBild).ÖverskriftText

        UpdatePageMenuToolstrip()
        Me.Close()
        Me.Dispose()
        ' Runs after the dialog is disposed and reads the committed settings, so the new
        ' background takes effect at once.
        HuvudFormulär.LoadBackGroundImage()

    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Closes without copying TempBildegenskaper back, discarding every edit made in the
        ' dialog.
        Me.Close()
        Me.Dispose()
    End Sub

End Class
