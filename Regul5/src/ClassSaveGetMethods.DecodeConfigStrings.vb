Imports System.IO

Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Rebuilds every regulator-side object with defaults and then fills them by reading
    ''' BasicInfo.Mystrings strictly by position, so the order of the sections below must match the
    ''' order of entries in the file exactly. VersionMajor and VersionIn are only read here, never
    ''' assigned, so they must already be set before the call, and every version branch depends on
    ''' them. If Mystrings has fewer entries than the layout expects, indexing throws
    ''' IndexOutOfRangeException, which the Catch below does not handle.
    ''' </summary>
    Public Sub DecodeConfigStrings(ByVal PathAndFileName As String)
        Dim TmpString As String
        Dim Item As Single
        Dim i As Integer
        ' ii is the read cursor into BasicInfo.Mystrings; every inline read increments it first,
        ' so it always points at the entry just consumed.
        Dim ii As Integer = 0
        TmpString = ""
        Dim MjVersText As String
        Dim Char50 As String = ""
        ' Resetting the flag first means any exception thrown later leaves the configuration
        ' marked as not valid.
        Konfig_OK = False                     ' nollställ konfigureringsfilvaliderings flaggan
        Try
            If ii = 0 Then

                ' Alla regulatorer, trender, bilder, bloockobjekt, glistor, blocklistor, knappar, rutor och blocktyper återskapas med defaultvärden
                RegulatorObjekt.CreateRegulatorer()
                ' All default objects are recreated before any decoding, because the section
                ' decoders below write their values into these collections.
                RegulatorObjekt.CreateTrender()
                RegulatorObjekt.CreateBilder()
                RegulatorObjekt.CreateGlistor()
                RegulatorObjekt.CreateBlockLista()
                RegulatorObjekt.CreateKnappar()
                RegulatorObjekt.CreateBinRutor()
                RegulatorObjekt.CreateBlockTyper()

                ' Alla ClassObjekt återskapas här utom de som används i blocklistan, dessa återskapay i blocklistan
                RegModul.LastInfo = New ClassLastInfo             ' skapa ny class objekt för last parametrarna
                ' Replacing these instances with New objects means no value from a previously
                ' loaded file survives into this one.
                BGWorkerForm = New K8061BGWorkerFormulär          ' skapa ny class för BGWorker formuläret
                RegModul.K8061 = New ClassK8061                   ' skapa ny class för Velleman In och ut-kort
                RegModul.Arduino = New ClassArduino               ' skapa ny class för Arduino In och ut-kort
                RegModul.PIDtest = New ClassPIDTest               ' skapa ClassPIDTest objekt

                ' Regulators are decoded first, because every later section continues from where
                ' the cursor stands after them.
                DecodeConfigStrings_Regulatorer(ii, TmpString)

                ' --  Last Info  --
                If VersionMajor = "4" Then
                    ' Version 4 and version 5 files store the load information in different
                    ' layouts, so each has its own decoder.
                    DecodeConfigStrings_LastInfo_v4(ii, TmpString)
                Else
                    DecodeConfigStrings_LastInfo_v5(ii, TmpString)
                End If

                ' -- Laster --
                DecodeConfigStrings_Laster(ii, TmpString)

                ' -- Reg Parametrar och Ruteigenskaper --
                DecodeConfigStrings_RegRutEgenskaper(ii, TmpString)

                ' -- Trendparameterar --
                DecodeConfigStrings_Trender(ii, TmpString)

                ' -- Bildegenskaper och Bilder --
                ii = ii + 1
                ' One entry is consumed here, before the picture properties are decoded.
                TmpString = BasicInfo.Mystrings(ii)
                MjVersText = TmpString
                DecodeConfigStrings_BildEgenskaper(ii, TmpString)

                ' -- Ytter och interpolerings parametrar --
                '    och DebugTrendUpdateTime
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                ' D-max is read for every version, but the D buffer size that follows exists only
                ' in version 5 files.
                Reg.DMax = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                If VersionMajor = "5" Then
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    Reg.DBufferSize = CInt(TmpString)
                End If
                ' A D-max of 0 only raises a warning box; the 0 is kept and decoding continues.
                If Reg.DMax = 0 Then
                    i = MsgBox("Värde för D-max = 0", MsgBoxStyle.SystemModal, "Otillåtet värde")       ' det är inte tillåtet med D-max = 0
                End If
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                TrendDataSamplingTime = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                ' The sampling time has a floor: a stored 0.005 becomes 0.01, while 0.02 is kept
                ' as it is.
                If TrendDataSamplingTime < 0.01 Then TrendDataSamplingTime = 0.01

                ' --- Last Info update rate ---
                If VersionMajor = "4" Then
                    ' Version 4 stores one shared update rate; it is parsed anew on each pass and
                    ' copied to LastInfo.Last(1) through Last(20). For example, "0.5" gives all 20
                    ' entries 0.5, while "0" leaves all of them at their default. Only one file
                    ' entry is consumed.
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    i = 1
                    Do
                        Item = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                        If Item > 0 Then LastInfo.Last(i).UpdateRate = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                        i = i + 1
                    Loop Until i = 20 + 1
                End If

                '--- Alarmblink rate ---
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                LarmHantering.AlarmBlinkRate = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                ' The alarm blink timer is given the same rate that was just read, so both start
                ' out equal.
                Tider.AlarmBlinkUpdateRate = LarmHantering.AlarmBlinkRate   ' Starta tiden för Alarmblink

                ' Används PBand
                ii += 1
                ' Each Boolean entry passes through BrädgårdKoll before Convert.ToBoolean;
                ' Convert.ToBoolean throws FormatException for text other than True/False, and
                ' this method does not catch that.
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                Reg.PBandUsed = Convert.ToBoolean(TmpString)

                ' --- GrafikListan ---
                Grafik.ClearAllGraphicObjectsList()                ' töm grafik-listan
                If VersionMajor = "5" Then                         ' Decode antalet grafik objekt och GrafikListan
                    ' The version 5 decoder receives the whole string array together with the
                    ' cursor; the version 4 decoder works through the cursor and TmpString
                    ' instead.
                    DecodeGrafikLista_v5(ii, BasicInfo.Mystrings)
                End If
                If VersionMajor < "5" Then                        ' Decode antalet grafik objekt och GrafikListan
                    DecodeConfigStrings_GrafikLista_v4(ii, TmpString)
                End If

                ' -- Blocklistan --
                If VersionMajor >= "5" Then
                    ' Version 5 files place one comment entry before the block list, and it must
                    ' be consumed to keep the cursor aligned.
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)                       ' -- BLockListKommentar 
                End If
                DecodeConfigStrings_BlockLista(ii, TmpString)

                ' -- A och B Init Listan --
                ' ( Överhoppas om AInitRListan eller BInitListan saknas )
                If (GammalBlockListaABinitCount = False) AndAlso (VersionMajor = "5") Then
                    DecodeConfigStrings_AInitList(ii, TmpString)
                    DecodeConfigStrings_BInitList(ii, TmpString)
                End If

                ' -- BlockLista, uppdatering av setpunkter
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                ' The same entry means different units by version: version 5 stores seconds and
                ' uses them directly, while version 4 stores Hz and converts them. For example, 2
                ' Hz becomes 0.5 s, and a 0 keeps the default because division is avoided.
                Item = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                If VersionMajor = "5" Then
                    BlockLista.UpdateRateSetP = Item                      '' i version 5 anges blocklistuppdateringstiden i sekunder
                Else
                    If Item > 0 Then BlockLista.UpdateRateSetP = 1 / Item     '' i version 4 anges blocklistuppdateringstiden i Hz
                End If
                If VersionMajor < "5" Then
                    ' Only version 4 files store the block count as a separate entry at this
                    ' point.
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    BlockLista.NumberOfBlocks = CInt(TmpString)          ' Antalet block i blocklistan
                End If

                ' -- BlockLista, nummber of decimals, debugtime och tecken color
                If VersionMajor = "5" Then
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    BlockLista.DebugNmbrOfDec = CInt(TmpString)         ' Antalet decimaler som ska visas i debuglistan
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    BlockLista.DebugUpdateTime = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)   ' blocklistans debuguppdateringstid
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    ' The colour is stored as a single ARGB integer and rebuilt with
                    ' Color.FromArgb.
                    BlockLista.DebugColor = Color.FromArgb(CInt(TmpString))                                ' teckenfärgen i blocklistan
                    ' Two tooltip entries are present only when GammalGrafikTootip is False; they
                    ' are read through the cursor in that case.
                    If Not GammalGrafikTootip Then
                        ' --- Grafikmodulens tooltip info ---
                        ii += 1
                        TmpString = BasicInfo.Mystrings(ii)
                        i = CInt(TmpString)
                        ii += 1
                        TmpString = BasicInfo.Mystrings(ii)
                        i = CInt(TmpString)
                    End If
                End If

                ' -- Variabler för Lintabellerna  -- 
                DecodeConfigStrings_LinTabeller(ii, TmpString)

                ' -- Blocklistans subbrutiner --
                DecodeConfigStrings_BlockListaSubs(ii, TmpString)

                ' -- PIDtest
                DecodeConfigStrings_PIDtest(ii, TmpString)

                ' -- Larmsidor --
                DecodeConfigStrings_Larmsidor(ii, TmpString)

                ' -- Bin-Larm --
                If VersionMajor >= "5" Then
                    ' Binary alarms exist only in version 5 and later.
                    DecodeConfigStringsBinLarm(ii, TmpString)
                End If

                ' -- Storlekar --
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                Storlekar.Bild1_standard_storlek = Convert.ToBoolean(TmpString)

                ' -- Rutegenskaper  --
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                Storlekar.RutaStällbar = Convert.ToBoolean(TmpString)

                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                Storlekar.Ruta_StBreddProc = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                Storlekar.Ruta_StHöjdProc = TmpString

                ' After this group, and after the next two size groups, version 4 files carry 32
                ' more entries that this reader jumps over.
                If VersionMajor = "4" Then ii = ii + 32
            End If

            '---- Pidsida storlek
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            ' The PID page sizes are assigned only when the entry is numeric; otherwise the
            ' defaults created earlier are kept.
            If IsNumeric(TmpString) Then Storlekar.PIDStdBredd = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            If IsNumeric(TmpString) Then Storlekar.PIDStdHöjd = TmpString
            If VersionMajor = "4" Then ii = ii + 32

            ' -- larminställningar på pidsidor  --
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            Storlekar.LarmInsStdBredd = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            Storlekar.LarmInsStdHöjd = TmpString
            If VersionMajor = "4" Then ii = ii + 32

            ' -- Börvärde --
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            Storlekar.BorStdBredd = TmpString
            ' Files older than version 5 have no separate output-box sizes, so the output width
            ' and height copy the setpoint values.
            If VersionMajor < 5 Then Storlekar.UtStdBredd = Storlekar.BorStdBredd    ' sätt Bredden för Utvariablerna (som 1.0.0.5 saknar)
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            Storlekar.BorStdHöjd = TmpString
            If VersionMajor < 5 Then Storlekar.UtStdHöjd = Storlekar.BorStdHöjd       ' sätt Höjden för Utvariablerna (som 1.0.0.5 saknar)

            ' Version 5 files store their own output-box width and height right after the setpoint
            ' sizes.
            If VersionMajor >= 5 Then
                ' -- Ut-Storlekar --
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                Storlekar.UtStdBredd = TmpString
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                Storlekar.UtStdHöjd = TmpString
            End If

            If VersionMajor = "4" Then
                ' Version 4 jumps 41 entries and then reads four screen values backwards from the
                ' new cursor. For example, if ii was 100 it becomes 141, and screen width, screen
                ' height, TwipsPerPixelX and TwipsPerPixelY come from entries 133, 134, 135 and
                ' 136.
                ii = ii + 41
                BasicInfo.TwipsPerPixelY = BasicInfo.Mystrings(ii - 5)        ' sätt TwipsPerPixelY
                BasicInfo.TwipsPerPixelX = BasicInfo.Mystrings(ii - 6)        ' sätt TwipsPerPixelX
                BasicInfo.ScreenHeightInTwips = BasicInfo.Mystrings(ii - 7)   ' sätt screen height in Twips
                BasicInfo.ScreenWidthInTwips = BasicInfo.Mystrings(ii - 8)    ' sätt screen width in Twips
            End If

            ' -- Knappar --
            DecodeConfigStrings_Knappar(ii, TmpString)

            ' -- Binrutor --
            If VersionIn > "4.00" Then
                DecodeConfigStrings_BinRutor(ii, TmpString)

                ' -- Börrutans storlek-egenskaper  --
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                Storlekar.BorRutaStällbar = Convert.ToBoolean(TmpString)
                ' As with the sizes, pre-5 files have no separate resizable flag for the output
                ' box, so it takes the setpoint box's flag.
                If VersionMajor < 5 Then Storlekar.UtRutaStällbar = Storlekar.BorRutaStällbar       ' sätt Utrutans storlek inställings möjlighet

                ' -- Utrutans storlek-egenskaper  --
                If VersionMajor >= 5 Then
                    ii += 1
                    TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                    Storlekar.UtRutaStällbar = Convert.ToBoolean(TmpString)
                End If

                ' -- larminställningarrutans storlek-egenskaper  --
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                Storlekar.LarminsRutaStällbar = Convert.ToBoolean(TmpString)

                ' -- PIDrutans storlek-egenskaper  --
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                Storlekar.PIDRutaStällbar = Convert.ToBoolean(TmpString)
                If VersionMajor = "4" Then
                    ii = ii + 3                                 ' inlagt tre blanka för framtida utbyggnad
                End If

                ' -- reg-parametrar Textrader --
                DecodeConfigStrings_RegParamTexter(ii, TmpString)

                ' -- Startsida --
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                Startsida = TmpString
                ' Only start pages 1 through 14 are applied to VBild; any other number leaves the
                ' current picture unchanged.
                If Startsida > 0 And Startsida < 15 Then BasicInfo.VBild = Startsida

                If VersionMajor < "5" Then ii += 1 '  ---- avlusande lstring

            End If    '''' Slut på if-satsen för versionsnr

            ' -- Arduino-In-Out kort --
            ii += 1
            ' The board type entry is read for every version, and the Arduino section is decoded
            ' only when the type is 4 or 5.
            TmpString = BasicInfo.Mystrings(ii)
            ' Sätter korttypen
            IOCommand.IO_Korttyp = TmpString
            ' Both the board type and the next entry being "ArduinoSection" are required; the
            ' cursor is moved onto that marker before the Arduino decoder runs, and a type 4 or 5
            ' without the marker skips Arduino decoding.
            If ((IOCommand.IO_Korttyp = IOKorttyper.Arduinokort) Or (IOCommand.IO_Korttyp = IOKorttyper.ArduinoMF50)) AndAlso _
               (BasicInfo.Mystrings(ii + 1) = "ArduinoSection") Then   ' Om Arduino-kort
                ii += 1
                DecodeConfigStrings_Arduino(ii, TmpString)
            End If

            ' ---- en avlusande rad ---
            If VersionMajor < "5" Then ii += 1

            ' ----- Info tiden och NbrOfSample------
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            IOCommand.Infotid = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
            ' A stored info time of 0 is replaced by 2.
            If IOCommand.Infotid = 0 Then IOCommand.Infotid = 2
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            IOCommand.NbrOfADSamplesToAvg = TmpString

            ' -------- Velleman kortets css --------
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            K8061.CounterStepSize = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)

            If VersionMajor >= "5" Then
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                IOCommand.OutputOff = Convert.ToBoolean(TmpString)
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                IOCommand.ShowIOStatusForm = Convert.ToBoolean(TmpString)
                ' The communication speed entry is present only when GammalIOCommandComSpeedIndex
                ' is False, and it is copied to the Arduino object so both use the same index.
                If Not GammalIOCommandComSpeedIndex Then
                    ' Sätt kommunikationsspeeden
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    IOCommand.CommunicationSpeedIndex = TmpString
                    Arduino.CommunicationSpeedIndex = IOCommand.CommunicationSpeedIndex
                End If
                If Not GammalIOCommandManualComPortName Then
                    ' Sätt den manuellt angivna Comportnamnet
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    IOCommand.ManualComportSelectedPortName = TmpString
                    ' A stored port name that CheckIfSelectedComportNameExists does not confirm is
                    ' cleared, so a port missing on this machine is not kept as the manual choice.
                    If Not Arduino.CheckIfSelectedComportNameExists(IOCommand.ManualComportSelectedPortName) Then
                        IOCommand.ManualComportSelectedPortName = ""
                    End If
                End If
            End If

            If VersionMajor >= 5 Then
                ' Skapa listan
                DecodeRegInfoSettings(ii, BasicInfo.Mystrings)
            End If

            If VersionMajor >= "5" Then
                ' -- LastSaveLoadInfo och KonfigFileValidation  --
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)
                ' These settings are written into KonfigFileMethods rather than into this object's
                ' own fields.
                KonfigFileMethods.InfoTime = BasicMethod.ConvertToCorrectDecimalSeparator(TmpString)
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                KonfigFileMethods.ShowLoadSaveInfo = Convert.ToBoolean(TmpString)
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                KonfigFileMethods.ShowLoadSaveInfoWithPath = Convert.ToBoolean(TmpString)
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                KonfigFileMethods.AskBeforeSave = Convert.ToBoolean(TmpString)
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                BasicInfo.Konfig_Enabled = Convert.ToBoolean(TmpString)
                ii += 1
                TmpString = BasicMethod.BrädgårdKoll(BasicInfo.Mystrings(ii))
                BasicInfo.ABOff = Convert.ToBoolean(TmpString)

                ' When present, the startup picture overrides the start page set earlier, because
                ' this assignment to VBild comes later.
                If GammalUppstartsBild = False Then
                    ' Uppstartsbilden viavbel och kodtext
                    ii += 1
                    TmpString = BasicInfo.Mystrings(ii)
                    If IsNumeric(TmpString) Then
                        BasicInfo.UppStartsBild = TmpString
                        BasicInfo.VBild = BasicInfo.UppStartsBild
                    End If
                End If
            End If

            ' hoppa över oanvända items
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ii += 1
            TmpString = BasicInfo.Mystrings(ii)
            MjVersText = TmpString
            ' Only files of version 5.00 and later end with a check line; older files are accepted
            ' without any count check.
            If VersionIn >= "5.00" Then
                ii += 1
                TmpString = BasicInfo.Mystrings(ii)     ' konfig_Slut
                Char50 = TmpString
                ' The check line must be exactly 24 characters: "REGUL" in positions 1-5, any four
                ' characters in 6-9, and "_KONFIGFIL SLUT" in 10-24, since 5 + 4 + 15 = 24.
                Select Case Len(Char50)
                    Case 24

                        If Microsoft.VisualBasic.Mid(Char50, 1, 5) = "REGUL" And Microsoft.VisualBasic.Mid(Char50, 10, 15) = "_KONFIGFIL SLUT" Then
                            Konfig_OK = True                      ' markera konfigureringsfilens korrekthet
                            HMeny.ConfigBlockButton.Enabled = True        ' releasa knappen Blockkonfigurering i HMeny
                            HMeny.ConfigViewButton.Enabled = True         ' releasa knappen Blockkonfigurering i HMeny
                            HMeny.StartButton.Enabled = True              ' releasa Starta programmet knappen
                            ' On NIVE_PC the PID button stays disabled even for a valid file.
                            If BasicInfo.JALVELIN_PC Then
                                HMeny.PID_Button.Enabled = False            ' "niva" ut PID-knappen i HMeny knappen
                            Else
                                HMeny.PID_Button.Enabled = True             ' releasa PID-knappen i HMeny knappen
                            End If
                        Else
                            Konfig_OK = False
                            HMeny.ConfigBlockButton.Enabled = False     ' "niva" ut Blockkonfigurering knappen i HMeny
                            HMeny.ConfigViewButton.Enabled = False      ' "niva" ut Blockkonfigurering knappen i HMeny
                            HMeny.StartButton.Enabled = False           ' "niva" ut Start-knappen i HMeny
                            HMeny.PID_Button.Enabled = False            ' "niva" ut PID-knappen i HMeny knappen
                        End If
                        ' Beräkna Slope och offset i Datorns minne
                        For i = 1 To 8
                            BeräknaSlope(i)
                        Next i
                        Konfig_hamtad = True
                        KonfigFileMethods.ConfigFilenameAndPath = PathAndFileName
                        KonfigFileMethods.ConfigFilename = Path.GetFileName(PathAndFileName)
                    Case Else
                        ' A check line of any other length leaves the buttons unchanged,
                        ' Konfig_hamtad unchanged and the slopes not recomputed.
                        Konfig_OK = False                   ' slutraden är ej korrekt för denna filversion
                End Select
            Else
                ' Korrekt antal variabler kan inte verifieras för denna filversion, anta att den är korrekt
                KonfigFileMethods.ConfigFilename = Path.GetFileName(PathAndFileName)
                Konfig_OK = True
                Konfig_hamtad = True                         ' Markera att filen är läst
                HMeny.GetConfigButton.Text = ("Hämta Konfigureringsfil" & vbLf & vbCr) & KonfigFileMethods.ConfigFilename                 ' Markera vilken fil som hämtats
                HMeny.ConfigBlockButton.Enabled = True       ' Releasa knappen Blockkonfigurering
                HMeny.ConfigViewButton.Enabled = True        ' releasa knappen Blockkonfigurering i HMeny
                HMeny.StartButton.Enabled = True             ' Releasa Starta programmet knappen
                If BasicInfo.JALVELIN_PC Then
                    HMeny.PID_Button.Enabled = False            ' "niva" ut PID-knappen i HMeny knappen
                Else
                    HMeny.PID_Button.Enabled = True             ' releasa PID-knappen i HMeny knappen
                End If
            End If
            ' Visa i en messageBox infon om konfigeringsfilen accepteras eller ej
            ShowKonfigValidationMessage()

        Catch ex As FileIO.MalformedLineException
            ' The line is reported and the exception is then thrown again, so the caller still
            ' sees the failure and the array reset below does not run.
            MsgBox("Line " & ex.Message & " is invalid.  Skipping")
            Throw ex
        End Try

        ' Dim (50) creates 51 entries, indexes 0 to 50; the array is replaced only after a decode
        ' that does not throw, and the graphics image list is then rebuilt.
        Dim TmpMystrings(50) As String
        BasicInfo.Mystrings = TmpMystrings      ' Återskapa Mystrings arrayen 
        CreateGrafikImageList()       ' Återskapa Grafik-image-listan

    End Sub

End Class
