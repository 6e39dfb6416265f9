Imports System
Imports System.IO
Imports System.Text
Imports Regul5.RegulatorGrafik
Imports System.IO.Ports
Imports Microsoft

Partial Public Class ClassSaveGetMethods

    ''' <summary>
    ''' Writes every display page's objects in list order. The tooltip update time goes first, once.
    ''' Then each page writes its object count and update rate, followed by each object's
    ''' type-specific block and two shared lines. Only each page's object count is written, not the
    ''' number of pages.
    ''' </summary>
    Private Sub SaveGrafikLista_v5(ByRef objWriter As System.IO.StreamWriter)
        Dim Antal As Integer
        Dim GrafikTyp As String
        Dim a As Integer

        objWriter.WriteLine(RegModul.Grafik.ToolTipUpdateTime)

        ' Both loops start at index 1, so element 0 of the outer list and of every inner list is
        ' never written. For example, a Grafiklista of 3 entries writes pages 1 and 2.
        For a = 1 To RegModul.Grafik.Grafiklista.Count - 1
            ' Antal is the inner list's Count minus one. A page list of 5 entries writes the count
            ' 4 and then objects 1 to 4. A list holding only element 0 writes 0, and the inner
            ' loop does not run.
            Antal = RegModul.Grafik.Grafiklista(a).Count - 1
            SaveGrafikNumberOfObjects(Antal, objWriter)
            objWriter.WriteLine(RegModul.Grafik.UpdateRate(a)) '14 nov 2012

            For c = 1 To Antal
                GrafikTyp = RegModul.Grafik.Grafiklista(a)(c).grafiktyp                             'En string

                'Skriver parametrar för ett grafikobjekt. Anropar ett klassobjekt som sköter detta
                Select Case GrafikTyp
                    Case "värdesvisning" : SaveGrafikObjektVärdesvisning(RegModul.Grafik.Grafiklista(a)(c), objWriter)       'Ett klassobjekt
                    Case "stapel" : SaveGrafikObjektStapel(RegModul.Grafik.Grafiklista(a)(c), objWriter)                    'Ett klassobjekt
                    Case "spray" : SaveGrafikObjektSpray(RegModul.Grafik.Grafiklista(a)(c), objWriter)                      'Ett klassobjekt
                    Case "linje" : SaveGrafikObjektLinje(RegModul.Grafik.Grafiklista(a)(c), objWriter)                      'Ett klassobjekt
                    Case "rotameter" : SaveGrafikObjektRotameter(RegModul.Grafik.Grafiklista(a)(c), objWriter)              'Ett klassobjekt
                    Case "binruta" : SaveGrafikObjektBinRuta(RegModul.Grafik.Grafiklista(a)(c), objWriter)                  'Ett klassobjekt
                    Case "manometer" : SaveGrafikObjektManometer(RegModul.Grafik.Grafiklista(a)(c), objWriter)              'Ett klassobjekt
                    Case "färgruta" : SaveGrafikObjektFärgRuta(RegModul.Grafik.Grafiklista(a)(c), objWriter)                'Ett klassobjekt
                    Case "scrollbar" : SaveGrafikObjektScrollBar(RegModul.Grafik.Grafiklista(a)(c), objWriter)              'Ett klassobjekt
                    Case "animering" : SaveGrafikObjektAnimering(RegModul.Grafik.Grafiklista(a)(c), objWriter)              'Ett klassobjekt
                    Case "bildvisning" : SaveGrafikObjektBildVisning(RegModul.Grafik.Grafiklista(a)(c), objWriter)              'Ett klassobjekt
                    Case "bildvinkel" : SaveGrafikObjektBildVinkel(RegModul.Grafik.Grafiklista(a)(c), objWriter)              'Ett klassobjekt
                    Case "sound" : SaveGrafikObjektSound(RegModul.Grafik.Grafiklista(a)(c), objWriter)
                End Select

                'Variabler som ska sparas med samma kod för olika objekt
                objWriter.WriteLine(RegModul.Grafik.Grafiklista(a)(c).used)
                ' Sound objects end after the used flag. Every other type also writes a tooltip
                ' line, so the line count per object depends on its type.
                If GrafikTyp <> "sound" Then objWriter.WriteLine(RegModul.Grafik.Grafiklista(a)(c).ToolTipText)  '3 apr 2012

            Next c
        Next a
    End Sub

    ''' <summary>
    ''' Writes 20 on-screen buttons, always all 20, in the same fixed layout. Each button has six
    ''' colour and tooltip lines, then 20 area records, then nine property lines and four reserved
    ''' lines.
    ''' </summary>
    Private Sub SaveKnappar(ByRef objWriter As System.IO.StreamWriter)
        'Spara objekt av DigitalKnapp
        For e = 1 To 20
            ' Colours are stored as the signed 32-bit ARGB integer, for example opaque red (A=255,
            ' R=255, G=0, B=0) is written as -65536.
            objWriter.WriteLine(RegModul.BinKnapp(e).BackColorOff.ToArgb)        'En integer
            objWriter.WriteLine(RegModul.BinKnapp(e).BackColorOn.ToArgb)         'En integer
            objWriter.WriteLine(RegModul.BinKnapp(e).TextColorOff.ToArgb)        'En integer
            objWriter.WriteLine(RegModul.BinKnapp(e).TextColorOn.ToArgb)         'En integer
            objWriter.WriteLine(RegModul.BinKnapp(e).ToolTipOn)                  'En string
            objWriter.WriteLine(RegModul.BinKnapp(e).ToolTipOff)                 'En string

            'Area                                                                'Klasser, flera objekt i en array
            For f = 1 To 20
                RegModul.BinKnapp(e).BinknappArea.SaveToKonfigfile(objWriter, e, f)
                objWriter.WriteLine(RegModul.BinKnapp(e).Använd(f))
                SaveFont(RegModul.BinKnapp(e).KnappFont(f), objWriter)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
            Next f

            ' The per-button properties come after all 20 area records, so a reader meets them
            ' only after the whole area block.
            objWriter.WriteLine(RegModul.BinKnapp(e).Typ)                'En string
            objWriter.WriteLine(RegModul.BinKnapp(e).Stil)               'En string
            objWriter.WriteLine(RegModul.BinKnapp(e).Status)             'En integer
            objWriter.WriteLine(RegModul.BinKnapp(e).TextOn)           'En string
            objWriter.WriteLine(RegModul.BinKnapp(e).TextOff)
            objWriter.WriteLine(RegModul.BinKnapp(e).B_signal)           'En integer
            objWriter.WriteLine(RegModul.BinKnapp(e).B_signal_2)           'En integer
            objWriter.WriteLine(RegModul.BinKnapp(e).Osynlig)            'En boolean
            objWriter.WriteLine(RegModul.BinKnapp(e).Comment)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
        Next e
    End Sub

    ''' <summary>
    ''' Writes 10 indicator boxes, always all 10. Each box has 20 area records, each made of area
    ''' data, visibility, picture link and nine reserved lines. Then come heading, type, style,
    ''' texts, signal numbers, in-use flags, six ARGB colours, a comment, one boolean placeholder
    ''' and five reserved lines.
    ''' </summary>
    Private Sub SaveBinärRutor(ByRef objWriter As System.IO.StreamWriter)
        'Spara objekt av BinärRuta
        For e = 1 To 10
            'Area
            For f = 1 To 20
                RegModul.BinärRutaInfo(e).BinrutaArea.SaveToKonfigfile(objWriter, e, f)
                objWriter.WriteLine(RegModul.BinärRutaInfo(e).Synlig(f))
                objWriter.WriteLine(RegModul.BinärRutaInfo(e).Bildkoppling(f))
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
            Next f
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Överskrift)      'En string
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Typ)             'En string
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Stil)            'En string
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).TextOn)          'En string
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).TextOff)
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Knapp_B_signal)  'En integer
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Knapp_used)      'En boolean
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Indikator_used)  'En boolean
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Indikator_B_signal) 'En integer
            ' The button and indicator colours are written as ARGB integers in off/on pairs:
            ' button back colours, button text colours, then indicator colours.
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).KnappBackColorOff.ToArgb) 'En integer
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).KnappBackColorOn.ToArgb) 'En integer
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).KnappTextColorOff.ToArgb) 'En integer
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).KnappTextColorOn.ToArgb) 'En integer
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).IndikatorcolorOff.ToArgb) 'En integer
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).IndikatorcolorOn.ToArgb) 'En integer
            objWriter.WriteLine(RegModul.BinärRutaInfo(e).Comment)
            objWriter.WriteLine(BoolDummy)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
        Next e
    End Sub

    ''' <summary>
    ''' Writes the main block program and its related tables in this fixed order: block rows, the A
    ''' init list, the B init list, program settings, the two save-list counts, the linearisation
    ''' settings and then all 15 linearisation tables.
    ''' </summary>
    Private Sub SaveBlocklista(ByRef objWriter As System.IO.StreamWriter)
        ' Blocks are numbered from 1 to NumberOfBlocks. With zero blocks no rows are written. The
        ' block count itself is not written here, unlike in the subroutine writer.
        For e = 1 To RegModul.BlockLista.NumberOfBlocks
            ' Each block row is 16 lines: type, four integer parameters, four further parameters,
            ' comment, row colour as ARGB and five reserved lines. The subroutine writer uses the
            ' same row layout.
            objWriter.WriteLine(RegModul.BlockLista.Block(e).Btyp)                  'En string
            objWriter.WriteLine(RegModul.BlockLista.Block(e).Ipar1)                 'En integer
            objWriter.WriteLine(RegModul.BlockLista.Block(e).Ipar2)                 'En integer
            objWriter.WriteLine(RegModul.BlockLista.Block(e).Ipar3)                 'En integer
            objWriter.WriteLine(RegModul.BlockLista.Block(e).Ipar4)                 'En integer
            objWriter.WriteLine(RegModul.BlockLista.Block(e).FPar1)
            objWriter.WriteLine(RegModul.BlockLista.Block(e).FPar2)
            objWriter.WriteLine(RegModul.BlockLista.Block(e).FPar3)
            objWriter.WriteLine(RegModul.BlockLista.Block(e).FPar4)
            objWriter.WriteLine(RegModul.BlockLista.Block(e).Bkommentar)    'En string
            objWriter.WriteLine(RegModul.BlockLista.Block(e).RowColor.ToArgb)       'En integer
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
            objWriter.WriteLine(Reserv)
        Next e

        ' Both init lists are written before the debug and update settings, each starting with its
        ' own count.
        SaveBlockListaAinitList(objWriter)

        SaveBlockListaBinitList(objWriter)

        objWriter.WriteLine(RegModul.BlockLista.UpdateRateSetP)                    'En integer
        objWriter.WriteLine(RegModul.BlockLista.DebugNmbrOfDec)                    'En integer
        objWriter.WriteLine(RegModul.BlockLista.DebugUpdateTime)                   'En integer
        objWriter.WriteLine(RegModul.BlockLista.DebugColor.ToArgb)                 'En integer
        ' Only the counts of the two save lists are written here, B before A, the reverse of the
        ' order the init lists were written in above.
        objWriter.WriteLine(RegModul.BlockLista.BInitSaveList.Count)               'En integer 11 jan 2012
        objWriter.WriteLine(RegModul.BlockLista.AInitSaveList.Count)               'En integer 11 jan 2012

        objWriter.WriteLine(RegModul.BlockLista.LinTableResolution)                'En integer
        objWriter.WriteLine(RegModul.BlockLista.AntalLintabeller)                  'En integer

        'Lintabell
        For e = 1 To 15
            objWriter.WriteLine(RegModul.BlockLista.LinTabell(e).Namn)                       'En string
            objWriter.WriteLine(RegModul.BlockLista.LinTabell(e).NumberOfBreakPoints)       'En integer
            objWriter.WriteLine(RegModul.BlockLista.LinTabell(e).Decimals)                  '30 mar 2012
            objWriter.WriteLine(RegModul.BlockLista.LinTabell(e).MinimumValueScrollBars)
            ' Each breakpoint writes three lines: offset, X in points and X in engineering units.
            ' A table with 3 breakpoints writes indexes 0 to 2, so 9 lines. With 0 breakpoints the
            ' loop writes nothing.
            For g = 0 To RegModul.BlockLista.LinTabell(e).NumberOfBreakPoints - 1
                objWriter.WriteLine(RegModul.BlockLista.LinTabell(e).Offset(g))
                objWriter.WriteLine(RegModul.BlockLista.LinTabell(e).XValueInPt(g))
                objWriter.WriteLine(RegModul.BlockLista.LinTabell(e).XValueInEU(g))
            Next g
        Next e
    End Sub

    ''' <summary>
    ''' Writes subroutines 1 to NumberOfSubs, one after another. Each starts with its block count,
    ''' name, tooltip and debug colour, followed by its block rows. The number of subroutines is not
    ''' written here.
    ''' </summary>
    Private Sub SaveBlocklistaSubs(ByRef objWriter As System.IO.StreamWriter)
        For c = 1 To RegModul.BlockLista.NumberOfSubs

            ' The block count comes first, so the number of 16-line block rows that follow is
            ' known before they start.
            objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.NumberOfBlocks)
            objWriter.WriteLine(RegModul.BlockListaSubs(c).Name)
            objWriter.WriteLine(RegModul.BlockListaSubs(c).ToolTipText)                  'En string
            objWriter.WriteLine(RegModul.BlockListaSubs(c).DebugColor.ToArgb)                 'En integer. 17 jan 2011

            'Block i listan
            For e = 1 To RegModul.BlockListaSubs(c).SubRoutineBlockList.NumberOfBlocks
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).Btyp)                  'En string
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).Ipar1)                 'En integer
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).Ipar2)                 'En integer
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).Ipar3)                 'En integer
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).Ipar4)                 'En integer
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).FPar1)
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).FPar2)
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).FPar3)
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).FPar4)
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).Bkommentar)    'En string
                objWriter.WriteLine(RegModul.BlockListaSubs(c).SubRoutineBlockList.Block(e).RowColor.ToArgb)       'En integer
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
                objWriter.WriteLine(Reserv)
            Next e
        Next c
    End Sub

    ''' <summary>
    ''' Writes the count, then one triple per entry: index, value and comment. Entries are read from
    ''' positions 0 to count minus 1. A count of 0 writes only the count line.
    ''' </summary>
    Private Sub SaveBlockListaAinitList(ByRef objWriter As System.IO.StreamWriter)
        objWriter.WriteLine(RegModul.BlockLista.AInitListCount)
        If RegModul.BlockLista.AInitListCount > 0 Then
            For c = 0 To RegModul.BlockLista.AInitListCount - 1
                objWriter.WriteLine(RegModul.BlockLista.AInitList(c).AIndex)
                objWriter.WriteLine(RegModul.BlockLista.AInitList(c).Value)
                objWriter.WriteLine(RegModul.BlockLista.AInitList(c).Comment)
            Next c
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the A init list, but each entry is a pair: index and comment.
    ''' </summary>
    Private Sub SaveBlockListaBinitList(ByRef objWriter As System.IO.StreamWriter)
        objWriter.WriteLine(RegModul.BlockLista.BInitListCount)
        If RegModul.BlockLista.BInitListCount > 0 Then
            For c = 0 To RegModul.BlockLista.BInitListCount - 1
                objWriter.WriteLine(RegModul.BlockLista.BInitList(c).BIndex)
                objWriter.WriteLine(RegModul.BlockLista.BInitList(c).Comment)
            Next c
        End If
    End Sub

    ''' <summary>
    ''' Writes the alarm list display and its sound settings as one fixed-length group. The display
    ''' area is saved with indexes 0 and 0, since it is a single area rather than an element of a
    ''' numbered array.
    ''' </summary>
    Private Sub SaveLarmhantering(ByRef objWriter As System.IO.StreamWriter)
        RegModul.LarmHantering.LarmRutaArea.SaveToKonfigfile(objWriter, 0, 0)
        objWriter.WriteLine(RegModul.LarmHantering.Gridhöjd)        'En integer
        objWriter.WriteLine(RegModul.LarmHantering.Synlig)          '18 okt 2011 'En boolean
        SaveFont(RegModul.LarmHantering.LarmFont, objWriter)        'En Font
        objWriter.WriteLine(RegModul.LarmHantering.auto_size)       'En boolean
        objWriter.WriteLine(RegModul.LarmHantering.Color_Bg.ToArgb)            'En integer
        objWriter.WriteLine(RegModul.LarmHantering.Color_Rn.ToArgb)            'En integer
        objWriter.WriteLine(RegModul.LarmHantering.Color_ett.ToArgb)           'En integer
        objWriter.WriteLine(RegModul.LarmHantering.Color_två.ToArgb)           'En integer
        objWriter.WriteLine(RegModul.LarmHantering.Color_tre.ToArgb)           'En integer
        objWriter.WriteLine(RegModul.LarmHantering.NumberOfGridRows)    'En integer
        ' This reserved line sits between the grid row count and the suppress time, so the fields
        ' after it are each one line further down the group.
        objWriter.WriteLine(Reserv)
        objWriter.WriteLine(RegModul.LarmHantering.SupressTime)     'En integer = sekunder
        objWriter.WriteLine(RegModul.LarmHantering.Soundfile)
        objWriter.WriteLine(RegModul.LarmHantering.SoundUsed)
        objWriter.WriteLine(RegModul.LarmHantering.SoundRepeat)
        objWriter.WriteLine(RegModul.LarmHantering.SoundLength)
        objWriter.WriteLine(RegModul.LarmHantering.SoundVolume)
        objWriter.WriteLine(RegModul.LarmHantering.Comment)
    End Sub

  ''' <summary>
  ''' Writes the number of binary alarms, then three lines per alarm: signal index, alarm text and
  ''' comment.
  ''' </summary>
  Public Sub SaveBinLarm(ByRef objWriter As System.IO.StreamWriter)
    Dim wNumberOfBinAlarms As Integer

    ' The count is read once into a local variable. The value written to the file is therefore the
    ' same one that bounds the loop, and the header always matches the number of triples that
    ' follow.
    wNumberOfBinAlarms = RegModul.LarmHantering.NumberOfBinAlarms
    objWriter.WriteLine(wNumberOfBinAlarms)

    'Skriver alla larmobjekt till konfigurationsfilen
    For Index = 1 To wNumberOfBinAlarms
      objWriter.WriteLine(RegModul.LarmHantering.BinLarm(Index).BIndex)
      objWriter.WriteLine(RegModul.LarmHantering.BinLarm(Index).LarmText)
      objWriter.WriteLine(RegModul.LarmHantering.BinLarm(Index).Kommentar) '2 aug 2011
    Next Index
  End Sub

  ''' <summary>
  ''' Writes the board's I/O settings as a fixed 39-line group. It starts with two literal marker
  ''' lines and the decimals setting. Then come four input channels of five lines each and two
  ''' output channels of seven lines each, and it ends with the servo range default and the
  ''' PID-sending flag.
  ''' </summary>
  Public Sub SaveArduino(ByRef objWriter As System.IO.StreamWriter)
    ' The literal text lines mark where this group starts. They are written exactly as shown,
    ' whatever the board settings are.
    objWriter.WriteLine("ArduinoSection")
    objWriter.WriteLine("NotUsed")
    objWriter.WriteLine(RegModul.Arduino.Decimals)
    ' For input channels 1 to 4: analog in-use flag, analog comment, analog filter time,
    ' binary-input in-use flag and binary-input comment.
    For n = 1 To 4

      objWriter.WriteLine(RegModul.Arduino.ADUsed(n))
      objWriter.WriteLine(RegModul.Arduino.ADComment(n))
      objWriter.WriteLine(RegModul.Arduino.ADFilterTime(n))
      objWriter.WriteLine(RegModul.Arduino.BinInUsed(n))
      objWriter.WriteLine(RegModul.Arduino.BinInComment(n))
    Next n

    For n = 1 To 2

      ' The literal "Spare" fills the first line of each output-channel record, before the
      ' analog-output comment.
      objWriter.WriteLine(("Spare"))

      objWriter.WriteLine(RegModul.Arduino.DAComment(n))
      objWriter.WriteLine(RegModul.Arduino.BinOutUsed(n))
      objWriter.WriteLine(RegModul.Arduino.BinOutComment(n))

      ' For each output channel, the servo's in-use flag and its minimum and maximum angles follow
      ' the binary-output lines.
      objWriter.WriteLine(RegModul.Arduino.ServoUsed(n))
      objWriter.WriteLine(RegModul.Arduino.ServoMinAngle(n))
      objWriter.WriteLine(RegModul.Arduino.ServoMaxAngle(n))
    Next n
    objWriter.WriteLine(RegModul.Arduino.ServoRangeDefault)
    objWriter.WriteLine(RegModul.Arduino.SendPIDToCard)
  End Sub

  ''' <summary>
  ''' Writes the four text labels of the given trend chart. The chart is only read here, even though
  ''' it is passed ByRef.
  ''' </summary>
  Private Sub SaveTrendTexter(ByRef objWriter As System.IO.StreamWriter, ByRef Trend As ClassTrender)
    Dim a As Integer
    With Trend
      ' Each of the four labels writes, in order: text, Y position before X position, font, colour
      ' as ARGB, text direction and visibility.
      For a = 1 To 4
        objWriter.WriteLine(.TrendText.Text(a))                 'Lista med texter
        objWriter.WriteLine(.TrendText.TextPos_y(a))
        objWriter.WriteLine(.TrendText.TextPos_x(a))
        SaveFont(.TrendText.TextFont(a), objWriter)      '21 feb 2011
        objWriter.WriteLine(.TrendText.TextColor(a).ToArgb)                   ' 21 feb 2011
        objWriter.WriteLine(.TrendText.TextDir(a))              ' 16 jul 2011 Textriktning
        objWriter.WriteLine(.TrendText.Synlig(a))              ' 16 jul 2011
      Next a
    End With
  End Sub

End Class
