Option Strict Off
Option Explicit On
Module MenuModule
    ''' <summary>
    ''' Builds the whole main-window menu bar in one pass and stores the items that later code
    ''' touches in fields of the HuvudFormulär default instance, such as PageMenuItem,
    ''' DisplayToolStripSubMenuItem and HjälpToolstripSubMenuItem. Each item's Tag holds its index,
    ''' which one shared Click handler per menu group reads back to pick the action. Calling this
    ''' method a second time adds a second copy of every top-level menu, because nothing here
    ''' removes the items added before.
    ''' </summary>
    Public Sub CreateToolstripMenu()
        Dim i As Integer
        Dim MyForm As HuvudFormulär
        ' Referring to the form class by name gives the VB default instance, so every method in
        ' this module works on the same main window.
        MyForm = HuvudFormulär
        With MyForm
            .ArkivToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Arkiv")
            .MenuStrip1.Items.Add(.ArkivToolStripMenuItem)
            Dim SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
            ' The icon is optional. When the png is not in BasicInfo.WorkingDirectory, the item is
            ' created with text only. Each of the three file items loads its own copy of the
            ' image.
            If IO.File.Exists(BasicInfo.WorkingDirectory + "\floppy-icon.png") Then
                SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Spara Konfigureringsfil", Image.FromFile(BasicInfo.WorkingDirectory + "\floppy-icon.png"))
            Else
                SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Spara Konfigureringsfil")
            End If
            .ArkivToolStripMenuItem.DropDownItems.Add(SaveToolStripMenuItem)
            AddHandler SaveToolStripMenuItem.Click, AddressOf SaveMenuItem_Click
            Dim SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
            If IO.File.Exists(BasicInfo.WorkingDirectory + "\floppy-icon.png") Then
                SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("'Spara Som' Konfigureringsfil", Image.FromFile(BasicInfo.WorkingDirectory + "\floppy-icon.png"))
            Else
                SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("'Spara Som' Konfigureringsfil")
            End If
            .ArkivToolStripMenuItem.DropDownItems.Add(SaveAsToolStripMenuItem)
            AddHandler SaveAsToolStripMenuItem.Click, AddressOf SaveAsMenuItem_Click
            ' OpenMenuItem is kept on the form rather than in a local, because the recent-file
            ' list below hangs off it and HideToolStripFileMenu later walks its drop-down items.
            .OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
            If IO.File.Exists(BasicInfo.WorkingDirectory + "\floppy-icon.png") Then
                .OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem("Öppna Konfigureringsfil", Image.FromFile(BasicInfo.WorkingDirectory + "\floppy-icon.png"))
            Else
                .OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem("Öppna Konfigureringsfil")
            End If
            .ArkivToolStripMenuItem.DropDownItems.Add(.OpenMenuItem)
            AddHandler .OpenMenuItem.Click, AddressOf OpenMenuItem_Click
            ' The recent-file list is given OpenMenuItem as its host item. HideToolStripFileMenu
            ' works on the drop-down items of that same item.
            .MyMruList = New MruList("Regul5_mru_list", .OpenMenuItem, 4)
            ' A chosen recent entry raises FileSelected with its path. MyMruList_FileSelected then
            ' opens that path directly, without a file dialog.
            AddHandler .MyMruList.FileSelected, AddressOf MyMruList_FileSelected

            ' StartMenuItem is kept on the form because StartMenuItem_Click switches
            ' BasicInfo.PMode between 1 and 2 each time it is clicked.
            .StartMenuItem = New System.Windows.Forms.ToolStripMenuItem("Starta")
            .ArkivToolStripMenuItem.DropDownItems.Add(.StartMenuItem)
            AddHandler .StartMenuItem.Click, AddressOf StartMenuItem_Click
            Dim PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
            PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem("Bildskärmskopia")
            .ArkivToolStripMenuItem.DropDownItems.Add(PrintMenuItem)
            AddHandler PrintMenuItem.Click, AddressOf PrintMenuItem_Click
            Dim EndMenuItem As System.Windows.Forms.ToolStripMenuItem
            EndMenuItem = New System.Windows.Forms.ToolStripMenuItem("Avsluta")
            .ArkivToolStripMenuItem.DropDownItems.Add(EndMenuItem)
            AddHandler EndMenuItem.Click, AddressOf QuitMenuItem_Click
            .PagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Bilder")
            .MenuStrip1.Items.Add(.PagesToolStripMenuItem)
            ' There is one item per page, indexed 1 to 14 to match BildEgenskaper. The "&" prefix
            ' makes the first letter of the page heading the item's access key.
            For i = 1 To 14 'highest button is for page 14 (x+2)
                .PageMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem("&" & BildEgenskaper(i).ÖverskriftText)
                ' Str gives positive numbers a leading space, so page 3 gets the Tag " 3". CInt in
                ' PageMenuItem_Click ignores the space and reads back 3.
                .PageMenuItem(i).Tag = Str(i)
                .PagesToolStripMenuItem.DropDownItems.Add(.PageMenuItem(i))
                AddHandler .PageMenuItem(i).Click, AddressOf PageMenuItem_Click
            Next i
            Dim PercentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
            PercentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&%")
            .MenuStrip1.Items.Add(PercentToolStripMenuItem)
            .PercentToolstripSubMenuItem = New System.Windows.Forms.ToolStripMenuItem("&%")
            PercentToolStripMenuItem.DropDownItems.Add(.PercentToolstripSubMenuItem)
            AddHandler .PercentToolstripSubMenuItem.Click, AddressOf PercentToolstripMenuItem_Click


            '' Create the DISPLAY item 
            .DisplayToolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Visning")
            .MenuStrip1.Items.Add(.DisplayToolstripMenuItem)
            ' The Display menu shares one Tag range that DisplayToolstripSubMenuItem_Click
            ' decodes. Tags 1–8 are Reg.Regulator(1..8), tags 9–20 are Trend(1..12), and tags
            ' 21–30 are LastInfo.Last(1..10). For example, Tag 15 is Trend 7 and Tag 25 is Last 5.
            For i = 1 To 8
                .DisplayToolStripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem("&Ruta " & Str(i))
                .DisplayToolStripSubMenuItem(i).Tag = Str(i)
                .DisplayToolstripMenuItem.DropDownItems.Add(.DisplayToolStripSubMenuItem(i))
                AddHandler .DisplayToolStripSubMenuItem(i).Click, AddressOf DisplayToolstripSubMenuItem_Click
            Next i
            For i = 9 To 20
                ' The caption subtracts 8 so the user sees "Trend 1" to "Trend 12", while the Tag
                ' keeps the shared index 9–20.
                .DisplayToolStripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem("&Trend " & Str(i - 8))
                .DisplayToolStripSubMenuItem(i).Tag = Str(i)
                .DisplayToolstripMenuItem.DropDownItems.Add(.DisplayToolStripSubMenuItem(i))
                AddHandler .DisplayToolStripSubMenuItem(i).Click, AddressOf DisplayToolstripSubMenuItem_Click
            Next i
            For i = 21 To 30
                ' The same offset applies here, with 20 subtracted. Tag 21 shows as "Last 1" and
                ' refers to LastInfo.Last(1).
                .DisplayToolStripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem("&Last " & Str(i - 20))
                .DisplayToolStripSubMenuItem(i).Tag = Str(i)
                .DisplayToolstripMenuItem.DropDownItems.Add(.DisplayToolStripSubMenuItem(i))
                AddHandler .DisplayToolStripSubMenuItem(i).Click, AddressOf DisplayToolstripSubMenuItem_Click
            Next i
            ' Entries 31 and 32 are only containers: they get no Tag and no Click handler. Their
            ' children count their own Tags from 1 to 10 and use separate handlers, so the Display
            ' handler's ranges never see them.
            .DisplayToolStripSubMenuItem(31) = New System.Windows.Forms.ToolStripMenuItem("&Knappar")
            .DisplayToolstripMenuItem.DropDownItems.Add(.DisplayToolStripSubMenuItem(31))
            For i = 1 To 10
                ' Button items index BinKnapp and BinButton directly by Tag.
                ' KnapptoolstripSubMenuItem_Click relies on this 1–10 numbering.
                .KnappToolStripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem("&Knapp " & Str(i))
                .KnappToolStripSubMenuItem(i).Tag = Str(i)
                .DisplayToolStripSubMenuItem(31).DropDownItems.Add(.KnappToolStripSubMenuItem(i))
                AddHandler .KnappToolStripSubMenuItem(i).Click, AddressOf KnapptoolstripSubMenuItem_Click
            Next i

            .DisplayToolStripSubMenuItem(32) = New System.Windows.Forms.ToolStripMenuItem("&Binärrutor")
            .DisplayToolstripMenuItem.DropDownItems.Add(.DisplayToolStripSubMenuItem(32))
            For i = 1 To ClassBasicInfo.AntalBinärRutor
                ' Binary-box items use Tags 1–10, which index BinärRutaInfo and BinrutaForm in
                ' BinärRutatoolstripSubMenuItem_Click.
                .BinärRutaToolStripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem("&Binärruta " & Str(i))
                .BinärRutaToolStripSubMenuItem(i).Tag = Str(i)
                .DisplayToolStripSubMenuItem(32).DropDownItems.Add(.BinärRutaToolStripSubMenuItem(i))
                AddHandler .BinärRutaToolStripSubMenuItem(i).Click, AddressOf BinärRutatoolstripSubMenuItem_Click
            Next i

            .DisplayToolStripSubMenuItem(33) = New System.Windows.Forms.ToolStripMenuItem("&Visa alla")
            .DisplayToolStripSubMenuItem(33).Tag() = Str(33)
            .DisplayToolstripMenuItem.DropDownItems.Add(.DisplayToolStripSubMenuItem(33))
            AddHandler .DisplayToolStripSubMenuItem(33).Click, AddressOf DisplayToolstripSubMenuItem_Click

            .PropertiesToolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Egenskaper")
            .MenuStrip1.Items.Add(.PropertiesToolstripMenuItem)
            ' The items are first created with generic captions and then renamed below. The Tag,
            ' not the caption, selects the dialog in PropertiestoolstripSubMenuItem_Click, so
            ' renaming or reordering the captions must keep the Select Case there in step.
            For i = 1 To 8
                .PropertiesToolStripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem("&Ruta " & Str(i))
                .PropertiesToolStripSubMenuItem(i).Tag = Str(i)
                .PropertiesToolstripMenuItem.DropDownItems.Add(.PropertiesToolStripSubMenuItem(i))
                AddHandler .PropertiesToolStripSubMenuItem(i).Click, AddressOf PropertiestoolstripSubMenuItem_Click
            Next i
            .PropertiesToolStripSubMenuItem(1).Text = "Bilder"
            .PropertiesToolStripSubMenuItem(2).Text = "Färger"
            .PropertiesToolStripSubMenuItem(3).Text = "Rutor"
            .PropertiesToolStripSubMenuItem(4).Text = "Binärrutor"
            .PropertiesToolStripSubMenuItem(5).Text = "Trend"
            .PropertiesToolStripSubMenuItem(6).Text = "PID-globalt"
            .PropertiesToolStripSubMenuItem(7).Text = "Larmfönster"
            .PropertiesToolStripSubMenuItem(8).Text = "Binära Larm"
            ' Alarm limits and PID are top-level items with their own Click handlers and no
            ' drop-down. Both handlers first check that a suitable controller is selected through
            ' ARP.
            Dim LarmgränserToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
            LarmgränserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Larmgränser")
            .MenuStrip1.Items.Add(LarmgränserToolStripMenuItem)
            AddHandler LarmgränserToolStripMenuItem.Click, AddressOf LarmgränserToolStripMenuItem_Click

            Dim PIDToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem
            PIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&PID")
            .MenuStrip1.Items.Add(PIDToolStripMenuItem)
            AddHandler PIDToolStripMenuItem.Click, AddressOf PIDToolStripMenuItem_Click

            .GrafikToolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem
            .GrafikToolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Grafik")
            .MenuStrip1.Items.Add(.GrafikToolstripMenuItem)
            ' The Grafik submenu's handler has no parameters. VB's relaxed delegate conversion
            ' still lets AddHandler attach it to Click.
            .GrafikToolstripSubMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Visa grafik och ljudlista")
            .GrafikToolstripMenuItem.DropDownItems.Add(.GrafikToolstripSubMenuItem)
            AddHandler .GrafikToolstripSubMenuItem.Click, AddressOf GrafiktoolstripSubMenuItem_Click

            .LarmfönstertoolstripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Larmfönster")
            .MenuStrip1.Items.Add(.LarmfönstertoolstripMenuItem)
            ' Tags 1–4 map to open, acknowledge, clear and sound toggle in
            ' LarmFönstertoolstripSubMenuItem_Click. The checked state of item 4 follows
            ' LarmHantering.SoundUsed.
            For i = 1 To 4
                .LarmfönstertoolstripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem()
                .LarmfönstertoolstripSubMenuItem(i).Tag = Str(i)
                AddHandler .LarmfönstertoolstripSubMenuItem(i).Click, AddressOf LarmFönstertoolstripSubMenuItem_Click
                .LarmfönstertoolstripMenuItem.DropDownItems.Add(.LarmfönstertoolstripSubMenuItem(i))
            Next i
            .LarmfönstertoolstripSubMenuItem(1).Text = "Öppna"
            .LarmfönstertoolstripSubMenuItem(2).Text = "Kvittera ctrl-K"
            .LarmfönstertoolstripSubMenuItem(3).Text = "Rensa"
            .LarmfönstertoolstripSubMenuItem(4).Text = "Ljudsignal"

            Dim HjälpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
            HjälpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("&Hjälp")
            .MenuStrip1.Items.Add(HjälpToolStripMenuItem)
            ' The Help menu has two layouts. With BasicInfo.JALVELIN_PC it gets six items,
            ' including an I/O-board item at Tag 4 and linearisation at Tag 5, and "Om" moves to
            ' Tag 6. Without the flag it gets four items, and "Om" is Tag 4.
            ' HjälpToolstripSubMenuItem_Click tests the same flag to choose which Tag table
            ' applies.
            If BasicInfo.JALVELIN_PC Then
                ReDim .HjälpToolstripSubMenuItem(6)
                For i = 1 To 6
                    .HjälpToolstripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem
                    .HjälpToolstripSubMenuItem(i).Tag = Str(i)
                    AddHandler .HjälpToolstripSubMenuItem(i).Click, AddressOf HjälpToolstripSubMenuItem_Click
                    HjälpToolStripMenuItem.DropDownItems.Add(.HjälpToolstripSubMenuItem(i))
                Next i
                .HjälpToolstripSubMenuItem(1).Text = "Prestanda"
                .HjälpToolstripSubMenuItem(2).Text = "Räknare"
                .HjälpToolstripSubMenuItem(3).Text = "Debug"
                .HjälpToolstripSubMenuItem(4).Text = "I/O-kort "
                .HjälpToolstripSubMenuItem(5).Text = "Linearisering "
                .HjälpToolstripSubMenuItem(6).Text = "Om"
            Else
                ' In the four-item layout the array is not redimensioned here, so the existing
                ' HjälpToolstripSubMenuItem array must already hold indexes 1–4.
                For i = 1 To 4
                    .HjälpToolstripSubMenuItem(i) = New System.Windows.Forms.ToolStripMenuItem
                    .HjälpToolstripSubMenuItem(i).Tag = Str(i)
                    AddHandler .HjälpToolstripSubMenuItem(i).Click, AddressOf HjälpToolstripSubMenuItem_Click
                    HjälpToolStripMenuItem.DropDownItems.Add(.HjälpToolstripSubMenuItem(i))
                Next i
                .HjälpToolstripSubMenuItem(1).Text = "Prestanda"
                .HjälpToolstripSubMenuItem(2).Text = "Räknare"
                .HjälpToolstripSubMenuItem(3).Text = "Debug"
                .HjälpToolstripSubMenuItem(4).Text = "Om"
            End If

            ' This flag is set only after every item exists. UpdateMenuToolstripCheckmarks returns
            ' at once while it is False, so early calls cannot touch missing items.
            .ToolstripMenuCreated = True
        End With
    End Sub
    ''' <summary>
    ''' Re-reads the page headings after a configuration has been loaded or page properties changed.
    ''' It needs CreateToolstripMenu to have filled PageMenuItem(1..14) first.
    ''' </summary>
    Public Sub UpdateBilderSubMenuItems()
        Dim i As Integer
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            For i = 1 To 14
                .PageMenuItem(i).Text = BildEgenskaper(i).ÖverskriftText
            Next i
        End With
    End Sub


    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            OpenFile(.ofdFile.FileName, True)
        End With
    End Sub
    ''' <summary>
    ''' Loading is delegated to KonfigFileMethods.Getkonfig, and success is read afterwards from
    ''' Konfig_hamtad rather than from a return value. The recent list is updated only on success
    ''' and shown again as it was after a cancelled dialog.
    ''' Any exception removes FileNameAndPath from the list and shows the exception message, so a
    ''' recent entry that can no longer be loaded disappears from the menu.
    ''' </summary>
    Public Sub OpenFile(ByVal FileNameAndPath As String, ByVal AskForFile As Boolean)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            Try
                KonfigFileMethods.Getkonfig(FileNameAndPath, AskForFile)
                If KonfigFileMethods.CanceledByUser Then
                    ' Cancel: the recent entries that OpenMenuItem_Click hid come back as they were.
                    For Each Item As ToolStripItem In .OpenMenuItem.DropDownItems
                        Item.Visible = True
                    Next
                ElseIf KonfigFileMethods.Konfig_hamtad Then
                    KonfigFileMethods.ShowKonfigFileLoadedOrSaved(True)
                    ' When the user was asked for a file, the chosen path may differ from the one
                    ' passed in. In that case the path that Getkonfig left in
                    ' ConfigFilenameAndPath is recorded instead of the argument.
                    If AskForFile Then
                        .MyMruList.AddFile(KonfigFileMethods.ConfigFilenameAndPath)
                    Else
                        .MyMruList.AddFile(FileNameAndPath)

                    End If
                End If
            Catch ex As Exception
                .MyMruList.RemoveFile(FileNameAndPath)
                MessageBox.Show(ex.Message)
            End Try
        End With
    End Sub
    ''' <summary>
    ''' A recent file is opened without a dialog. The page menu is refreshed afterwards because the
    ''' loaded configuration can bring new page headings.
    ''' </summary>
    Private Sub MyMruList_FileSelected(ByVal file_name As String)
        OpenFile(file_name, False)
        UpdateBilderSubMenuItems()
    End Sub
    ''' <summary>
    ''' Saving in place needs a known path. Any non-empty ConfigFilenameAndPath leads to a
    ''' confirmation and a direct write, and otherwise the Save As dialog runs. For example,
    ''' "D:\K\a.KFG" is shown as file "a.KFG" with folder "D:\K\".
    ''' </summary>
    Private Sub SaveMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If KonfigFileMethods.ConfigFilenameAndPath > "" Then
            Dim answer As Integer
            Dim ShortFname As String
            ShortFname = IO.Path.GetFileName(KonfigFileMethods.ConfigFilenameAndPath)
            answer = MsgBox("Vill du spara filen " & ShortFname & " ?" & vbCrLf & "Sökväg " & IO.Path.GetDirectoryName(KonfigFileMethods.ConfigFilenameAndPath) & "\", MsgBoxStyle.OkCancel, "Spara konfigureringsfil")
            If answer = MsgBoxResult.Cancel Then
                ' User chose Cancel.
                Exit Sub
            End If

            ' Positions are captured before writing so the file holds the layout as it is on
            ' screen. Only controllers visible on the current page BasicInfo.VBild store their
            ' area, because hidden ones have nothing on screen to record.
            BasicMethod.StoreVisibleObjectPositions(False)
            Dim visible_reg As Integer
            For visible_reg = 1 To 8
                If Reg.Regulator(visible_reg).Synlig(BasicInfo.VBild) Then
                    Reg.Regulator(visible_reg).RegAreaPosAndSize.StoreRegRutaArea(visible_reg)
                End If
            Next
            KonfigFileMethods.SaveConfigFile(KonfigFileMethods.ConfigFilenameAndPath)
        Else
            SaveAs()
        End If
    End Sub
    Private Sub SaveAsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveAs()
    End Sub
    ''' <summary>
    ''' Shows a save dialog that starts in BasicInfo.ProgramDatafolder and proposes the current file
    ''' name. On OK, the chosen name becomes ConfigFilenameAndPath before the write, so a later
    ''' plain Save reuses it without asking. On Cancel nothing is written and the path is unchanged.
    ''' </summary>
    Private Sub SaveAs()
        Dim myFilename As String
        Dim i As Integer
        Dim SaveKonfigurationDialog As New SaveFileDialog
        myFilename = ""

        SaveKonfigurationDialog.InitialDirectory = BasicInfo.ProgramDatafolder
        SaveKonfigurationDialog.FileName = IO.Path.GetFileName(KonfigFileMethods.ConfigFilenameAndPath)
        SaveKonfigurationDialog.Filter = "Konfigureringsfiler (*.KFG)|*.KFG"
        SaveKonfigurationDialog.FilterIndex = 2
        SaveKonfigurationDialog.RestoreDirectory = True


        ' Object and controller positions are stored before the dialog opens, so they are captured
        ' even when the user then cancels.
        BasicMethod.StoreVisibleObjectPositions(False)
        For i = 1 To 8
            If Reg.Regulator(i).Synlig(BasicInfo.VBild) Then
                Reg.Regulator(i).RegAreaPosAndSize.StoreRegRutaArea(i)
            End If
        Next i

        If SaveKonfigurationDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            myFilename = SaveKonfigurationDialog.FileName
            KonfigFileMethods.ConfigFilenameAndPath = myFilename
            KonfigFileMethods.SaveConfigFile(myFilename)
        End If
    End Sub
    ''' <summary>
    ''' Hides the recent-file entries first, then opens through a dialog (AskForFile = True), with
    ''' the current path handed to Getkonfig. After that the page headings and load indicators are
    ''' refreshed to match whatever was loaded.
    ''' </summary>
    Private Sub OpenMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideToolStripFileMenu()

        OpenFile(KonfigFileMethods.ConfigFilenameAndPath, True) 'do the actual file open
        UpdateBilderSubMenuItems()

        LastInfo.UpdateAllLoadIndikators()
    End Sub
    ''' <summary>
    ''' Takes a snapshot of the main form with GetFormImage into m_PrintBitmap. It then starts a new
    ''' landscape PrintDocument and sends it to the default printer at once, without a print dialog.
    ''' </summary>
    Private Sub PrintMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HuvudFormulär.m_PrintBitmap = HuvudFormulär.GetFormImage
        HuvudFormulär.m_PrintDocument = New System.Drawing.Printing.PrintDocument
        HuvudFormulär.m_PrintDocument.DefaultPageSettings.Landscape = True

        HuvudFormulär.m_PrintDocument.Print()

    End Sub
    ''' <summary>
    ''' Shuts down in a fixed order before disposing the main form: graphic timers, I/O hardware,
    ''' the A and B arrays, page objects, alarm sound, AdjustTimer and the sound channels. PMode is
    ''' then set to 0. The I/O steps run only when BasicInfo.JALVELIN_PC is set.
    ''' </summary>
    Private Sub QuitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Kvarvarande_fordröjningstimer As Boolean
        Dim MyForm As HuvudFormulär
        Dim i As Integer
        MyForm = HuvudFormulär
        Kvarvarande_fordröjningstimer = False

        Grafik.StopGrafikTimers(BasicInfo.VBild)

        If BasicInfo.JALVELIN_PC Then
            ' Card type 4 has its analog reading stopped before anything else touches the I/O
            ' forms.
            If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
                Arduino.ArduinoBGForm.StopADReading()
            End If

            If IOCommand.OutputOff = True Then
                IOCommand.OutputOff = True
                IOCommand.GoToSleep = True
                ' Each hardware teardown sits in its own empty Try, so a failure in one, such as a
                ' form that no longer exists, neither stops the other nor blocks the exit.
                Try
                    ArduinoBGFormulär.Dispose()
                Catch ex As Exception
                End Try
                Try
                    PropBGSerialform.TerminateSerialPort()
                    ' After the serial port is closed, the Propeller start sequence index is set
                    ' to -1.
                    PropellerStartSequenceIndex = -1
                Catch ex As Exception
                End Try
            End If
        End If

        If BasicInfo.ABOff Then
            Array.Clear(A, 0, A.Length)
            Array.Clear(B, 0, A.Length)
        End If

        If BasicInfo.JALVELIN_PC Then
            IOCommand.ShowIOStatusForm = False
        End If

        MyForm.CloseObjectsOnPage()

        MyForm.StopAlarmSound()

        HuvudFormulär.AdjustTimer.Enabled = False
        ' The sounds of pictures 1 to 20 are each stopped explicitly; StopAlarmSound above covers
        ' only the alarm sound.
        For i = 1 To ClassBasicInfo.AntalBilder
            Grafik.StopAllSound(i)
        Next i
        BasicInfo.PMode = 0


        ' Closed before it is disposed, so the modal window hands control back to HMeny.
        HuvudFormulär.Close()
        HuvudFormulär.Dispose()
    End Sub
    ''' <summary>
    ''' Switches between BasicInfo.PMode 2 and PMode 1. Leaving PMode 2 requires KeyWorker.CheckCP
    ''' to return True, and it resets GångTid, rebuilds the block list and disables the editing
    ''' menus. Any other mode goes to PMode 2, where outputs are turned off according to the card
    ''' type, timers are stopped and the menus are enabled. In every case the page graphics are
    ''' removed first and redrawn at the end, and the timers are restarted. This also happens when
    ''' CheckCP fails and the mode stays at 2.
    ''' </summary>
    Private Sub StartMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            Grafik.RemoveAllGraphicObjectsOnScreen(BasicInfo.VBild)
            If BasicInfo.PMode = ProgramModes.Configuration Then
                If KeyWorker.CheckCP() Then
                    BasicInfo.GångTid = 0
                    BasicInfo.PMode = ProgramModes.Driftläge
                    Blocks.InitBlockList()
                    SetMenuItemsONOFF(False)
                    ' For card type 3, clearing GoToSleep lets the board work again in PMode 1.
                    ' For card type 4, analog reading is stopped and all connection flags are
                    ' reset, so the connection state starts from scratch.
                    If BasicInfo.JALVELIN_PC And IOCommand.IO_Korttyp = 3 Then
                        IOCommand.GoToSleep = False
                    End If
                    If BasicInfo.JALVELIN_PC And IOCommand.IO_Korttyp = 4 Then
                        Arduino.ArduinoBGForm.StopADReading()

                        IOCommand.ConnectFailed = False
                        IOCommand.Connecting = False
                        IOCommand.Connected = False
                        StartArduinoStartSequence()
                    End If
                End If
            Else
                BasicInfo.PMode = ProgramModes.Configuration
                If BasicInfo.JALVELIN_PC Then
                    ' Outputs are only parked when IOCommand.OutputOff is set. Card type 3 is put
                    ' to sleep, and card type 4 has its outputs turned off through the Arduino
                    ' form.
                    If IOCommand.OutputOff Then
                        If IOCommand.IO_Korttyp = IOKorttyper.Velleman Then
                            IOCommand.GoToSleep = True
                        End If
                        If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Then
                            Arduino.ArduinoBGForm.TurnOffOutPuts()
                        End If
                    End If
                End If
                ' Timers are stopped here, before the menus and graphics change. setTimers(True)
                ' at the end of the method restarts them for both branches.
                .setTimers(False)
                SetMenuItemsONOFF(True)

                If BasicInfo.ABOff Then
                    Array.Clear(A, 0, A.Length)
                    Array.Clear(B, 0, A.Length)
                End If
            End If

            ' Graphics are recreated for the current page only after the mode has changed, so they
            ' are drawn for the new PMode.
            Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)

            .ShowHeaderInfo(BasicInfo.VBild)
            LastInfo.UpdateAllLoadIndikators()
            .setTimers(True)
        End With
    End Sub
    ''' <summary>
    ''' StartMenuItem_Click calls this with False when switching to PMode 1 and with True when
    ''' switching to PMode 2, so the Grafik, Properties and Display menus can only be clicked in
    ''' PMode 2. The Nothing test lets it run before the menu bar exists.
    ''' </summary>
    Public Sub SetMenuItemsONOFF(ByVal status As Boolean)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            If .GrafikToolstripMenuItem IsNot Nothing Then
                .GrafikToolstripMenuItem.Enabled = status
            End If
            If .GrafikToolstripMenuItem IsNot Nothing Then
                .PropertiesToolstripMenuItem.Enabled = status
            End If
            If .GrafikToolstripMenuItem IsNot Nothing Then
                .DisplayToolstripMenuItem.Enabled = status
            End If
        End With
    End Sub
    ''' <summary>
    ''' Hides every item under OpenMenuItem, which is where the recent-file list was attached,
    ''' before the open dialog is shown.
    ''' </summary>
    Public Sub HideToolStripFileMenu()
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            Dim MenuCollection As ToolStripItemCollection
            MenuCollection = .OpenMenuItem.DropDownItems
            Dim FileMenuItem As ToolStripItem
            For Each FileMenuItem In MenuCollection
                FileMenuItem.Visible = False
            Next
        End With
    End Sub

    ''' <summary>
    ''' Brings every check mark into line with the current page BasicInfo.VBild and the stored
    ''' visibility flags. Each loop leaves the whole method at the first missing item, so later
    ''' groups keep their old check marks. For example, when VBild is 3, all page items are
    ''' unchecked and then only PageMenuItem(3) is checked.
    ''' </summary>
    Public Sub UpdateMenuToolstripCheckmarks()
        Dim i As Integer
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            If Not .ToolstripMenuCreated Then Exit Sub
            For i = 1 To 14 'highest button is for page 14 (x+2)
                If Not IsNothing(.PageMenuItem(i)) Then
                    .PageMenuItem(i).Checked = False
                Else
                    Exit Sub
                End If
            Next i
            .PageMenuItem(BasicInfo.VBild).Checked = True
            If Reg.Procent Then
                .PercentToolstripSubMenuItem.Checked = True
            Else
                .PercentToolstripSubMenuItem.Checked = False
            End If
            ' Display items 1–8 follow Reg.Regulator(i).Synlig for the current page only. The same
            ' controller can therefore be checked on one page and unchecked on another.
            For i = 1 To 8
                If Not IsNothing(.DisplayToolStripSubMenuItem(i)) Then
                    If Reg.Regulator(i).Synlig(BasicInfo.VBild) Then
                        .DisplayToolStripSubMenuItem(i).Checked = True
                    Else
                        .DisplayToolStripSubMenuItem(i).Checked = False
                    End If
                Else
                    Exit Sub
                End If
            Next i
            ' The Display index is mapped back to the object index. For example, i = 9 reads
            ' Trend(1) and i = 21 reads LastInfo.Last(1), in the same way as the Click handler.
            For i = 9 To 20
                If Not IsNothing(.DisplayToolStripSubMenuItem(i)) Then
                    If Trend(i - 8).Synlig(BasicInfo.VBild) Then
                        .DisplayToolStripSubMenuItem(i).Checked = True
                    Else
                        .DisplayToolStripSubMenuItem(i).Checked = False
                    End If
                Else
                    Exit Sub
                End If
            Next i
            For i = 21 To 30
                If Not IsNothing(.DisplayToolStripSubMenuItem(i)) Then
                    If LastInfo.Last(i - 20).Synlig(BasicInfo.VBild) Then
                        .DisplayToolStripSubMenuItem(i).Checked = True
                    Else
                        .DisplayToolStripSubMenuItem(i).Checked = False
                    End If
                Else
                    Exit Sub
                End If
            Next i
            ' Button items follow BinKnapp(i).Använd, and binary-box items follow
            ' BinärRutaInfo(i).Synlig, both for the current page.
            For i = 1 To 10
                If Not IsNothing(.KnappToolStripSubMenuItem(i)) Then
                    If BinKnapp(i).Använd(BasicInfo.VBild) Then
                        .KnappToolStripSubMenuItem(i).Checked = True
                    Else
                        .KnappToolStripSubMenuItem(i).Checked = False
                    End If
                Else
                    Exit Sub
                End If
            Next i
            For i = 1 To ClassBasicInfo.AntalBinärRutor

                If Not IsNothing(.BinärRutaToolStripSubMenuItem(i)) Then
                    If BinärRutaInfo(i).Synlig(BasicInfo.VBild) Then
                        .BinärRutaToolStripSubMenuItem(i).Checked = True
                    Else
                        .BinärRutaToolStripSubMenuItem(i).Checked = False
                    End If
                Else
                    Exit Sub
                End If

            Next i
            If LarmHantering.SoundUsed Then
                .LarmfönstertoolstripSubMenuItem(4).Checked = True
            Else
                .LarmfönstertoolstripSubMenuItem(4).Checked = False
            End If
            ' Item 4 is the I/O-board entry only in the JALVELIN_PC layout; in the other layout
            ' item 4 is "Om" and must stay unchecked.
            If BasicInfo.JALVELIN_PC Then
                If IOCommand.ShowIOStatusForm Then
                    .HjälpToolstripSubMenuItem(4).Checked = True
                Else
                    .HjälpToolstripSubMenuItem(4).Checked = False
                End If
            End If

        End With
    End Sub
    ''' <summary>
    ''' Does the same refresh as UpdateBilderSubMenuItems and has the same precondition:
    ''' PageMenuItem(1..14) must already exist.
    ''' </summary>
    Public Sub UpdatePageMenuToolstrip()
        Dim i As Integer
        Dim MyForm As HuvudFormulär

        MyForm = HuvudFormulär
        With MyForm
            For i = 1 To 14
                .PageMenuItem(i).Text = BildEgenskaper(i).ÖverskriftText
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Reads the page number from the Tag. BytBild is called with the old and new page only when
    ''' they differ, so clicking the current page does not reload it. The check marks are refreshed
    ''' in every case.
    ''' </summary>
    Private Sub PageMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ClickedPage As Integer
        Dim tmsi As System.Windows.Forms.ToolStripMenuItem
        tmsi = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            ClickedPage = CInt(tmsi.Tag)
            If ClickedPage <> BasicInfo.VBild Then
                .BytBild(BasicInfo.VBild, ClickedPage)
            End If
            UpdateMenuToolstripCheckmarks()
        End With
    End Sub
    ''' <summary>
    ''' Flips Reg.Procent, then recomputes BeräknaSlope and refreshes the status of all eight
    ''' controller forms, so every controller reflects the new setting, including those not shown on
    ''' this page.
    ''' </summary>
    Private Sub PercentToolstripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Reg.Procent = Not Reg.Procent
        UpdateMenuToolstripCheckmarks()
        Dim i As Integer
        For i = 1 To 8
            BeräknaSlope(i)
            RegForm(i).UpdateRegFormStatus()
        Next i
    End Sub
    Private Sub AvslutaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        With MyForm
            For i = 1 To 8
                RegForm(i).RegBildUpdateTimer.Enabled = False

                Reg.Regulator(i).LåglarmStatus = AlarmStatus.Inaktiv
                Reg.Regulator(i).HöglarmStatus = AlarmStatus.Inaktiv
                Reg.Regulator(i).SenasteLarmTyp = AlarmStatus.Inaktiv
            Next i
            DebugForm.Close()
            LastInfo.SparaNyaLastvärden()
            If BasicInfo.PMode = ProgramModes.Driftläge Then
                For i = 1 To 10
                    HuvudFormulär.LastTimer(i).Dispose()
                Next i
            End If
            If BasicInfo.PMode = ProgramModes.Configuration Then
                BasicMethod.StoreVisibleObjectPositions(True)
            End If
            If BasicInfo.PMode = ProgramModes.Driftläge Then
                .Dispose_Reg_Trend_Last_Knapp_BinRuta()
            End If
            Blocks.DisposeDeadTimeFunctionBlocks()

            BasicInfo.PMode = 0
            HuvudFormulär.Dispose()
            LarmFormulär.Dispose()
            Larmlista = Nothing

            .GrafikTimer.Enabled = False
            .AlarmTimer.Enabled = False
        End With

    End Sub
    ''' <summary>
    ''' Decodes the Tag into one of three ranges (1–8, 9–20, 21–30) and flips that object's
    ''' visibility for the current page only. When an object is hidden, its position is stored
    ''' before it disappears, so showing it again on this page restores where it was.
    ''' </summary>
    Private Sub DisplayToolstripSubMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Nr As Integer
        Dim tmsi As System.Windows.Forms.ToolStripMenuItem
        tmsi = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        Nr = CInt(tmsi.Tag)
        If Nr > 0 And Nr < 9 Then
            ' Controllers are placed with PlaceraRegulator(True) each time they are shown, after
            ' the form has been made visible.
            Reg.Regulator(Nr).Synlig(BasicInfo.VBild) = Not Reg.Regulator(Nr).Synlig(BasicInfo.VBild)
            If Reg.Regulator(Nr).Synlig(BasicInfo.VBild) Then
                RegForm(Nr).Visible = True
                RegForm(Nr).PlaceraRegulator(True)
            Else
                RegForm(Nr).Visible = False
            End If
        End If
        If Nr > 8 And Nr < 21 Then
            ' For trends, the chart's and the y-axis label's resize multipliers are set to 1.0
            ' both before and after the form becomes visible. ApplyTrendConfiguration then applies
            ' the settings for the current page.
            Trend(Nr - 8).Synlig(BasicInfo.VBild) = Not Trend(Nr - 8).Synlig(BasicInfo.VBild)
            If Trend(Nr - 8).Synlig(BasicInfo.VBild) Then
                TrendChartForm(Nr - 8).UserChartControl11.SetResizeMultiplier(1.0)
                TrendChartForm(Nr - 8).UserChartControl11.yAxisLab.SetResizeMultiplier(1.0)
                TrendChartForm(Nr - 8).Visible = True

                TrendChartForm(Nr - 8).UserChartControl11.SetResizeMultiplier(1.0)
                TrendChartForm(Nr - 8).UserChartControl11.yAxisLab.SetResizeMultiplier(1.0)

                TrendChartForm(Nr - 8).ApplyTrendConfiguration(BasicInfo.VBild)

            Else
                ' The trend area is stored for this page before the form is hidden, while its size
                ' and position can still be read.
                Trend(Nr - 8).TrendAreaPosAndSize.StoreTrendRutaPosAndSize(BasicInfo.VBild)
                TrendChartForm(Nr - 8).Visible = False
            End If
        End If
        If Nr > 20 And Nr < 31 Then
            ' For loads, the label is shown, sized for this page, styled and brought to the front
            ' so it is not covered by other controls. For example, Tag 25 works on
            ' LastInfo.Last(5).
            LastInfo.Last(Nr - 20).Synlig(BasicInfo.VBild) = Not LastInfo.Last(Nr - 20).Synlig(BasicInfo.VBild)
            If LastInfo.Last(Nr - 20).Synlig(BasicInfo.VBild) Then
                LastInfo.Last(Nr - 20).LastLabel.Visible = True
                LastInfo.Last(Nr - 20).LastLabelArea.SetLastLabelSizeAndPos((Nr - 20), BasicInfo.VBild)
                LastInfo.Last(Nr - 20).SetLastLabelProperties(BasicInfo.VBild)

                LastInfo.Last(Nr - 20).LastLabel.BringToFront()

            Else
                LastInfo.Last(Nr - 20).LastLabelArea.StoreLastrutaPosAndSize(BasicInfo.VBild)
                LastInfo.Last(Nr - 20).LastLabel.Visible = False
            End If
        End If
        UpdateMenuToolstripCheckmarks()
    End Sub
    ''' <summary>
    ''' Flips the button's use flag for the current page. A shown button is brought to the front,
    ''' sized for this page and captioned "Knapp" followed by Str(Nr), which gives "Knapp 3" for Tag
    ''' 3 because of Str's leading space. Before a button is hidden, SparaKnappPos records its
    ''' position.
    ''' </summary>
    Private Sub KnapptoolstripSubMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Nr As Integer
        Dim tmsi As System.Windows.Forms.ToolStripMenuItem
        tmsi = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär

        Nr = CInt(tmsi.Tag)
        BinKnapp(Nr).Använd(BasicInfo.VBild) = Not BinKnapp(Nr).Använd(BasicInfo.VBild)
        If BinKnapp(Nr).Använd(BasicInfo.VBild) Then
            BinButton(Nr).Visible = True
            BinButton(Nr).BringToFront()
            BinKnapp(Nr).SetKnappSizeAndPos(BasicInfo.VBild)
            BinButton(Nr).Text = "Knapp" + Str(Nr)
        Else
            MyForm.SparaKnappPos(Nr)
            BinButton(Nr).Visible = False
        End If
        UpdateMenuToolstripCheckmarks()
        MyForm = Nothing


    End Sub
    ''' <summary>
    ''' Flips the binary box's visibility for the current page. When it is shown, its size and
    ''' position are set from BinärRutaInfo for that page.
    ''' </summary>
    Private Sub BinärRutatoolstripSubMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Nr As Integer
        Dim tmsi As System.Windows.Forms.ToolStripMenuItem
        tmsi = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        Nr = CInt(tmsi.Tag)
        BinärRutaInfo(Nr).Synlig(BasicInfo.VBild) = Not BinärRutaInfo(Nr).Synlig(BasicInfo.VBild)
        If BinärRutaInfo(Nr).Synlig(BasicInfo.VBild) Then
            BinrutaForm(Nr).Visible = True
            BinärRutaInfo(Nr).SetBinRutaSizeAndPos(BasicInfo.VBild)

        Else
            BinrutaForm(Nr).Visible = False
        End If
        UpdateMenuToolstripCheckmarks()
    End Sub
    ''' <summary>
    ''' Dispatches on the Tag set in CreateToolstripMenu. Tag 1 opens pages, 2 colours, 3 boxes, 4
    ''' binary boxes, 5 trend, 6 global PID, 7 alarm window and 8 binary alarms. Tags outside 1–8 do
    ''' nothing.
    ''' </summary>
    Private Sub PropertiestoolstripSubMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Nr As Integer
        Dim tmsi As System.Windows.Forms.ToolStripMenuItem
        tmsi = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        Nr = CInt(tmsi.Tag)
        Select Case Nr
            Case 1
                BilderPropertiestoolstripSubMenuItem()
            Case 2
                FärgerPropertiestoolstripSubMenuItem()
            Case 3
                RutaPropertiestoolstripSubMenuItem()
            Case 4
                BinärRutaPropertiestoolstripSubMenuItem()
            Case 5
                TrendRutaPropertiestoolstripSubMenuItem()
            Case 6
                PID_GlobaltPropertiestoolstripSubMenuItem()
            Case 7
                LarmFönsterPropertiestoolstripSubMenuItem()
            Case 8
                BinLarmPropertiestoolstripSubMenuItem()
        End Select
    End Sub
    Private Sub BilderPropertiestoolstripSubMenuItem()
        Dim BildEgenskaperDialog As New BildEgenskaperFormulär
        BildEgenskaperDialog.ShowDialog()
    End Sub
    Private Sub FärgerPropertiestoolstripSubMenuItem()
        Dim FärgEgenskaperDialog As New FärgEgenskaperFormulär
        FärgEgenskaperDialog.ShowDialog()
    End Sub
    Private Sub RutaPropertiestoolstripSubMenuItem()

        ' The box properties dialog is given ARP.
        Dim RutEgenskaperDialog As New RutEgenskaperFormulär(ARP)
        RutEgenskaperDialog.ShowDialog()
    End Sub
    Private Sub BinärRutaPropertiestoolstripSubMenuItem()
        ' A binary-box dialog opens only when ABP is positive; otherwise the user gets a message.
        ' The dialog also receives the current page.
        If ABP > 0 Then
            Dim MyBinRutaSetDialog As New BinärRutaSetFormulär(ABP, BasicInfo.VBild)
            MyBinRutaSetDialog.ShowDialog()
        Else
            MsgBox("Ingen Binärruta vald")
        End If
    End Sub
    Private Sub TrendRutaPropertiestoolstripSubMenuItem()
        ' The trend dialog requires ATP to be positive.
        If ATP > 0 Then
            TR_VAL_GEM_EG.ShowDialog()
        Else
            MsgBox("Ingen Trendruta vald")
        End If
    End Sub

    Private Sub PID_GlobaltPropertiestoolstripSubMenuItem()
        ' The global PID form is opened modeless with Show, unlike the other property dialogs
        ' here, which use ShowDialog.
        PIDGlobaltForm.Show()
    End Sub
    Private Sub LarmFönsterPropertiestoolstripSubMenuItem()
        LarmInstForm.ShowDialog()
    End Sub
    Private Sub BinLarmPropertiestoolstripSubMenuItem()
        Dim MyBinLarmForm As New BinLarmSetupFormulär
        MyBinLarmForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' The graphics list opens only while Grafik.EditFormOpen is False; otherwise the user just
    ''' hears a beep.
    ''' </summary>
    Private Sub GrafiktoolstripSubMenuItem_Click()
        If Grafik.EditFormOpen = False Then
            GrafikListaFormulär.Show()
        Else
            Beep()
        End If
    End Sub
    ''' <summary>
    ''' Tags 1–4 open the alarm window, acknowledge, clear the alarm list and toggle the alarm
    ''' sound. Tag 4 flips LarmHantering.SoundUsed, and its check mark is then set both directly and
    ''' by the full refresh.
    ''' </summary>
    Private Sub LarmFönstertoolstripSubMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Nr As Integer
        Dim tmsi As System.Windows.Forms.ToolStripMenuItem
        tmsi = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        Nr = CInt(tmsi.Tag)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        Select Case Nr
            Case 1
                LarmFormulär.Show()
            Case 2
                LarmHantering.KvitteraLarm()
            Case 3
                LarmHantering.RensaLarmLista()
            Case 4
                LarmHantering.SoundUsed = Not LarmHantering.SoundUsed
                If LarmHantering.SoundUsed Then
                    MyForm.LarmfönstertoolstripSubMenuItem(4).Checked = True
                Else
                    MyForm.LarmfönstertoolstripSubMenuItem(4).Checked = False
                End If
                UpdateMenuToolstripCheckmarks()
        End Select

        MyForm = Nothing
    End Sub
    ''' <summary>
    ''' The same Tag means different things depending on BasicInfo.JALVELIN_PC, in step with the
    ''' layout chosen in CreateToolstripMenu. "Om" is Tag 4 without the flag and Tag 6 with it. Tag
    ''' 2 starts the Windows calculator as a separate process.
    ''' </summary>
    Private Sub HjälpToolstripSubMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Nr As Integer
        Dim tmsi As System.Windows.Forms.ToolStripMenuItem
        tmsi = CType(sender, System.Windows.Forms.ToolStripMenuItem)

        Nr = CInt(tmsi.Tag)
        If Not BasicInfo.JALVELIN_PC Then
            Select Case Nr
                ' The performance panel is shown or removed by ShowPrestandaForm, but
                ' IOCommand.ShowPrestandaForm is set to True on every click.
                Case 1
                    ShowPrestandaForm()
                    IOCommand.ShowPrestandaForm = True
                Case 2
                    System.Diagnostics.Process.Start("calc")
                Case 3
                    ShowDebugForm()
                Case 4
                    AboutBox.ShowDialog()
            End Select
        Else
            Select Case Nr
                Case 1
                    ShowPrestandaForm()
                    IOCommand.ShowPrestandaForm = True
                Case 2
                    System.Diagnostics.Process.Start("calc")
                Case 3
                    ShowDebugForm()
                Case 4
                    ' The I/O-board item toggles IOCommand.ShowIOStatusForm according to the card
                    ' type. Type 3 shows or hides K8061StatusPanel, types 4 and 5 use the Arduino
                    ' panel, and type 6 uses the Propeller panel. Any other card type leaves the
                    ' flag unchanged, and the check mark is refreshed in every case.
                    If IOCommand.IO_Korttyp = IOKorttyper.Velleman Then
                        IOCommand.ShowIOStatusForm = Not IOCommand.ShowIOStatusForm
                        If IOCommand.ShowIOStatusForm = True Then
                            K8061statusFormulär.ShowK8061StatusPanel()
                            HuvudFormulär.K8061StatusPanel.Visible = True
                        Else
                            HuvudFormulär.K8061StatusPanel.Visible = False
                        End If
                    End If
                    If IOCommand.IO_Korttyp = IOKorttyper.Arduinokort Or IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50 Then
                        IOCommand.ShowIOStatusForm = Not IOCommand.ShowIOStatusForm
                        If IOCommand.ShowIOStatusForm = True Then
                            ShowArduinoBGForm()
                        Else
                            CloseArduinoBGForm()
                        End If
                    End If
                    If IOCommand.IO_Korttyp = IOKorttyper.Propeller Then
                        IOCommand.ShowIOStatusForm = Not IOCommand.ShowIOStatusForm
                        If IOCommand.ShowIOStatusForm = True Then
                            ShowPropellerBGForm()
                        ElseIf HuvudFormulär.PropellerPanel IsNot Nothing Then
                            ShowPropellerBGForm()
                        End If

                    End If
                    UpdateMenuToolstripCheckmarks()
                Case 5
                    ShowLinForm()
                Case 6
                    AboutBox.ShowDialog()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Detaches the Arduino form from its panel, hides the panel and clears
    ''' HuvudFormulär.ArduinoPanel, so the next ShowArduinoBGForm call builds a new panel. The form
    ''' itself is only hidden, not disposed, so it can be added again later.
    ''' </summary>
    Public Sub CloseArduinoBGForm()
        If HuvudFormulär.ArduinoPanel IsNot Nothing Then
            If Arduino.ArduinoBGForm IsNot Nothing Then
                HuvudFormulär.ArduinoPanel.Controls.Remove(Arduino.ArduinoBGForm)
                HuvudFormulär.ArduinoPanel.Hide()
                HuvudFormulär.ArduinoPanel = Nothing
                Arduino.ArduinoBGForm.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles the debug view. When no panel exists, a new DebugForm is hosted as a child control
    ''' inside a bordered panel on the main form. The panel is 60% of the work area and centred: a
    ''' 1600×900 area gives 960×540 at Left 320, Top 180. Otherwise the form and panel are disposed
    ''' and both references cleared, so the next call starts fresh.
    ''' </summary>
    Private Sub ShowDebugForm()
        If HuvudFormulär.DebugPanel Is Nothing Then
            MyDebugForm = New DebugForm
            ' A Form can only be added to another control's Controls collection once TopLevel is
            ' False; WinForms rejects a top-level form there.
            MyDebugForm.TopLevel = False
            HuvudFormulär.DebugPanel = New Panel
            HuvudFormulär.DebugPanel.BackColor = BlockLista.DebugColor
            HuvudFormulär.DebugPanel.BorderStyle = BorderStyle.FixedSingle
            ' These handlers let the user drag and resize the panel, because the hosted form sits
            ' inside the panel rather than in a window of its own.
            AddHandler HuvudFormulär.DebugPanel.MouseDown, AddressOf HandleDebugPanelMouseDown
            AddHandler HuvudFormulär.DebugPanel.MouseMove, AddressOf HandleDebugPanelMouseMove
            AddHandler HuvudFormulär.DebugPanel.MouseUp, AddressOf HandleDebugPanelMouseUp
            AddHandler HuvudFormulär.DebugPanel.Click, AddressOf HandleDebugPanelClick
            HuvudFormulär.Controls.Add(HuvudFormulär.DebugPanel)
            HuvudFormulär.DebugPanel.Width = BasicInfo.WorkArea.Width * 0.6
            HuvudFormulär.DebugPanel.Height = BasicInfo.WorkArea.Height * 0.6
            HuvudFormulär.DebugPanel.Controls.Add(MyDebugForm)
            MyDebugForm.Show()
            HuvudFormulär.DebugPanel.BringToFront()
            HuvudFormulär.DebugPanel.Left = BasicInfo.WorkArea.Width / 2 - HuvudFormulär.DebugPanel.Width / 2
            HuvudFormulär.DebugPanel.Top = BasicInfo.WorkArea.Height / 2 - HuvudFormulär.DebugPanel.Height / 2
            ' The inner form is laid out only after the panel has its final size, because
            ' SetDebugFormSize derives the form's size from the panel.
            SetDebugFormSize()
        Else
            If My.Forms.m_DebugForm IsNot Nothing Then
                DebugForm.Dispose()
                DebugForm = Nothing
                HuvudFormulär.DebugPanel.Dispose()
                HuvudFormulär.DebugPanel = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hosts the existing Arduino form in a new panel, or removes it again on the next call. The
    ''' panel is 30 pixels larger than the form in each direction, which matches the 15-pixel margin
    ''' that SetArduinoBGFormSize puts on each side.
    ''' </summary>
    Private Sub ShowArduinoBGForm()
        If HuvudFormulär.ArduinoPanel Is Nothing Then
            Arduino.ArduinoBGForm.TopLevel = False
            ' Its window was made (and hidden) at configuration load, so Mono disabled it with the
            ' other forms when HuvudFormulär was opened with ShowDialog.
            Arduino.ArduinoBGForm.Enabled = True
            HuvudFormulär.ArduinoPanel = New Panel
            HuvudFormulär.ArduinoPanel.BorderStyle = BorderStyle.FixedSingle
            HuvudFormulär.Controls.Add(HuvudFormulär.ArduinoPanel)
            HuvudFormulär.ArduinoPanel.Width = Arduino.ArduinoBGForm.Width + 30
            HuvudFormulär.ArduinoPanel.Height = Arduino.ArduinoBGForm.Height + 30
            HuvudFormulär.ArduinoPanel.Controls.Add(Arduino.ArduinoBGForm)
            Arduino.ArduinoBGForm.Show()
            HuvudFormulär.ArduinoPanel.BringToFront()
            HuvudFormulär.ArduinoPanel.Left = BasicInfo.WorkArea.Width / 2 - HuvudFormulär.ArduinoPanel.Width / 2
            HuvudFormulär.ArduinoPanel.Top = Math.Max(BasicInfo.WorkArea.Height / 2 - HuvudFormulär.ArduinoPanel.Height / 2, HuvudFormulär.MenuStrip1.Bottom)
            SetArduinoBGFormSize()
        Else
            If Arduino.ArduinoBGForm IsNot Nothing Then
                HuvudFormulär.ArduinoPanel.Controls.Remove(Arduino.ArduinoBGForm)
                HuvudFormulär.ArduinoPanel = Nothing
                Arduino.ArduinoBGForm.Visible = False

            End If
        End If
    End Sub
    ''' <summary>
    ''' Hosts the existing serial form in a new PropellerPanel with the same 30-pixel allowance and
    ''' centring as the Arduino panel, or removes it again on the next call. SetPropellerBGFormSize
    ''' then offsets it by 15 pixels.
    ''' </summary>
    Private Sub ShowPropellerBGForm()
        If HuvudFormulär.PropellerPanel Is Nothing Then
            PropBGSerialform.TopLevel = False
            HuvudFormulär.PropellerPanel = New Panel
            HuvudFormulär.PropellerPanel.BorderStyle = BorderStyle.FixedSingle
            HuvudFormulär.Controls.Add(HuvudFormulär.PropellerPanel)
            HuvudFormulär.PropellerPanel.Width = PropBGSerialform.Width + 30
            HuvudFormulär.PropellerPanel.Height = PropBGSerialform.Height + 30
            HuvudFormulär.PropellerPanel.Controls.Add(PropBGSerialform)
            PropBGSerialform.Show()
            HuvudFormulär.PropellerPanel.BringToFront()
            HuvudFormulär.PropellerPanel.Left = BasicInfo.WorkArea.Width / 2 - HuvudFormulär.PropellerPanel.Width / 2
            HuvudFormulär.PropellerPanel.Top = BasicInfo.WorkArea.Height / 2 - HuvudFormulär.PropellerPanel.Height / 2
            SetPropellerBGFormSize()
        Else
            HuvudFormulär.PropellerPanel.Controls.Remove(PropBGSerialform)
            HuvudFormulär.PropellerPanel.Hide()
            HuvudFormulär.PropellerPanel = Nothing
            PropBGSerialform.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Records where, relative to the panel's top-left corner, the drag started, using screen
    ''' coordinates. HandleDebugPanelMouseMove subtracts this offset so the panel moves without
    ''' jumping.
    ''' </summary>
    Private Sub HandleDebugPanelMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        HuvudFormulär.off.X = Control.MousePosition.X - HuvudFormulär.DebugPanel.Left
        HuvudFormulär.off.Y = Control.MousePosition.Y - HuvudFormulär.DebugPanel.Top
    End Sub
    ''' <summary>
    ''' Decides from the mouse's distance to the panel's right and bottom edges whether this is a
    ''' move or a resize. Within 25 pixels of both edges it is the corner, of the bottom edge only a
    ''' height change, and of the right edge only a width change. The corner is tested first, so it
    ''' wins where both edges are near. The cursor changes to show which action applies.
    ''' </summary>
    Private Sub HandleDebugPanelMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim br As Point
        br.X = HuvudFormulär.DebugPanel.Right
        br.Y = HuvudFormulär.DebugPanel.Bottom
        Dim DxBR As Integer = Math.Abs(br.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
        ' The vertical test subtracts the form's Top and the menu strip height from the screen Y
        ' before comparing it with Bottom. With Bottom 600, Top 20, a menu 24 high and the mouse
        ' at Y 640, the distance is |600 − 596| = 4, so the bottom edge is hit.
        Dim DyBR As Integer = Math.Abs(br.Y - Control.MousePosition.Y + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)
        Dim right_bottom_corner As Boolean
        Dim bottom_line As Boolean
        Dim right_line As Boolean
        If DxBR < 25 And DyBR < 25 Then
            sender.Cursor = Cursors.Cross
            right_bottom_corner = True
            bottom_line = False
            right_line = False
        Else
            If DyBR < 25 Then
                sender.Cursor = Cursors.HSplit
                right_bottom_corner = False
                bottom_line = True
                right_line = False
            Else
                If DxBR < 25 Then
                    sender.Cursor = Cursors.VSplit
                    right_bottom_corner = False
                    bottom_line = False
                    right_line = True
                Else
                    right_bottom_corner = False
                    bottom_line = False
                    right_line = False
                    sender.Cursor = Cursors.Arrow
                End If
            End If
        End If
        ' Changes apply only while the left button is held. A resize sets Width or Height to e.X
        ' or e.Y, the mouse position inside the panel, so dragging to e.X = 500 makes the panel
        ' 500 pixels wide.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not right_bottom_corner Then
                If Not bottom_line Then
                    If Not right_line Then
                        HuvudFormulär.DebugPanel.Left = Control.MousePosition.X - HuvudFormulär.off.X
                        HuvudFormulär.DebugPanel.Top = Control.MousePosition.Y - HuvudFormulär.off.Y
                    Else
                        HuvudFormulär.DebugPanel.Width = e.X
                    End If
                Else
                    HuvudFormulär.DebugPanel.Height = e.Y
                End If
            Else
                HuvudFormulär.DebugPanel.Width = e.X
                HuvudFormulär.DebugPanel.Height = e.Y
            End If
        End If
    End Sub
    ''' <summary>
    ''' After a drag or resize ends, the hosted form is fitted to the panel's new size.
    ''' </summary>
    Private Sub HandleDebugPanelMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        SetDebugFormSize()
    End Sub
    Private Sub HandleDebugPanelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        MyForm.DebugPanel.BringToFront()
    End Sub
    ''' <summary>
    ''' Fits the debug form inside its panel with a 15-pixel margin on each side. Width comes from
    ''' the panel's client width and height from its outer height. The grid starts below the form's
    ''' menu at 97% of the form width and is 105 pixels shorter than the client area. For example, a
    ''' client width of 960 gives a form 930 wide and a grid 902 wide.
    ''' </summary>
    Public Sub SetDebugFormSize()
        Dim FormMargin As Integer
        FormMargin = 15
        ' The layout runs only while the default DebugForm instance exists, so calls after the
        ' panel has been closed do nothing.
        If My.Forms.m_DebugForm IsNot Nothing Then
            MyDebugForm.Left = FormMargin
            MyDebugForm.Top = FormMargin
            MyDebugForm.Width = HuvudFormulär.DebugPanel.ClientRectangle.Width - 2 * FormMargin
            MyDebugForm.Height = HuvudFormulär.DebugPanel.Height - 2 * FormMargin
            MyDebugForm.Refresh()
            MyDebugForm.DataGridView1.Top = MyDebugForm.MenuStrip1.Height
            MyDebugForm.DataGridView1.Width = MyDebugForm.Width * 0.97
            MyDebugForm.DataGridView1.Height = MyDebugForm.ClientRectangle.Height - 105
            MyDebugForm.PlacePanel1()
            MyDebugForm.SetColumnWidths()
        End If
    End Sub
    ''' <summary>
    ''' Only moves the Arduino form to the 15-pixel margin. Its size is left as it is, because
    ''' ShowArduinoBGForm sizes the panel to fit the form.
    ''' </summary>
    Public Sub SetArduinoBGFormSize()
        Dim FormMargin As Integer
        FormMargin = 15
        If Arduino.ArduinoBGForm IsNot Nothing Then
            Arduino.ArduinoBGForm.Left = FormMargin
            Arduino.ArduinoBGForm.Top = FormMargin
            Arduino.ArduinoBGForm.Refresh()

        End If
    End Sub
    Public Sub SetPropellerBGFormSize()
        Dim FormMargin As Integer
        FormMargin = 15
        If PropBGSerialform IsNot Nothing Then
            PropBGSerialform.Left = FormMargin
            PropBGSerialform.Top = FormMargin
            PropBGSerialform.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Toggles the linearisation panel. Opening first asks the user, through a modal LinSelectForm,
    ''' to pick a table. If BlockLista.SelectedLinTable is still 0 afterwards, nothing is created.
    ''' Otherwise a LinForm without border controls is hosted in a draggable panel that is 60% of
    ''' the work area and centred, with its own OK and Close buttons hidden.
    ''' </summary>
    Private Sub ShowLinForm()
        If HuvudFormulär.LinPanel Is Nothing Then
            Dim MyLinSelectForm As New LinSelectForm
            MyLinSelectForm.ShowDialog()
            If BlockLista.SelectedLinTable = 0 Then Exit Sub
            MyLinForm = New LinForm(True)
            MyLinForm.ControlBox = False
            MyLinForm.FormBorderStyle = FormBorderStyle.FixedToolWindow
            MyLinForm.TopLevel = False
            HuvudFormulär.LinPanel = New Panel
            HuvudFormulär.LinPanel.BorderStyle = BorderStyle.FixedSingle
            AddHandler HuvudFormulär.LinPanel.MouseDown, AddressOf HandleLinPanelMouseDown
            AddHandler HuvudFormulär.LinPanel.MouseMove, AddressOf HandleLinPanelMouseMove
            AddHandler HuvudFormulär.LinPanel.MouseUp, AddressOf HandleLinPanelMouseUp
            AddHandler HuvudFormulär.LinPanel.Click, AddressOf HandleLinPanelClick
            HuvudFormulär.Controls.Add(HuvudFormulär.LinPanel)
            HuvudFormulär.LinPanel.Width = BasicInfo.WorkArea.Width * 0.6
            HuvudFormulär.LinPanel.Height = BasicInfo.WorkArea.Height * 0.6

            HuvudFormulär.LinPanel.Controls.Add(MyLinForm)
            MyLinForm.Show()
            ' The buttons are hidden after Show, once the form has loaded as a child of the panel,
            ' and the panel is closed through the Help menu instead.
            MyLinForm.OKButton.Visible = False
            MyLinForm.CloseButton.Visible = False
            HuvudFormulär.LinPanel.BringToFront()
            HuvudFormulär.LinPanel.Left = BasicInfo.WorkArea.Width / 2 - HuvudFormulär.LinPanel.Width / 2
            HuvudFormulär.LinPanel.Top = BasicInfo.WorkArea.Height / 2 - HuvudFormulär.LinPanel.Height / 2
            SetLinFormSize()
        Else
            Dim MyCurrentForm As Object
            Dim LinFormName As String = GetType(LinForm).Name
            MyCurrentForm = Nothing
            With System.Windows.Forms.Application.OpenForms()
                ' Finds the first open form whose type name equals LinForm's. FirstOrDefault
                ' yields Nothing when none is open, and in that case the panel and its reference
                ' are left in place.
                MyCurrentForm = (From w In .Cast(Of Object)() Where CType(w, Form).GetType.Name = LinFormName Select w).FirstOrDefault
            End With
            If MyCurrentForm IsNot Nothing Then
                ' The call is late-bound because MyCurrentForm is typed Object, which Option
                ' Strict Off allows.
                MyCurrentForm.dispose()
                MyCurrentForm = Nothing
                HuvudFormulär.LinPanel.Dispose()
                HuvudFormulär.LinPanel = Nothing

            End If
        End If
    End Sub
    Private Sub HandleLinPanelMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        SetLinFormSize()
    End Sub
    Private Sub HandleLinPanelMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        HuvudFormulär.off.X = Control.MousePosition.X - HuvudFormulär.LinPanel.Left
        HuvudFormulär.off.Y = Control.MousePosition.Y - HuvudFormulär.LinPanel.Top
    End Sub
    ''' <summary>
    ''' Fits the linearisation form into its panel with a 15-pixel margin and removes its border. It
    ''' then lays out its input items for the number of break points in the currently selected
    ''' table, so SelectedLinTable must still be valid here.
    ''' </summary>
    Public Sub SetLinFormSize()
        Dim FormMargin As Integer
        FormMargin = 15
        If MyLinForm IsNot Nothing Then
            MyLinForm.FormBorderStyle = FormBorderStyle.None
            MyLinForm.Left = FormMargin
            MyLinForm.Top = FormMargin
            MyLinForm.Width = HuvudFormulär.LinPanel.ClientRectangle.Width - 2 * FormMargin
            MyLinForm.Height = HuvudFormulär.LinPanel.Height - 2 * FormMargin
            MyLinForm.ResizeItems(BlockLista.LinTabell(BlockLista.SelectedLinTable).NumberOfBreakPoints)
            MyLinForm.Refresh()
        End If

    End Sub
    Private Sub HandlePanelMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        HuvudFormulär.off.X = Control.MousePosition.X - HuvudFormulär.LinPanel.Left
        HuvudFormulär.off.Y = Control.MousePosition.Y - HuvudFormulär.LinPanel.Top
    End Sub
    ''' <summary>
    ''' Uses the same edge detection as the debug panel: within 25 pixels of the corner, the bottom
    ''' edge or the right edge the panel is resized, elsewhere it is moved. The vertical distance is
    ''' corrected by the form's Top and the menu strip height.
    ''' </summary>
    Private Sub HandleLinPanelMouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim br As Point
        br.X = HuvudFormulär.LinPanel.Right
        br.Y = HuvudFormulär.LinPanel.Bottom
        Dim DxBR As Integer = Math.Abs(br.X - HuvudFormulär.PointToClient(Control.MousePosition).X)
        Dim DyBR As Integer = Math.Abs(br.Y - Control.MousePosition.Y + HuvudFormulär.MenuStrip1.Height + HuvudFormulär.Top)
        Dim right_bottom_corner As Boolean
        Dim bottom_line As Boolean
        Dim right_line As Boolean
        If DxBR < 25 And DyBR < 25 Then
            sender.Cursor = Cursors.Cross
            right_bottom_corner = True
            bottom_line = False
            right_line = False
        Else
            If DyBR < 25 Then
                sender.Cursor = Cursors.HSplit
                right_bottom_corner = False
                bottom_line = True
                right_line = False
            Else
                If DxBR < 25 Then
                    sender.Cursor = Cursors.VSplit
                    right_bottom_corner = False
                    bottom_line = False
                    right_line = True
                Else
                    right_bottom_corner = False
                    bottom_line = False
                    right_line = False
                    sender.Cursor = Cursors.Arrow
                End If
            End If
        End If
        ' With the left button held, a resize takes the mouse position inside the panel as the new
        ' width or height. Otherwise the panel follows the mouse, using the offset stored on
        ' MouseDown.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not right_bottom_corner Then
                If Not bottom_line Then
                    If Not right_line Then
                        HuvudFormulär.LinPanel.Left = Control.MousePosition.X - HuvudFormulär.off.X
                        HuvudFormulär.LinPanel.Top = Control.MousePosition.Y - HuvudFormulär.off.Y
                    Else
                        HuvudFormulär.LinPanel.Width = e.X
                    End If
                Else
                    HuvudFormulär.LinPanel.Height = e.Y
                End If
            Else
                HuvudFormulär.LinPanel.Width = e.X
                HuvudFormulär.LinPanel.Height = e.Y
            End If
        End If
    End Sub
    Private Sub HandleLinPanelClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim MyForm As HuvudFormulär
        MyForm = HuvudFormulär
        MyForm.LinPanel.BringToFront()
    End Sub
    ''' <summary>
    ''' Toggles the performance panel. The panel is sized to the form's GroupBox3 plus 20 pixels of
    ''' width and 40 of height. Unlike the other floating panels it is not centred. A second call
    ''' disposes the form and panel and clears both references.
    ''' </summary>
    Private Sub ShowPrestandaForm()
        If HuvudFormulär.PrestandaPanel Is Nothing Then
            MyPrestandaForm = New PrestandaFormulär
            MyPrestandaForm.TopLevel = False
            HuvudFormulär.PrestandaPanel = New Panel
            HuvudFormulär.PrestandaPanel.BorderStyle = BorderStyle.FixedSingle
            HuvudFormulär.Controls.Add(HuvudFormulär.PrestandaPanel)
            HuvudFormulär.PrestandaPanel.Width = MyPrestandaForm.GroupBox3.Right + 20
            HuvudFormulär.PrestandaPanel.Height = MyPrestandaForm.GroupBox3.Bottom + 40
            HuvudFormulär.PrestandaPanel.Controls.Add(MyPrestandaForm)
            MyPrestandaForm.Show()
            HuvudFormulär.PrestandaPanel.BringToFront()
            SetPrestandaFormSize()

        Else
            If MyPrestandaForm IsNot Nothing Then
                MyPrestandaForm.Dispose()
                MyPrestandaForm = Nothing
                HuvudFormulär.PrestandaPanel.Dispose()
                HuvudFormulär.PrestandaPanel = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' This panel uses a 3-pixel margin, not the 15 pixels used for the other hosted forms.
    ''' </summary>
    Public Sub SetPrestandaFormSize()
        Dim FormMargin As Integer
        FormMargin = 3
        If MyPrestandaForm IsNot Nothing Then
            MyPrestandaForm.Left = FormMargin
            MyPrestandaForm.Top = FormMargin
            MyPrestandaForm.Width = HuvudFormulär.PrestandaPanel.ClientRectangle.Width - 2 * FormMargin
            MyPrestandaForm.Height = HuvudFormulär.PrestandaPanel.Height - 2 * FormMargin
            MyPrestandaForm.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Opens the alarm-limit dialog only when ARP is between 1 and 8 and that controller's RegTyp
    ''' is Regulator, PID_Reg or Intern_Analys. The type is read only inside the range check, so an
    ''' ARP of 0 never indexes Reg.Regulator.
    ''' </summary>
    Private Sub LarmgränserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arp_rtyp As Integer
        Dim regulator_ok As Boolean = False
        If ARP > 0 And ARP < 9 Then
            'Kontrollera att vald regulatorvald är av "korrekt" typ, Reg / PID, Intern Analys
            arp_rtyp = Reg.Regulator(ARP).RegTyp
            If arp_rtyp = RegulatorTypeEnum.Regulator Or arp_rtyp = RegulatorTypeEnum.PID_Reg Or arp_rtyp = RegulatorTypeEnum.Intern_Analys Then
                regulator_ok = True
            End If
        End If
        If Not regulator_ok Then
            MsgBox("Ingen regulator vald !", , "Inställning av larmgränser för regulator")
        Else
            Dim MyForm As HuvudFormulär
            MyForm = HuvudFormulär
            Dim MyLarmSetDialog As New LarmSetFormulär(MyForm.Tag)
            MyLarmSetDialog.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Accepts PID_Reg and Intern_Analys only, so a plain Regulator, which the alarm-limit item
    ''' does accept, gets the "Ingen Regulator Vald" message here. The dialog is kept in the
    ''' module-level PIDsetForm and opened modally for ARP.
    ''' </summary>
    Private Sub PIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim arp_rtyp As Integer
        Dim regulator_ok As Boolean = False
        If ARP > 0 And ARP < 9 Then
            'Kontrollera att vald regulatorvald är av "korrekt" typ, PID, Intern Analys
            arp_rtyp = Reg.Regulator(ARP).RegTyp
            If arp_rtyp = RegulatorTypeEnum.PID_Reg Or arp_rtyp = RegulatorTypeEnum.Intern_Analys Then
                regulator_ok = True
            End If
        End If

        If Not regulator_ok Then
            MsgBox("Ingen Regulator Vald", , "PID-Inställningar för regulator")
        Else
            PIDsetForm = New PIDSetFormulär(ARP)
            PIDsetForm.ShowDialog()
        End If
    End Sub
    Private Sub OmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox.ShowDialog()
    End Sub
    Private Sub DebugToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DebugForm.Show()
        SetDebugFormSize()
    End Sub
    Private Sub VisaGrafikListaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Grafik.EditFormOpen = False Then
            GrafikListaFormulär.Show()
        Else
            Beep()
        End If
    End Sub
    Private Sub ÖppnaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LarmFormulär.Show()
    End Sub
    Private Sub KvitteraCtrlKToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LarmHantering.KvitteraLarm()
    End Sub
    Private Sub StängToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LarmHantering.RensaLarmLista()
    End Sub

End Module
