Option Explicit On
Option Strict On

Module HuvudformulärInitiateModule
   ''' <summary>
   ''' Builds every window and dynamic control for the current picture BasicInfo.VBild in a fixed
   ''' order: controllers, trends, load labels, binary buttons, binary panels, then graphics and
   ''' timers. Each later step reads flags the earlier ones set, such as Used, Placerad, Initierad
   ''' and RegRitade. Timers are enabled only at the end, so no tick runs against a half-built
   ''' controller.
   ''' </summary>
   Public Sub InitiateMainPage()
      Dim i As Int32
      Dim Index As Int32
      Dim c As Control

      With HuvudFormulär
         .LoadBackGroundImage()
         .ShowHeaderInfo(CStr(BasicInfo.VBild))
         ' Ändra bakgrundsfärg för samtliga documentfönster
         For Each c In HuvudFormulär.Controls
            ' Only the first MdiClient found is recoloured; Exit For stops the search there.
            If TypeOf c Is MdiClient Then
               c.BackColor = BildEgenskaper(BasicInfo.VBild).BGColor
               Exit For
            End If
         Next
         c = Nothing
         ' Ändra bakgrundsfärg för huvudfönstret = Mdi behällaren
         .BackColor = BildEgenskaper(BasicInfo.VBild).BGColor
         HuvudFormulär.WindowState = FormWindowState.Maximized
         HuvudFormulär.Refresh()
         RegulatorObjekt.CreateLarmLista()   ' Skapa larmlistan
         ' Göm alla invisiblar            
         For Index = 1 To 8
            ' Each controller form gets its index in its constructor and in Tag, so the form can
            ' be mapped back to Reg.Regulator(Index).
            RegForm(Index) = New RegulatorFormulär(Index)
            RegForm(Index).MdiParent = HuvudFormulär
            RegForm(Index).Tag = Index
            ' Kolla om invisibel och gömmm        
            For i = 1 To ClassBasicInfo.AntalBilder
               Reg.Regulator(Index).Placerad = False
               ' Used becomes True if the controller is visible in at least one of the 20
               ' pictures, and only those controllers get running timers further down.
               If Reg.Regulator(Index).Synlig(i) = True Then
                  Reg.Regulator(Index).Used = True
               Else
                  RegForm(Index).Hide()
               End If
            Next
         Next

         For Index = 1 To 8
            ' Placerad is cleared before PlaceraRegulator(True) and set afterwards, so the flag is
            ' False only while the form is being placed.
            Reg.Regulator(Index).Placerad = False
            RegForm(Index).PlaceraRegulator(True)
            Reg.Regulator(Index).Placerad = True
         Next

         ' Runs only after every form has been placed, because it redraws and initialises each
         ' controller. It refreshes the displayed status values, slope, D filter and D buffer,
         ' then marks the controller Initierad.
         For Index = 1 To 8
            RegForm(Index).Text = Reg.Regulator(Index).KretsNamn
            RegForm(Index).RitaRegObjekt(True)
            RegForm(Index).Show_MA_status()
            RegForm(Index).ShowLEstatus()
            RegForm(Index).ShowBorValue()
            RegForm(Index).ShowArvValue()
            RegForm(Index).Show_UtValue()
            BeräknaSlope(Index)
            Reg.Regulator(Index).CalcDFilter()
            Reg.Regulator(Index).CreateDBuffer(False)
            RegForm(Index).UppDateraBor()
            Reg.Regulator(Index).Initierad = True
            For i = 1 To ClassBasicInfo.AntalBilder
               If Reg.Regulator(Index).Synlig(i) = True Then Reg.Regulator(Index).Used = True
            Next i
         Next Index
         Reg.RegRitade = True
         For Index = 1 To 8
            ' SkalorRitade is cleared before BeräknaSkalor runs, and BeräknaSlope is called again
            ' after the scales are computed.
            RegForm(Index).SkalorRitade = False
            RegForm(Index).BeräknaSkalor()
            BeräknaSlope(Index)
         Next

         UpdateMenuToolstripCheckmarks()

         For Index = 1 To 8
            ' Final visibility is decided per picture: a controller is shown only if it is marked
            ' visible in the current VBild.
            If Reg.Regulator(Index).Synlig(BasicInfo.VBild) = False Then
               RegForm(Index).Hide()
            End If
         Next
         ' Hantera trenddiagram
         For Index = 1 To ClassBasicInfo.AntalTrender
            ' TrendCreated is cleared before the form is constructed. InitializeGraph runs before
            ' the form is shown and ApplyTrendConfiguration runs after Show, and only for trends
            ' visible in this picture.
            Trend(Index).TrendCreated = False
            TrendChartForm(Index) = New TrendChartFormulär(Index)
            TrendChartForm(Index).MdiParent = HuvudFormulär
            TrendChartForm(Index).UserChartControl11.InitializeGraph(Index)
            ' Str puts a leading space before positive numbers (5 gives " 5"), and CInt in the
            ' event handlers reads it back as 5.
            TrendChartForm(Index).Tag = Str(Index)
            If Trend(Index).Synlig(BasicInfo.VBild) = True Then
               TrendChartForm(Index).Show()
               TrendChartForm(Index).ApplyTrendConfiguration(BasicInfo.VBild)
            Else
               TrendChartForm(Index).Visible = False
            End If
         Next

         For Index = 1 To 10
            ' Each load label starts hidden and gets its four mouse handlers before it is added to
            ' the main form. Its properties, size and position for the current picture are then
            ' applied, and only after that is it shown or hidden.
            Dim Last As RegulatorObjekt.MyLabel = New RegulatorObjekt.MyLabel
            Last.Name = "LastLabel"
            Last.Visible = False
            Last.TextAlign = ContentAlignment.MiddleCenter
            AddHandler Last.Click, AddressOf HandleDynamicLabelClick
            AddHandler Last.MouseMove, AddressOf HandleDynamicLabelMouseMove
            AddHandler Last.MouseDown, AddressOf HandleDynamicLabelMouseDown
            AddHandler Last.MouseUp, AddressOf HandleDynamicLabelMouseUp
            LastInfo.Last(Index).LastLabel = Last
            ' The handlers find the label's LastInfo entry only through this Tag, so it must match
            ' the loop index.
            LastInfo.Last(Index).LastLabel.Tag = Str(Index)
            HuvudFormulär.Controls.Add(LastInfo.Last(Index).LastLabel)
            LastInfo.Last(Index).SetLastLabelProperties(BasicInfo.VBild)
            LastInfo.Last(Index).LastLabelArea.SetLastLabelSizeAndPos(Index, BasicInfo.VBild)
            If LastInfo.Last(Index).Synlig(BasicInfo.VBild) Then
               LastInfo.Last(Index).LastLabel.Show()
            Else
               LastInfo.Last(Index).LastLabel.Hide()
            End If
         Next
         ' Lägg till Bin knappar
         For Index = 1 To ClassBasicInfo.AntalKnappar
            ' The 20 binary buttons share one set of handlers. Each button's index is read back
            ' from Tag, and RegModul.BinButton(Index) is the array those handlers use.
            Dim BinButton As Button = New Button
            BinButton.Name = "BinButton"
            BinButton.Parent = HuvudFormulär
            BinButton.Visible = False
            AddHandler BinButton.MouseMove, AddressOf HandleDynamicButtonMouseMove
            AddHandler BinButton.MouseDown, AddressOf HandleDynamicBinButtonMouseDown
            AddHandler BinButton.MouseUp, AddressOf HandleDynamicButtonMouseUp
            AddHandler BinButton.LostFocus, AddressOf HandleDynamicButtonLostFocus
            BinButton.Tag = Str(Index)
            RegModul.BinButton(Index) = BinButton
            HuvudFormulär.Controls.Add(RegModul.BinButton(Index))
            BinKnapp(Index).SetButtonToolTip()
            ' Properties are applied before Show, and size and position after it, only for buttons
            ' used in the current picture. The others stay hidden.
            If BinKnapp(Index).Använd(BasicInfo.VBild) = True Then
               BinKnapp(Index).SetKnappProperties(BasicInfo.VBild)
               RegModul.BinButton(Index).Show()
               BinKnapp(Index).SetKnappSizeAndPos(BasicInfo.VBild)
            Else
               RegModul.BinButton(Index).Visible = False
            End If
         Next


         For Index = 1 To ClassBasicInfo.AntalBinärRutor
            BinärRutaInfo(Index).CreateBinRuta()
            BinärRutaInfo(Index).SetBinRutaProperties(BasicInfo.VBild)
            If BinärRutaInfo(Index).Synlig(BasicInfo.VBild) = True Then
               BinrutaForm(Index).Show()
            End If
            ' Size and position are set for every binary panel, whether or not it was shown.
            BinärRutaInfo(Index).SetBinRutaSizeAndPos(BasicInfo.VBild)
         Next

         ' PMode 1 is run mode. Under NIVE_PC the block timer starts only if the I/O object for
         ' the chosen card type exists: K8061 for type 3, which first builds its AD list, and
         ' Arduino for types 4 and 5. Without NIVE_PC it always starts.
         If BasicInfo.PMode = ProgramModes.Driftläge Then   ' Körning
            If BasicInfo.JALVELIN_PC Then
               If IOCommand.IO_Korttyp = IOKorttyper.Velleman Then
                  If K8061 Is Nothing = False Then
                     K8061.ByggADLista()
                     HuvudFormulär.BlockTimer.Enabled = True
                     ' Kortets arbetare läser in- och skriver utgångar via IOCommand
                     If Not BGWorkerForm.BackgroundWorker1.IsBusy Then
                        IOCommand.CounterStepSize = K8061.CounterStepSize
                        BGWorkerForm.BackgroundWorker1.RunWorkerAsync(IOCommand)
                     End If
                     If IOCommand.ShowIOStatusForm Then K8061statusFormulär.ShowK8061StatusPanel()
                  End If
               End If
               ' Arduino i/o
               If (IOCommand.IO_Korttyp = IOKorttyper.Arduinokort) Or (IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50) Then
                  If Arduino IsNot Nothing Then
                     HuvudFormulär.BlockTimer.Enabled = True
                     StartArduinoStartSequence()
                  End If
               End If
            Else
               HuvudFormulär.BlockTimer.Enabled = True
            End If
            HuvudFormulär.SetRegulatorMode(True)
         Else
            ' In any other mode the block timer stays off and the controllers are put into
            ' non-regulating mode.
            HuvudFormulär.BlockTimer.Enabled = False
            HuvudFormulär.SetRegulatorMode(False)
         End If

         ' Grafik
         Grafik.CreateAndDrawAllObjects(BasicInfo.VBild)

         ' Initiera timers mm
         For i = 1 To 8
            ' Controllers not marked Used in any picture get no regulation or picture-update
            ' timer.
            If Reg.Regulator(i).Used = False Then Continue For
            RegForm(i).RegTimer.Interval = Reg.Regulator(i).GetRegleringUpdateInterval()
            RegForm(i).RegTimer.Enabled = True
            RegForm(i).RegBildUpdateTimer.Interval = Reg.Regulator(i).GetBildUpdateInterval()
            RegForm(i).RegBildUpdateTimer.Enabled = True
         Next
         HuvudFormulär.CreateAndAddLastTimers()
         ' The graphics timer interval comes from the current picture's graphics settings.
         HuvudFormulär.GrafikTimer.Interval = CInt(Grafik.GetUpdateInterval(BasicInfo.VBild))
         If Tider.AlarmBlinkUpdateRate > 0 Then
            ' Blink rate is in updates per second, so a rate of 2 gives 1 / 2 * 1000 = 500 ms. A
            ' rate of 0 or less falls back to 1 ms, because a Windows Forms timer interval must be
            ' at least 1.
            HuvudFormulär.AlarmTimer.Interval = CInt((1 / Tider.AlarmBlinkUpdateRate) * 1000)
            ' Om Arduino används... skall timervärdet nollas då det inte skall detekteras, men den går bara inte att sälla till 0
            If BasicInfo.JALVELIN_PC = True And (IOCommand.IO_Korttyp = 4) AndAlso Arduino IsNot Nothing Then ' Arduino
               HuvudFormulär.AlarmTimer.Interval = Arduino.InitDelay
            End If
         Else
            HuvudFormulär.AlarmTimer.Interval = 1
         End If

         ' These counters are zeroed before the alarm timer can be started in run mode.
         ARP = 0
         ATP = 0
         ABP = 0
         If LarmHantering.SoundUsed Then
            HuvudFormulär.InitiateAlarmSound()
         End If

         If BasicInfo.PMode = ProgramModes.Driftläge Then
            ' The alarm timer runs only in run mode, and only after its interval and the alarm
            ' sound have been set up above.
            HuvudFormulär.AlarmTimer.Enabled = True
            HuvudFormulär.GrafikTimer.Enabled = True   ' the page's graphic objects follow their signals
            If BasicInfo.JALVELIN_PC = True And IOCommand.IO_Korttyp = 6 Then
               ' Card type 6 restarts its start sequence from step 0 each time the main page is
               ' built.
               PropellerStartSequenceIndex = 0  ' Propeller sekvens
            End If

         End If

         'Läs senaste värden i i samtliga gemensamma aValue() variabler
         BasicMethod.CopyStaticPerformanceValuesToAValues()
         BasicInfo.GångTid = 0   ' Starta gångtid

         ' Rita värden och attribut                 
         For Index = 1 To 8
            ' Scales are redrawn only for controllers visible in the current picture, after the
            ' shared aValue variables have been loaded.
            If Reg.Regulator(Index).Synlig(BasicInfo.VBild) = True Then
               RegForm(Index).RitaSkalor()         ' Reg value
            End If
         Next
      End With
   End Sub

   ''' <summary>
   ''' Opens the settings dialog for the clicked load label, using the index from its Tag.
   ''' </summary>
   Private Sub HandleDynamicLabelClick(sender As Object, e As EventArgs)
      Dim LastIndex As Int32
      Dim LastFönster As LastSetFormulär
      Dim label As Label

      With HuvudFormulär
         ' Windows Forms raises Click before MouseUp, so XY_move is still set from MouseDown when
         ' this runs. That keeps a press in the move corner from also opening the dialog.
         If .XY_move = True Then : Exit Sub
         End If

         label = (CType(sender, Label))
         LastIndex = CInt(label.Tag)
         LastFönster = New LastSetFormulär(LastIndex)
         LastFönster.ShowDialog()

      End With
   End Sub

   ''' <summary>
   ''' In edit mode, drags or resizes a load label using the flags that MouseDown set on
   ''' HuvudFormulär; otherwise it only changes the cursor. Run mode (PMode 1) does nothing.
   ''' </summary>
   Private Sub HandleDynamicLabelMouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
      Dim LastIndex As Int32
      Dim RezizeCursor As Boolean = False
      Dim label As Label

      label = (CType(sender, Label))
      With HuvudFormulär
         If BasicInfo.PMode = ProgramModes.Driftläge Then
            Exit Sub
         End If
         LastIndex = CInt(label.Tag)
         ' The top-left 25 by 25 pixel area moves the label. With DragY = 5 and e.Y = 12, Top
         ' grows by 7, which brings the grab point back under the pointer.
         If e.Y < 25 And e.X < 25 Then
            If (._mouseDown = True And .XY_move = True) Then
               LastInfo.Last(LastIndex).LastLabel.Top = LastInfo.Last(LastIndex).LastLabel.Top + e.Y - .DragY
               LastInfo.Last(LastIndex).LastLabel.Left = LastInfo.Last(LastIndex).LastLabel.Left + e.X - .DragX
            End If
            LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.SizeAll
         Else
            ' Ändra storlek x led
            If (._mouseDown = True And .X_change = True) Then
               ' Width follows the pointer's X relative to the label, so the right edge tracks the
               ' mouse.
               LastInfo.Last(LastIndex).LastLabel.Width = e.X
            Else
               ' Hantera storleksändring i höjd led 
               If e.X >= LastInfo.Last(LastIndex).LastLabel.Width - 13 And e.X <= LastInfo.Last(LastIndex).LastLabel.Width + 13 Then
                  LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.VSplit
                  RezizeCursor = True
               Else
                  LastInfo.Last(LastIndex).LastLabel.Cursor = HuvudFormulär.Cursor
               End If
            End If
            If (._mouseDown = True And .Y_change = True) Then
               LastInfo.Last(LastIndex).LastLabel.Height = e.Y
            Else
               If RezizeCursor = False Then
                  ' Same 13-pixel hover test on the bottom edge, applied only when the right edge
                  ' did not already claim the cursor.
                  If e.Y >= LastInfo.Last(LastIndex).LastLabel.Height - 13 And e.Y <= LastInfo.Last(LastIndex).LastLabel.Height + 13 Then
                     LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.HSplit
                  Else
                     LastInfo.Last(LastIndex).LastLabel.Cursor = HuvudFormulär.Cursor
                  End If
               End If
            End If
         End If
      End With
   End Sub

   ''' <summary>
   ''' Decides what kind of edit a press starts and records it in flags on HuvudFormulär that all
   ''' labels and buttons share. Move and MouseUp read these flags. Run mode (PMode 1) sets none,
   ''' as MouseUp clears none there.
   ''' </summary>
   Private Sub HandleDynamicLabelMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
      Dim LastIndex As Int32
      Dim label As Label

      label = (CType(sender, Label))
      With HuvudFormulär
         If BasicInfo.PMode = ProgramModes.Driftläge Then
            Exit Sub
         End If
         LastIndex = CInt(label.Tag)
         ._mouseDown = True
         ' Kolla om mus står på ram i x led för storleks förändring
         If e.X >= LastInfo.Last(LastIndex).LastLabel.Width - 3 And e.X <= LastInfo.Last(LastIndex).LastLabel.Width + 3 Then
            .X_change = True
            LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.VSplit
         Else
            .X_change = False
            LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.HSplit
         End If
         ' Kolla om mus står på ram i höjd led för storleks förändring
         If e.Y >= LastInfo.Last(LastIndex).LastLabel.Height - 3 And (e.Y <= LastInfo.Last(LastIndex).LastLabel.Height + 3) Then
            .Y_change = True
            LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.HSplit
         Else
            .Y_change = False
            LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.HSplit
         End If
         'Hantera flyttning
         If e.Y < 15 And e.X < 15 Then ' Flytta 
            LastInfo.Last(LastIndex).LastLabel.Cursor = Cursors.Cross
            .XY_move = True
            .DragX = e.X
            .DragY = e.Y
         End If


      End With
   End Sub

   ''' <summary>
   ''' Ends any move or resize by clearing all shared edit flags. It then stores the label's new
   ''' position and size for the current picture, so the layout is kept when that picture is shown
   ''' again.
   ''' </summary>
   Private Sub HandleDynamicLabelMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
      Dim LastIndex As Int32
      Dim label As Label
      label = (CType(sender, Label))
      With HuvudFormulär
         If BasicInfo.PMode = ProgramModes.Driftläge Then
            Exit Sub
         End If
         LastIndex = CInt(label.Tag)
         ._mouseDown = False
         .X_change = False
         .Y_change = False
         .XY_move = False
         LastInfo.Last(LastIndex).LastLabel.Cursor = HuvudFormulär.Cursor
         LastInfo.Last(LastIndex).LastLabelArea.StoreLastrutaPosAndSize(BasicInfo.VBild)
      End With
   End Sub
   ''' <summary>
   ''' Same drag and resize logic as for load labels, with larger zones: 30 pixels for the move
   ''' corner and the edge hover.
   ''' </summary>
   Private Sub HandleDynamicButtonMouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
      Dim b As Button
      Dim BinButtonIndex As Int32
      Dim RezizeCursor As Boolean = False
      b = (CType(sender, Button))
      With HuvudFormulär
         If BasicInfo.PMode = ProgramModes.Driftläge Then
            Exit Sub
         End If
         BinButtonIndex = CInt(b.Tag)
         If e.Y < 30 And e.X < 30 Then
            If (._mouseDown = True And .XY_move = True) Then
               ' The button moves by the pointer's offset from DragX and DragY, the grab point
               ' that MouseDown stored.
               BinButton(BinButtonIndex).Top = BinButton(BinButtonIndex).Top + e.Y - .DragY
               BinButton(BinButtonIndex).Left = BinButton(BinButtonIndex).Left + e.X - .DragX
            End If
            BinButton(BinButtonIndex).Cursor = Cursors.SizeAll
         Else
            ' Ändra storlek x led
            If (._mouseDown = True And .X_change = True) Then
               BinButton(BinButtonIndex).Width = e.X
            Else
               ' Hantera storleksändring i höjd led 
               If e.X >= BinButton(BinButtonIndex).Width - 30 And e.X <= BinButton(BinButtonIndex).Width + 30 Then
                  BinButton(BinButtonIndex).Cursor = Cursors.VSplit
                  RezizeCursor = True
               Else
                  BinButton(BinButtonIndex).Cursor = HuvudFormulär.Cursor
               End If
            End If
            If (._mouseDown = True And .Y_change = True) Then
               BinButton(BinButtonIndex).Height = e.Y
            Else
               If RezizeCursor = False Then
                  If e.Y >= BinButton(BinButtonIndex).Height - 30 And e.Y <= BinButton(BinButtonIndex).Height + 30 Then
                     BinButton(BinButtonIndex).Cursor = Cursors.HSplit
                  Else
                     BinButton(BinButtonIndex).Cursor = HuvudFormulär.Cursor
                  End If
               End If
            End If
         End If
      End With
   End Sub
   ''' <summary>
   ''' In run mode a press only calls SetKnappStatus for the button. In PMode 2 a right click opens
   ''' the button's settings dialog for the current picture. Any other press starts an edit.
   ''' </summary>
   Private Sub HandleDynamicBinButtonMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
      Dim i As Int32
      Dim b As Button
      b = (CType(sender, Button))
      With HuvudFormulär
         i = CInt(b.Tag)
         If BasicInfo.PMode = ProgramModes.Driftläge Then
            BinKnapp(i).SetKnappStatus()
            Exit Sub
         Else
            If (BasicInfo.PMode = ProgramModes.Configuration) AndAlso (e.Button = Windows.Forms.MouseButtons.Right) Then
               Dim BinKnappSetFormulär As New KnappSetFormulär(i, BasicInfo.VBild)
               BinKnappSetFormulär.ShowDialog()
               Exit Sub
            End If
         End If

         ._mouseDown = True
         ' A resize starts within 20 pixels of the right or bottom edge. A 75-pixel-high button
         ' accepts e.Y from 55 to 95.
         If e.X >= BinButton(i).Width - 20 And e.X <= BinButton(i).Width + 20 Then
            .X_change = True
            BinButton(i).Cursor = Cursors.VSplit
         Else
            .X_change = False
            BinButton(i).Cursor = Cursors.HSplit
         End If
         If e.Y >= BinButton(i).Height - 20 And (e.Y <= BinButton(i).Height + 20) Then
            .Y_change = True
            BinButton(i).Cursor = Cursors.HSplit
         Else
            .Y_change = False
            BinButton(i).Cursor = Cursors.HSplit
         End If
         ' A press in the top-left 20 by 20 pixels sets XY_move and the grab offset used by
         ' HandleDynamicButtonMouseMove.
         If e.Y < 20 And e.X < 20 Then
            BinButton(i).Cursor = Cursors.Cross
            .XY_move = True
            .DragX = e.X
            .DragY = e.Y
         End If
      End With
   End Sub

   ''' <summary>
   ''' Clears the shared edit flags so the next mouse move on any label or button no longer drags or
   ''' resizes.
   ''' </summary>
   Private Sub HandleDynamicButtonMouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
      Dim b As Button
      b = (CType(sender, Button))
      With HuvudFormulär
         If BasicInfo.PMode = ProgramModes.Driftläge Then
            Exit Sub
         End If
         Dim i As Int32 = CInt(b.Tag)
         ._mouseDown = False
         .X_change = False
         .Y_change = False
         .XY_move = False
         BinButton(i).Cursor = HuvudFormulär.Cursor
      End With
   End Sub
   ''' <summary>
   ''' Losing focus clears the same flags as MouseUp, so an edit cannot stay active after focus has
   ''' moved elsewhere.
   ''' </summary>
   Private Sub HandleDynamicButtonLostFocus(sender As Object, e As EventArgs)
      Dim b As Button
      b = (CType(sender, Button))
      With HuvudFormulär
         If BasicInfo.PMode = ProgramModes.Driftläge Then
            Exit Sub
         End If
         Dim i As Int32 = CInt(b.Tag)
         ._mouseDown = False
         .X_change = False
         .Y_change = False
         .XY_move = False
         BinButton(i).Cursor = HuvudFormulär.Cursor
      End With

   End Sub
End Module
