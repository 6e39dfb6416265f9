Option Explicit On
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO
Imports System.Timers
Imports System.Threading.Timer
Imports System.Math

Imports System.Drawing.Printing
Imports System.Runtime.InteropServices


Partial Public Class GrafikListaFormulär
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Builds a chooser dialog in code with one radio button per object type plus a cancel button,
    ''' and shows it modally. It then reads back the choice and opens the matching editor form for a
    ''' new object on the current page. The choice comes back through the dialog's Name property:
    ''' every handler writes a fixed lowercase key into Name and closes the dialog.
    ''' </summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim GrafikTypBtn As Button          ' Används för att skapa en ny dynamisk form-button
        Dim RotameterRadioButton As RadioButton
        Dim FärgRutaRadioButton As RadioButton
        Dim BinRutaRadioButton As RadioButton
        Dim ManometerRadioButton As RadioButton
        Dim LinjeRadioButton As RadioButton
        Dim StapelRadioButton As RadioButton
        Dim SprayRadioButton As RadioButton
        Dim scrollBarRadioButton As RadioButton
        Dim värdeRadioButton As RadioButton
        Dim becRadioButton As RadioButton
        Dim orcRadioButton As RadioButton
        Dim animeringRadioButton As RadioButton
        Dim soundRadioButton As RadioButton
        Dim bildvisningRadioButton As RadioButton
        Dim bildVinkelRadioButton As RadioButton

        ' Create a form based version of a message box.
        SelectGrafikTypForm = New Form
        SelectGrafikTypForm.Text = "Välj vilken typ av grafikobjekt du vill skapa"
        ' Without a control box, the intended ways out are a radio button or the cancel button,
        ' and each of them sets Name before closing.
        SelectGrafikTypForm.ControlBox = False
        ' Subscribe to the Click
        ' event of each radio button.

        Dim SelectGrafikTypForm_ToolTip As New ToolTip(components)
        värdeRadioButton = New RadioButton
        ' The Click handler, not CheckedChanged, makes the choice. A single click both records the
        ' key and closes the dialog.
        AddHandler värdeRadioButton.Click, AddressOf Me.HandleDynamicVärdeRadioButtonClicked
        ' Every button repeats this subscription, so Load calls HandleDynamicFormLoad once per
        ' subscription, thirteen times in all. Each call only sets TopMost to True.
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(värdeRadioButton, "Visning av analogt eller binärt värde")
        värdeRadioButton.Text = "Värdesvisning"
        SelectGrafikTypForm.Controls.Add(värdeRadioButton)
        värdeRadioButton.Left = 15
        värdeRadioButton.Top = 5
        StapelRadioButton = New RadioButton
        AddHandler StapelRadioButton.Click, AddressOf Me.HandleDynamicStapelRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(StapelRadioButton, "Stapelvisning av analogt värde")
        StapelRadioButton.Text = "stapel"
        SelectGrafikTypForm.Controls.Add(StapelRadioButton)
        ' Position new button just below the previous one.
        StapelRadioButton.Left = 15
        ' Each button is stacked 5 pixels below the bottom of the one before it. For example, if a
        ' button is 24 pixels tall, the first spans 5 to 29, and the second starts at 34 and spans
        ' 34 to 58.
        StapelRadioButton.Top = värdeRadioButton.Bottom + 5
        SprayRadioButton = New RadioButton
        AddHandler SprayRadioButton.Click, AddressOf Me.HandleDynamicSprayRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(SprayRadioButton, "Visning av 'spray'. Styrs av analogt värde")
        SprayRadioButton.Text = "Spray"
        SelectGrafikTypForm.Controls.Add(SprayRadioButton)
        ' Position new button just below the previous one.
        SprayRadioButton.Left = 15
        SprayRadioButton.Top = StapelRadioButton.Bottom + 5
        LinjeRadioButton = New RadioButton
        AddHandler LinjeRadioButton.Click, AddressOf Me.HandleDynamicLinjeRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(LinjeRadioButton, "Rörlig linje för visning av analogt värde")
        LinjeRadioButton.Text = "linje"
        SelectGrafikTypForm.Controls.Add(LinjeRadioButton)
        ' Position new button just below the previous one.
        LinjeRadioButton.Left = 15
        LinjeRadioButton.Top = SprayRadioButton.Bottom + 5
        RotameterRadioButton = New RadioButton
        AddHandler RotameterRadioButton.Click, AddressOf Me.HandleDynamicRotameterRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(RotameterRadioButton, "Rotameter för visning av analogt värde. Bakgrundsbild valbar")
        RotameterRadioButton.Text = "Rotameter"
        SelectGrafikTypForm.Controls.Add(RotameterRadioButton)
        ' Position new button just below the previous one.
        RotameterRadioButton.Left = 15
        RotameterRadioButton.Top = LinjeRadioButton.Bottom + 5
        BinRutaRadioButton = New RadioButton
        AddHandler BinRutaRadioButton.Click, AddressOf Me.HandleDynamicBinRutaRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(BinRutaRadioButton, "Ruta som kan visa två olika färger. Styrs av B(..)-signal")
        BinRutaRadioButton.Text = "BinRuta"
        SelectGrafikTypForm.Controls.Add(BinRutaRadioButton)
        ' Position new button just below the previous one.
        BinRutaRadioButton.Left = 15
        BinRutaRadioButton.Top = RotameterRadioButton.Bottom + 5
        ManometerRadioButton = New RadioButton
        AddHandler ManometerRadioButton.Click, AddressOf Me.HandleDynamicManometerRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(ManometerRadioButton, "Manometerskala för visning av analogt värde")
        ManometerRadioButton.Text = "Manometer"
        SelectGrafikTypForm.Controls.Add(ManometerRadioButton)
        ' Position new button just below the previous one.
        ManometerRadioButton.Left = 15
        ManometerRadioButton.Top = BinRutaRadioButton.Bottom + 5
        FärgRutaRadioButton = New RadioButton
        AddHandler FärgRutaRadioButton.Click, AddressOf Me.HandleDynamicFärgRutaRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(FärgRutaRadioButton, "Ruta som kan visa flera olika färger, styrs av analogt värde eller tid. Färgerna 'glider' steglöst över från en färg till nästa.")
        FärgRutaRadioButton.Text = "Färgruta"
        SelectGrafikTypForm.Controls.Add(FärgRutaRadioButton)
        ' Position new button just below the previous one.
        FärgRutaRadioButton.Left = 15
        FärgRutaRadioButton.Top = ManometerRadioButton.Bottom + 5
        scrollBarRadioButton = New RadioButton
        AddHandler scrollBarRadioButton.Click, AddressOf Me.HandleDynamicScrollBarRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(scrollBarRadioButton, "Rullningslist 'scrollbar' för styrning eller visning av analogt värde")
        scrollBarRadioButton.Text = "RullningsList"
        SelectGrafikTypForm.Controls.Add(scrollBarRadioButton)
        ' Position new button just below the previous one.
        scrollBarRadioButton.Left = 15
        scrollBarRadioButton.Top = FärgRutaRadioButton.Bottom + 5
        animeringRadioButton = New RadioButton
        AddHandler animeringRadioButton.Click, AddressOf Me.HandleDynamicAnimateRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(animeringRadioButton, "Visning av animerad GIF- eller PNG-bild. Styrs av binär signal")
        animeringRadioButton.Text = "Animering"
        SelectGrafikTypForm.Controls.Add(animeringRadioButton)
        ' Position new button just below the previous one.
        animeringRadioButton.Left = 15
        animeringRadioButton.Top = scrollBarRadioButton.Bottom + 5
        soundRadioButton = New RadioButton
        AddHandler soundRadioButton.Click, AddressOf Me.HandleDynamicSoundRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(soundRadioButton, "Uppspelning av ljudfil. Styrs av binärt värde. Volym styrs av analogt värde")
        soundRadioButton.Text = "Ljudeffekt"
        SelectGrafikTypForm.Controls.Add(soundRadioButton)
        ' Position new button just below the previous one.
        soundRadioButton.Left = 15
        soundRadioButton.Top = animeringRadioButton.Bottom + 5
        'bildvisning
        bildvisningRadioButton = New RadioButton
        AddHandler bildvisningRadioButton.Click, AddressOf Me.HandleDynamicBildVisningRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(bildvisningRadioButton, "Ruta med visning av olika bilder. Bildval styrs av analogt värde")
        bildvisningRadioButton.Text = "BildVisning"
        SelectGrafikTypForm.Controls.Add(bildvisningRadioButton)
        ' Position new button just below the previous one.
        bildvisningRadioButton.Left = 15
        bildvisningRadioButton.Top = soundRadioButton.Bottom + 5

        'BildVinkel
        bildVinkelRadioButton = New RadioButton
        AddHandler bildVinkelRadioButton.Click, AddressOf Me.HandleDynamicBildVinkelRadioButtonClicked
        AddHandler SelectGrafikTypForm.Load, AddressOf Me.HandleDynamicFormLoad
        SelectGrafikTypForm_ToolTip.SetToolTip(bildVinkelRadioButton, "Ruta med visning av en bild. Bilden kan vridas. Vinkeln styrs av ett analogt värde. Vinkel i grader eller procent.")
        bildVinkelRadioButton.Text = "BildVinkel"
        SelectGrafikTypForm.Controls.Add(bildVinkelRadioButton)
        ' Position new button just below the previous one.
        bildVinkelRadioButton.Left = 15
        bildVinkelRadioButton.Top = bildvisningRadioButton.Bottom + 5

        ' *************************************************************
        GrafikTypBtn = New Button
        ' This handler writes "avbryt", which matches no Case in the Select below, so choosing
        ' cancel creates nothing.
        AddHandler GrafikTypBtn.Click, AddressOf Me.HandleDynamicCancelButtonClicked
        GrafikTypBtn.Text = "Avbryt"
        SelectGrafikTypForm.Controls.Add(GrafikTypBtn)
        ' Position new button just below the last radio button.
        GrafikTypBtn.Left = värdeRadioButton.Left
        GrafikTypBtn.Top = bildVinkelRadioButton.Bottom + 5
        ' Fit dialog size appropriately and show
        ' it modally to the user.
        SelectGrafikTypForm.Height = GrafikTypBtn.Bottom + 50
        ' The dialog disposes itself as it closes, inside its modal loop, as the property dialogs
        ' do (Close, then Dispose). Mono ends a nested modal loop by clearing HuvudFormulär's
        ' context and would then hand each activation of the editor opened below back to
        ' HuvudFormulär, keyboard included; a dialog disposed in its loop stays Mono's top modal
        ' window, so the editor keeps the activation.
        AddHandler SelectGrafikTypForm.FormClosed, Sub() SelectGrafikTypForm.Dispose()
        ' =================================================================================
        SelectGrafikTypForm.ShowDialog()
        ' =================================================================================


        Dim GrafikTyp As String = ""        ' Används för att skapa ett nytt av användaren önskat grafikobjekt
        ' Name can still be read once the dialog has disposed itself.
        GrafikTyp = SelectGrafikTypForm.Name
        Dim VärdeFormulär As GrafikVärdeFormulär
        Dim StapelFormulär As GrafikStapelFormulär
        Dim SprayFormulär As GrafikSprayFormulär
        Dim LinjeFormulär As GrafikLinjeFormulär
        Dim RotameterFormulär As GrafikRotameterFormulär
        Dim BinRutaFormulär As GrafikBinRutaFormular
        Dim ManometerFormulär As GrafikManometerFormular
        Dim FärgRutaFormulär As GrafikFärgRutaFormulär
        Dim scrollBarFormulär As GrafikScrollBarFormulär
        Dim animeringFormulär As GrafikAnimeringFormular
        Dim soundFormulär As SoundSetupFormulär
        Dim bildvisningFormulär As GrafikBildVisningFormulär
        Dim bildVinkelFormulär As GrafikBildVinkelFormulär
        ' The Case strings must match exactly the keys written by the Handle...Clicked methods
        ' below. Changing a key in one place without the other silently leaves that type
        ' unreachable.
        Select Case GrafikTyp
            Case "värdesvisning"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikVärde As ClassGrafikVärde = Nothing
                ' Every editor gets the current page number, a Nothing object reference and
                ' ObjectTag. Creating the object itself is left to the editor form.
                VärdeFormulär = New GrafikVärdeFormulär(page, New_ClassGrafikVärde, ObjectTag)
                ' Show is non-modal, so AddButton_Click returns at once while the editor stays
                ' open.
                VärdeFormulär.Show()
            Case "stapel"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikStapel As ClassGrafikStapel = Nothing
                StapelFormulär = New GrafikStapelFormulär(page, New_ClassGrafikStapel, ObjectTag)
                StapelFormulär.Show()
            Case "spray"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikSpray As ClassGrafikSpray = Nothing
                SprayFormulär = New GrafikSprayFormulär(page, New_ClassGrafikSpray, ObjectTag)
                SprayFormulär.Show()
            Case "linje"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikLinje As ClassGrafikLinje = Nothing
                LinjeFormulär = New GrafikLinjeFormulär(page, New_ClassGrafikLinje, ObjectTag)
                LinjeFormulär.Show()
            Case "rotameter"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikRotameter As ClassGrafikRotameter = Nothing
                RotameterFormulär = New GrafikRotameterFormulär(page, New_ClassGrafikRotameter, ObjectTag)
                RotameterFormulär.Show()
            Case "binruta"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikBinRuta As ClassGrafikBinRuta = Nothing
                BinRutaFormulär = New GrafikBinRutaFormular(page, New_ClassGrafikBinRuta, ObjectTag)
                BinRutaFormulär.Show()
            Case "manometer"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikManometer As ClassGrafikManometer = Nothing
                ManometerFormulär = New GrafikManometerFormular(page, New_ClassGrafikManometer, ObjectTag)
                ManometerFormulär.Show()
            Case "färgruta"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikFärgRuta As ClassGrafikFärgRuta = Nothing
                FärgRutaFormulär = New GrafikFärgRutaFormulär(page, New_ClassGrafikFärgRuta, ObjectTag)
                FärgRutaFormulär.Show()
            Case "scrollbar"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikScrollBar As ClassGrafikScrollBar = Nothing
                scrollBarFormulär = New GrafikScrollBarFormulär(page, New_ClassGrafikScrollBar, ObjectTag)
                scrollBarFormulär.Show()
            Case "animering"
                Dim page As Integer = BasicInfo.VBild
                Dim newClass_GrafikAnimering As ClassGrafikAnimering = Nothing
                animeringFormulär = New GrafikAnimeringFormular(page, newClass_GrafikAnimering, ObjectTag)
                animeringFormulär.Show()
            Case "sound"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassRegulSound As ClassRegulSound = Nothing
                soundFormulär = New SoundSetupFormulär(page, New_ClassRegulSound, ObjectTag)
                soundFormulär.Show()
            Case "bildvisning"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikBildVisning As ClassGrafikBildVisning = Nothing
                bildvisningFormulär = New GrafikBildVisningFormulär(page, New_ClassGrafikBildVisning, ObjectTag)
                bildvisningFormulär.Show()
            Case "bildvinkel"
                Dim page As Integer = BasicInfo.VBild
                Dim New_ClassGrafikBildVinkel As ClassGrafikBildVinkel = Nothing
                bildVinkelFormulär = New GrafikBildVinkelFormulär(page, New_ClassGrafikBildVinkel, ObjectTag)
                bildVinkelFormulär.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the chooser dialog's Load event and keeps the dialog above other windows while the
    ''' user chooses.
    ''' </summary>
    Private Sub HandleDynamicFormLoad(sender As System.Object, e As EventArgs)
        ' Setup the newly created Form. In this case,
        ' we are making sure that the Form is a top-most Form.
        SelectGrafikTypForm.TopMost = True
    End Sub
    Private Sub HandleDynamicVärdeRadioButtonClicked(sender As System.Object, e As EventArgs)
        ' Writes this type's key and closes the dialog, which lets ShowDialog in AddButton_Click
        ' return.
        SelectGrafikTypForm.Name = "värdesvisning"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicStapelRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "stapel"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicSprayRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "spray"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicLinjeRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "linje"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicRotameterRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "rotameter"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicBinRutaRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "binruta"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicManometerRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "manometer"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicFärgRutaRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "färgruta"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicScrollBarRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "scrollbar"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicAnimateRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "animering"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicSoundRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "sound"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicBildVisningRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "bildvisning"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub HandleDynamicBildVinkelRadioButtonClicked(sender As System.Object, e As EventArgs)
        SelectGrafikTypForm.Name = "bildvinkel"
        SelectGrafikTypForm.Close()

    End Sub
    Private Sub HandleDynamicCancelButtonClicked(sender As System.Object, e As EventArgs)
        ' "avbryt" falls through the Select Case in AddButton_Click without a match, so no editor
        ' is opened.
        SelectGrafikTypForm.Name = "avbryt"
        SelectGrafikTypForm.Close()
    End Sub
    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A click on a column header (RowIndex -1) chooses no object.
        If e.RowIndex < 0 Then Exit Sub
        ' Uses the grid's current cell, which has already moved to the clicked row when CellClick
        ' fires.
        Dim CurrentRowIndex As Integer = DataGridView1.CurrentCell.RowIndex    ' Skapa en referens ett aktuellt Grafikobject
        SetItemIndex(CurrentRowIndex)
        ' The edit, delete and copy buttons are enabled only while RowIndex lies between 0 and the
        ' page list's Count, inclusive. Otherwise all three are disabled.
        If RowIndex >= 0 And RowIndex <= Grafik.Grafiklista(BasicInfo.VBild).Count Then  ' Inga negativa index gillas
            EditButton.Enabled = True
            DeleteButton.Enabled = True
            CopyButton.Enabled = True
        Else
            EditButton.Enabled = False
            DeleteButton.Enabled = False
            CopyButton.Enabled = False
        End If
        ' *********************************************
        ' blinka:
        If CBool(Grafik.Grafiklista(BasicInfo.VBild)(e.RowIndex + 1).used) Then
            BlinkTimer.Enabled = True
        Else
            BlinkTimer.Enabled = False
        End If
        ' *********************************************
    End Sub


    Private Sub DataGridView1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' The row is stored in RowIndex and handed on as list position RowIndex + 1. For example,
        ' double-clicking row 2 opens item 3.
        RowIndex = e.RowIndex
        OpenGrafikObjectForm(RowIndex + 1, BasicInfo.VBild)
        ' The list window closes once the object's editor has been opened.
        Me.Close()
    End Sub


    ' Setup the printing and show the print preview based on
    ' the customized print setting (DataGridViewPrinter Class)
    ' Function return true if the setting were successfully
    ' applied otherwise false
    Private Function SetupThePrinting() As Boolean
        ' Shows a standard print dialog with file output, page ranges, selection, network and help
        ' all turned off. Cancelling it returns False and leaves MyDataGridViewPrinter unchanged.
        Dim MyPrintDialog As PrintDialog = New PrintDialog()
        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = False
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        If MyPrintDialog.ShowDialog() <> DialogResult.OK Then Return False

        MyPrintDocument.DocumentName = "Grafiklista"
        ' The page settings are copied from the chosen printer first. The 40-unit margins are then
        ' set over them. Margins are in hundredths of an inch, so 40 is 0.4 inch on every side.
        MyPrintDocument.PrinterSettings = MyPrintDialog.PrinterSettings
        MyPrintDocument.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        MyPrintDocument.DefaultPageSettings.Margins = New Margins(40, 40, 40, 40)

        ' Define the report header, the header text the color, the font, the alignment,
        ' if the text is bold and define the bottom margin of the header
        Dim now As DateTime = DateAndTime.Now
        Dim Tidssträng As String
        ' "{0000}" is simply format item 0 with no format string, so the year appears as it is.
        ' "{00:00}" is item 0 formatted with "00", so a month of 3 becomes "03". The result is a
        ' year-month-day hour:minute stamp for the report title.
        Tidssträng = String.Format("{0000}", now.Year) & "-" & String.Format("{00:00}", now.Month) + "-" & _
                              String.Format("{00:00}", now.Day) + " " & _
                              String.Format("{00:00}", now.Hour) & ":" & _
                              String.Format("{00:00}", now.Minute)
        ' Each call creates a new printer object over the current grid contents. The title
        ' combines the configuration file name with the stamp built above.
        MyDataGridViewPrinter = New ClassDataGridViewPrinter(DataGridView1, MyPrintDocument, True, True, _
                                        "Grafiklista för konfigureringsfil " & KonfigFileMethods.ConfigFilename & "  " & Tidssträng, _
                                        New Font("Tahoma", 16, FontStyle.Bold, GraphicsUnit.Point), _
                                        Color.Black, True, False, 0)

        Return True
    End Function

    ' Print Button
    '
    Private Sub PreViewButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreViewButton.Click
        ' This window is hidden while the preview is open. It is shown again whether or not
        ' printing was set up.
        Me.Visible = False
        If SetupThePrinting() Then
            ' Set after SetupThePrinting, because that method replaces DefaultPageSettings with
            ' the printer's defaults.
            MyPrintDocument.DefaultPageSettings.Landscape = False
            Dim MyPrintPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog()
            With MyPrintPreviewDialog
                .Document = MyPrintDocument
                .Width = 700
                .Height = 800
                .ShowDialog()
            End With
        End If
        Me.Visible = True
    End Sub

    '
    Private Sub PrintButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        ' Printing only starts when the print dialog was confirmed. Each page then goes through
        ' MyPrintDocument_PrintPage.
        If SetupThePrinting() Then MyPrintDocument.Print()
    End Sub
    ' The PrintPage event is raised for each page to be printed.
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, _
    ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
    Handles MyPrintDocument.PrintPage
        ' DrawDataGridView draws one page and returns whether grid content is left. HasMorePages
        ' starts each page as False, so printing stops on the first page that returns False.
        Dim More As Boolean = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)
        If More = True Then e.HasMorePages = True
    End Sub
    Private Sub CopyButton_Click(sender As System.Object, e As System.EventArgs) Handles CopyButton.Click
        ' Copies the object at ItemIndex within the current page's list, then redraws the grid
        ' through DisplayItems.
        CreateCopyOfGrafikObject(ItemIndex, BasicInfo.VBild)
        ' The page is drawn again so the copy shows on it at once.
        Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
        Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)
        DisplayItems()
        ' After the redraw, the current cell moves to the first cell of the last row. The
        ' SistaIndex > 0 check avoids asking for row -1 when the grid is empty.
        Dim SistaIndex As Integer = DataGridView1.Rows.Count
        If SistaIndex > 0 Then
            DataGridView1.CurrentCell = DataGridView1.Rows(SistaIndex - 1).Cells(0)
        End If
    End Sub
    Private Sub ImagesButton_Click(sender As System.Object, e As System.EventArgs) Handles ImagesButton.Click
        If BasicInfo.ImageSubDirectoryExists Then
            Dim bildfiler() As String
            ' ProgramDatafolder and the subdirectory are joined with no separator, so one of them
            ' must supply the path separator. GetFiles lists only that folder, not its subfolders,
            ' and returns full paths.
            bildfiler = Directory.GetFiles(BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory)
            ' The final True is the only argument that differs from the sound-file list in
            ' SoundsButton_Click, which passes False.
            Dim FilListaFormulär As New GrafikListaFilerFormulär(Me, "Lista med tillgängliga bildfiler", bildfiler, True)
            FilListaFormulär.ShowDialog()
        Else
            ' The error message shows the full folder path that was expected.
            MessageBox.Show("Bibliotek " & BasicInfo.ProgramDatafolder & BasicInfo.ImageSubDirectory, _
                            "Bibliotek saknas", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub SoundsButton_Click(sender As System.Object, e As System.EventArgs) Handles SoundsButton.Click
        If BasicInfo.SoundSubDirectoryExists Then
            Dim ljudfiler() As String
            ' Same steps as ImagesButton_Click, but with the sound subdirectory and the last
            ' constructor argument set to False.
            ljudfiler = Directory.GetFiles(BasicInfo.ProgramDatafolder & BasicInfo.SoundSubDirectory)
            Dim FilListaFormulär As New GrafikListaFilerFormulär(Me, "Lista med tillgängliga ljudfiler", ljudfiler, False)
            FilListaFormulär.ShowDialog()
        Else
            MessageBox.Show("Bibliotek " & BasicInfo.ProgramDatafolder & BasicInfo.SoundSubDirectory, _
                            "Bibliotek saknas", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' A right-click toggles whether an object is in use. It moves the current cell to the clicked
    ''' cell, flips the item's used flag (VB treats used and Used as the same member), updates the
    ''' row's look through SetRowEnable, and then hides or shows the object on the page.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right And e.RowIndex >= 0 Then
            ' Right-click on a row; one on a column header (RowIndex -1) does nothing
            DataGridView1.CurrentCell = DataGridView1.Item(e.ColumnIndex, e.RowIndex)
            Grafik.Grafiklista(BasicInfo.VBild)(e.RowIndex + 1).used = Not Grafik.Grafiklista(BasicInfo.VBild)(e.RowIndex + 1).used
            SetRowEnable(e.RowIndex, Grafik.Grafiklista(BasicInfo.VBild)(e.RowIndex + 1).Used)
            If Grafik.Grafiklista(BasicInfo.VBild)(e.RowIndex + 1).Used = False Then
                ' The main form's GrafikTimer is only switched off here when an object goes out of
                ' use. Nothing in this method switches it back on.
                HuvudFormulär.GrafikTimer.Enabled = False
            End If
            If Grafik.Grafiklista(BasicInfo.VBild)(e.RowIndex + 1).Used = False Then
                ' A hidden object also stops blinking. Putting an object back in use shows it and
                ' starts BlinkTimer again.
                Grafik.HideGraphicObject(BasicInfo.VBild, e.RowIndex + 1)
                BlinkTimer.Enabled = False
            Else
                Grafik.ShowGraphicObject(BasicInfo.VBild, e.RowIndex + 1)
                BlinkTimer.Enabled = True
            End If
        End If

    End Sub
    '*
    '* ********************************************************
    '*
    Private Sub CopyToPageComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CopyToPageComboBox.SelectedIndexChanged
        ' Combo index i stands for page i + 1. Choosing the page already shown disables copying to
        ' another list. For example, with VBild = 3, index 2 disables the button and every other
        ' index enables it.
        If CopyToPageComboBox.SelectedIndex = (BasicInfo.VBild - 1) Then
            CopyToOtherListButton.Enabled = False
        Else
            CopyToOtherListButton.Enabled = True
        End If
    End Sub
    Private Sub CopyToOtherListButton_Click(sender As System.Object, e As System.EventArgs) Handles CopyToOtherListButton.Click
        ' The object's type is read before the copy is made. It is used only in the confirmation
        ' text.
        Dim GrafikTypTxt As String = Str(Grafik.Grafiklista(BasicInfo.VBild)(ItemIndex).Tag)
        Dim GrafikTyp As String = CStr(Grafik.Grafiklista(BasicInfo.VBild)(ItemIndex).GrafikTyp)
        ' Copies the object at ItemIndex on the current page into the list of page SelectedIndex +
        ' 1.
        CreateCopyOfGrafikObjectAndAddToOtherList(ItemIndex, BasicInfo.VBild, CopyToPageComboBox.SelectedIndex + 1)
        ' Visa detta en kort stund:
        Dim dlg As New IOKortInfoFormulär(GrafikTyp & " adderad till grafiklistan för bild" & Str(CopyToPageComboBox.SelectedIndex + 1), CLng(KonfigFileMethods.InfoTime + 1000), "Valt objekt är kopierat till grafiklistan för bild" & Str(CopyToPageComboBox.SelectedIndex + 1))
        ' Shown non-modally, so the list window stays usable while the notice is displayed.
        dlg.Show()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
