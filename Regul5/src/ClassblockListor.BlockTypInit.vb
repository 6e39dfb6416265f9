Partial Public Class ClassblockListor


    '------------------------------------------------------------------------- 
    Public Sub BlockTypInit()
        ' int1 is used for nothing but the Selstart loops below. Each block restarts it at 1, so
        ' no value carries from one block to the next.
        Dim int1 As Integer

        ' Every entry in this method is filled in the same order: name, three 24-character display
        ' templates, three 8-digit strings, the A and B masks, the Selstart loop, then tooltips.
        ' The templates read as eight 3-character columns, one per parameter, so Par n spans
        ' characters 3n-2 to 3n. For example, Par5 covers characters 13 to 15, which is where
        ' FILTER's EndText puts its 'S'. BlockTyp, each entry and the arrays inside it must
        ' already be allocated before this runs, because every line writes into them.
        BlockTyp(0).Namn = "NOP"
        ' NOP takes no parameters. Its EndText carries no unit labels, and PreText and
        ' ParamEmptyText are solid dashes with no column letters.
        BlockTyp(0).EndText = "                        "
        BlockTyp(0).PreText = "------------------------"
        BlockTyp(0).ParamEmptyText = "------------------------"
        ' ParameterTyp, ParameterSpec and ParKonst hold one digit per parameter position, eight
        ' positions in all. All-zero strings, as here, mark no position.
        BlockTyp(0).ParameterTyp = "00000000"
        BlockTyp(0).ParameterSpec = "00000000"
        BlockTyp(0).ParKonst = "00000000"
        ' The four A_mask flags cover Par1 to Par4. In blocks such as ACOPYTOA below they are True
        ' where the PreText column shows an analog 'A'.
        BlockTyp(0).A_mask(1) = False
        BlockTyp(0).A_mask(2) = False
        BlockTyp(0).A_mask(3) = False
        BlockTyp(0).A_mask(4) = False
        ' Every block sets all eight Selstart entries to 1 with this same loop. A block added
        ' without the loop keeps whatever its Selstart entries held before the call.
        For int1 = 1 To 8
            BlockTyp(0).Selstart(int1) = 1
        Next int1
        ' ToolTipText(0) is the text for the block as a whole. Indexes 1 to 8 are the texts for
        ' Par1 to Par8, as the later blocks show by naming their parameter in each entry.
        BlockTyp(0).ToolTipText(0) = "No Operation"


        ' Copies one analog memory location to another ('Kopiera ett analogt värde från en plats
        ' till en annan'). PreText puts an 'A' at characters 1 and 4, the starts of the Par1 and
        ' Par2 columns. ParameterTyp '11000000' marks the same two positions, and A_mask(1) and
        ' A_mask(2) are True to match.
        BlockTyp(1).Namn = "ACOPYTOA"
        BlockTyp(1).EndText = "                        "
        BlockTyp(1).PreText = "A  A                    "
        ' This ParamEmptyText has a dash at the start of each 3-character column instead of a
        ' solid run of dashes. It is the second of the two empty-text patterns used throughout the
        ' table.
        BlockTyp(1).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(1).ParameterTyp = "11000000"
        BlockTyp(1).ParameterSpec = "00000000"
        BlockTyp(1).ParKonst = "00000000"
        BlockTyp(1).A_mask(1) = True
        BlockTyp(1).A_mask(2) = True
        BlockTyp(1).A_mask(3) = False
        BlockTyp(1).A_mask(4) = False
        ' B_mask is the binary counterpart of A_mask for Par1 to Par4. All four are False here
        ' because no PreText column shows a B.
        BlockTyp(1).B_mask(1) = False
        BlockTyp(1).B_mask(2) = False
        BlockTyp(1).B_mask(3) = False
        BlockTyp(1).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(1).Selstart(int1) = 1
        Next int1
        BlockTyp(1).ToolTipText(0) = "Kopiera ett analogt värde från en plats till en annan."


        ' Writes a constant into an analog location. The constant is Par5 ('Värde som kopieras'),
        ' not an address. Par2 is a flag: per ToolTipText(2), the value 1 makes the copy happen
        ' one time only. ParameterTyp '12002000' gives Par2 and Par5 a digit different from the
        ' '1' on the Par1 address.
        BlockTyp(2).Namn = "VCOPYTOA"
        BlockTyp(2).EndText = "                        "
        ' Worked layout: characters 1 to 6 hold 'A' and spaces for Par1 and Par2, dashes fill 7 to
        ' 12 (Par3, Par4), blanks sit at 13 to 15 (Par5), and dashes fill 16 to 24 (Par6 to Par8).
        ' The blank columns are exactly the parameters this block uses besides Par1.
        BlockTyp(2).PreText = "A     ------   ---------"
        BlockTyp(2).ParamEmptyText = "------------------------"
        BlockTyp(2).ParameterTyp = "12002000"
        BlockTyp(2).ParameterSpec = "00000000"
        BlockTyp(2).ParKonst = "00000000"
        ' Par1 is the one analog address, so A_mask(1) is the one True flag. The one-time flag in
        ' Par2 and the constant in Par5 get no mask.
        BlockTyp(2).A_mask(1) = True
        BlockTyp(2).A_mask(2) = False
        BlockTyp(2).A_mask(3) = False
        BlockTyp(2).A_mask(4) = False
        BlockTyp(2).B_mask(1) = False
        BlockTyp(2).B_mask(2) = False
        BlockTyp(2).B_mask(3) = False
        BlockTyp(2).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(2).Selstart(int1) = 1
        Next int1
        BlockTyp(2).ToolTipText(0) = "Kopiera ett konstant värde till en analog minnesplats."
        BlockTyp(2).ToolTipText(1) = "Analog minnesplats att kopiera till"
        BlockTyp(2).ToolTipText(2) = "Om värdet är 1 sker kopieringen bara en gång"
        BlockTyp(2).ToolTipText(5) = "Värde som kopieras"

        ' Filters the value in one analog location into another. Par1 is the filter input and Par2
        ' the output (ToolTipText 1 and 2). Par5 is the filter constant in seconds, and Par6 is
        ' the start value of the output when the block list starts.
        BlockTyp(3).Namn = "FILTER"
        ' The 'S' is character 13, the first character of the Par5 column (13 to 15). It labels
        ' the filter constant as seconds, matching ToolTipText(5) 'Filterkonstant [S]'.
        BlockTyp(3).EndText = "            S           "
        BlockTyp(3).PreText = "A  A  ------      ------"
        BlockTyp(3).ParamEmptyText = "------------------------"
        BlockTyp(3).ParameterTyp = "11002200"
        BlockTyp(3).ParameterSpec = "00000000"
        BlockTyp(3).ParKonst = "00000000"
        BlockTyp(3).A_mask(1) = True
        BlockTyp(3).A_mask(2) = True
        BlockTyp(3).A_mask(3) = False
        BlockTyp(3).A_mask(4) = False
        BlockTyp(3).B_mask(1) = False
        BlockTyp(3).B_mask(2) = False
        BlockTyp(3).B_mask(3) = False
        BlockTyp(3).B_mask(4) = False
        ' FParInit(1) and FParInit(2) are the defaults for Par5 and Par6. ParameterTyp marks
        ' positions 5 and 6 with '2', and ToolTipText(6) states that the Par6 default is 0, the
        ' value set on the next line. The same offset, FParInit(k) for Par(k+4), reads
        ' consistently with the tooltips of ALIMV, SINUS and JMP below.
        BlockTyp(3).FParInit(1) = 1
        BlockTyp(3).FParInit(2) = 0
        For int1 = 1 To 8
            BlockTyp(3).Selstart(int1) = 1
        Next int1
        BlockTyp(3).ToolTipText(0) = "Filtrera värdet i en en analog minnesplats, lagra resultatet i en annan analog minnesplats."
        BlockTyp(3).ToolTipText(1) = "Analog minnesplats A(..)för ingående värde till filtret."
        BlockTyp(3).ToolTipText(2) = "Analog minnesplats A(..)för utgående värde från filtret."
        BlockTyp(3).ToolTipText(5) = "Filterkonstant [S]"
        BlockTyp(3).ToolTipText(6) = "Startvärde för utsignal från filtret när blocklistan startar. Defaultvärde 0"

        ' Copies a controller's output signal into an analog location. Column 1 reads 'UT' instead
        ' of 'A', so Par1 is not an A address and A_mask(1) is False. The analog destination is
        ' Par2, and A_mask(2) is True.
        BlockTyp(4).Namn = "UTCOPYTOA"
        BlockTyp(4).EndText = "                        "
        BlockTyp(4).PreText = "UT A  ------------------"
        BlockTyp(4).ParamEmptyText = "------------------------"
        BlockTyp(4).ParameterTyp = "11000000"
        ' ParameterSpec puts a nonzero digit on the position whose PreText column names a
        ' controller quantity rather than a memory location: position 1 here, under 'UT'. The
        ' copy-to-controller blocks below put their digit in position 2 instead, e.g. ACOPYTOÄR
        ' with '03000000' under 'ÄR'.
        BlockTyp(4).ParameterSpec = "10000000"
        BlockTyp(4).ParKonst = "00000000"
        BlockTyp(4).A_mask(1) = False
        BlockTyp(4).A_mask(2) = True
        BlockTyp(4).A_mask(3) = False
        BlockTyp(4).A_mask(4) = False
        BlockTyp(4).B_mask(1) = False
        BlockTyp(4).B_mask(2) = False
        BlockTyp(4).B_mask(3) = False
        BlockTyp(4).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(4).Selstart(int1) = 1
        Next int1
        BlockTyp(4).ToolTipText(0) = "Kopiera utsignalen i en regulator till en analog minnesplats."

        ' Copies an analog location into a controller's actual value (ärvärde). It mirrors
        ' ÄRCOPYTOA further down: here the 'A' column comes first and 'ÄR' second. ParameterSpec
        ' carries the same digit 3 that ÄRCOPYTOA carries in position 1.
        BlockTyp(5).Namn = "ACOPYTOÄR"
        BlockTyp(5).EndText = "                        "
        BlockTyp(5).PreText = "A  ÄR ------------------"
        BlockTyp(5).ParamEmptyText = "------------------------"
        BlockTyp(5).ParameterTyp = "11000000"
        BlockTyp(5).ParameterSpec = "03000000"
        BlockTyp(5).ParKonst = "00000000"
        BlockTyp(5).A_mask(1) = True
        BlockTyp(5).A_mask(2) = False
        BlockTyp(5).A_mask(3) = False
        BlockTyp(5).A_mask(4) = False
        BlockTyp(5).B_mask(1) = False
        BlockTyp(5).B_mask(2) = False
        BlockTyp(5).B_mask(3) = False
        BlockTyp(5).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(5).Selstart(int1) = 1
        Next int1
        BlockTyp(5).ToolTipText(0) = "Kopiera värdet i en analog minnesplats, till ärvärdet i en regulator."

        ' Copies one analog location to another with a delay, per the tooltip. Par1 and Par2 are
        ' analog addresses. Par5 is the one extra setting: the 'S' at character 13 labels it in
        ' seconds, and FParInit(1) gives it a default of 1.
        BlockTyp(6).Namn = "DÖDTID"
        BlockTyp(6).EndText = "            S           "
        BlockTyp(6).PreText = "A  A  ------   ---------"
        BlockTyp(6).ParamEmptyText = "------------------------"
        BlockTyp(6).ParameterTyp = "11002000"
        BlockTyp(6).ParameterSpec = "00000000"
        BlockTyp(6).ParKonst = "00000000"
        BlockTyp(6).A_mask(1) = True
        BlockTyp(6).A_mask(2) = True
        BlockTyp(6).A_mask(3) = False
        BlockTyp(6).A_mask(4) = False
        BlockTyp(6).B_mask(1) = False
        BlockTyp(6).B_mask(2) = False
        BlockTyp(6).B_mask(3) = False
        BlockTyp(6).B_mask(4) = False
        BlockTyp(6).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(6).Selstart(int1) = 1
        Next int1
        BlockTyp(6).ToolTipText(0) = "Kopiera värdet i en analog minnesplats, till en annan minnesplats. Men med fördröjning."

        ' Copies an analog location into a controller's EX setpoint. Apart from name, PreText and
        ' tooltip, the one field that differs from ACOPYTOÄR is the digit 4 in ParameterSpec
        ' position 2, where ACOPYTOÄR has 3.
        BlockTyp(7).Namn = "ACOPYTOEX"
        BlockTyp(7).EndText = "                        "
        BlockTyp(7).PreText = "A  EX ------------------"
        BlockTyp(7).ParamEmptyText = "------------------------"
        BlockTyp(7).ParameterTyp = "11000000"
        BlockTyp(7).ParameterSpec = "04000000"
        BlockTyp(7).ParKonst = "00000000"
        BlockTyp(7).A_mask(1) = True
        BlockTyp(7).A_mask(2) = False
        BlockTyp(7).A_mask(3) = False
        BlockTyp(7).A_mask(4) = False
        BlockTyp(7).B_mask(1) = False
        BlockTyp(7).B_mask(2) = False
        BlockTyp(7).B_mask(3) = False
        BlockTyp(7).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(7).Selstart(int1) = 1
        Next int1
        BlockTyp(7).ToolTipText(0) = "Kopiera värdet i en analog minnesplats, till EX-börvärdet i en regulator."

        ' Copies a load value (belastning) into an analog location. 'BEL' fills the whole Par1
        ' column and the 'A' starts the Par2 column. ParameterSpec marks position 1 with the digit
        ' 6.
        BlockTyp(8).Namn = "BELCOPYTOA"
        BlockTyp(8).EndText = "                        "
        BlockTyp(8).PreText = "BELA  ------------------"
        BlockTyp(8).ParamEmptyText = "------------------------"
        BlockTyp(8).ParameterTyp = "11000000"
        BlockTyp(8).ParameterSpec = "60000000"
        BlockTyp(8).ParKonst = "00000000"
        BlockTyp(8).A_mask(1) = False
        BlockTyp(8).A_mask(2) = True
        BlockTyp(8).A_mask(3) = False
        BlockTyp(8).A_mask(4) = False
        BlockTyp(8).B_mask(1) = False
        BlockTyp(8).B_mask(2) = False
        BlockTyp(8).B_mask(3) = False
        BlockTyp(8).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(8).Selstart(int1) = 1
        Next int1
        BlockTyp(8).ToolTipText(0) = "Kopiera värdet av en belastning, och lagra värdet i en analog minnesplats."

        ' Multiplies two analog locations into a third. ToolTipText 1 to 3 name Par1 to Par3 as
        ' multiplier, multiplicand and product, and all three are marked in ParameterTyp and
        ' A_mask.
        BlockTyp(9).Namn = "MUL"
        BlockTyp(9).EndText = "                        "
        BlockTyp(9).PreText = "A  A  A                 "
        BlockTyp(9).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(9).ParameterTyp = "11100000"
        BlockTyp(9).Nollkoll = "01000000 'Kolla om värdet av parametern är 0. I så fall används Fpar1 som parameter."
        BlockTyp(9).ParameterSpec = "00000000"
        BlockTyp(9).ParKonst = "00000000"
        BlockTyp(9).A_mask(1) = True
        BlockTyp(9).A_mask(2) = True
        BlockTyp(9).A_mask(3) = True
        BlockTyp(9).A_mask(4) = False
        BlockTyp(9).B_mask(1) = False
        BlockTyp(9).B_mask(2) = False
        BlockTyp(9).B_mask(3) = False
        BlockTyp(9).B_mask(4) = False
        ' Par5 defaults to 1 through FParInit(1). ParameterTyp '11100000' leaves position 5
        ' unmarked.
        BlockTyp(9).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(9).Selstart(int1) = 1
        Next int1
        BlockTyp(9).ToolTipText(0) = "Multiplicera värdet i en analog minnesplats, med värdet i en annan plats. Spara resultatet i en tredje minnesplats."
        BlockTyp(9).ToolTipText(1) = "Multiplikator"
        BlockTyp(9).ToolTipText(2) = "Multiplikand"
        BlockTyp(9).ToolTipText(3) = "Produkt"

        ' Subtracts: Par1 is the minuend, Par2 the subtrahend and Par3 the difference (ToolTipText
        ' 1 to 3). The templates, ParameterTyp and masks are the same as for MUL and ADD.
        BlockTyp(10).Namn = "SUB"
        BlockTyp(10).EndText = "                        "
        BlockTyp(10).PreText = "A  A  A                 "
        BlockTyp(10).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(10).ParameterTyp = "11100000"
        BlockTyp(10).ParameterSpec = "00000000"
        BlockTyp(10).Nollkoll = "01000000"
        BlockTyp(10).ParKonst = "00000000"
        BlockTyp(10).A_mask(1) = True
        BlockTyp(10).A_mask(2) = True
        BlockTyp(10).A_mask(3) = True
        BlockTyp(10).A_mask(4) = False
        BlockTyp(10).B_mask(1) = False
        BlockTyp(10).B_mask(2) = False
        BlockTyp(10).B_mask(3) = False
        BlockTyp(10).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(10).Selstart(int1) = 1
        Next int1
        BlockTyp(10).ToolTipText(0) = "Minska värdet i en analog minnesplats, med värdet i en annan plats. Spara resultatet i en tredje minnesplats."
        BlockTyp(10).ToolTipText(1) = "Minuend"
        BlockTyp(10).ToolTipText(2) = "Subtrahend"
        BlockTyp(10).ToolTipText(3) = "Differens"

        ' Copies a controller's actual value into an analog location. 'ÄR' fills column 1, the
        ' analog destination is column 2, and ParameterSpec '30000000' marks position 1.
        BlockTyp(11).Namn = "ÄRCOPYTOA"
        BlockTyp(11).EndText = "                        "
        BlockTyp(11).PreText = "ÄR A  ------------------"
        BlockTyp(11).ParamEmptyText = "------------------------"
        BlockTyp(11).ParameterTyp = "11000000"
        BlockTyp(11).ParameterSpec = "30000000"
        BlockTyp(11).ParKonst = "00000000"
        BlockTyp(11).A_mask(1) = False
        BlockTyp(11).A_mask(2) = True
        BlockTyp(11).A_mask(3) = False
        BlockTyp(11).A_mask(4) = False
        BlockTyp(11).B_mask(1) = False
        BlockTyp(11).B_mask(2) = False
        BlockTyp(11).B_mask(3) = False
        BlockTyp(11).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(11).Selstart(int1) = 1
        Next int1
        BlockTyp(11).ToolTipText(0) = "Kopiera en regulators ärvärde till en analog minnesplats."

        ' Adds two analog locations into a third: Par1 and Par2 are the addends and Par3 is the
        ' sum.
        BlockTyp(12).Namn = "ADD"
        BlockTyp(12).EndText = "                        "
        BlockTyp(12).PreText = "A  A  A                 "
        BlockTyp(12).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(12).ParameterTyp = "11100000"
        BlockTyp(12).ParameterSpec = "00000000"
        ' Nollkoll marks position 2. ToolTipText(5) below says the Par5 addend is used when Par2
        ' is 0, so this mark sits on the parameter whose zero value brings in the Par5 constant.
        ' SUB marks the same position.
        BlockTyp(12).Nollkoll = "01000000"
        BlockTyp(12).ParKonst = "00000000"
        BlockTyp(12).A_mask(1) = True
        BlockTyp(12).A_mask(2) = True
        BlockTyp(12).A_mask(3) = True
        BlockTyp(12).A_mask(4) = False
        BlockTyp(12).B_mask(1) = False
        BlockTyp(12).B_mask(2) = False
        BlockTyp(12).B_mask(3) = False
        BlockTyp(12).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(12).Selstart(int1) = 1
        Next int1
        BlockTyp(12).ToolTipText(0) = "Addera värdet i en analog minnesplats, med värdet i en annan plats. Spara resultatet i en tredje minnesplats."
        BlockTyp(12).ToolTipText(1) = "Addend"
        BlockTyp(12).ToolTipText(2) = "Addend"
        BlockTyp(12).ToolTipText(3) = "Summa"
        BlockTyp(12).ToolTipText(5) = "Addend som används om Par2 är 0"

        ' Adds noise times a factor ('brus*faktor') to one analog location and stores the result
        ' in another. Par5 is the one non-address parameter, per ParameterTyp '11002000', with a
        ' default of 1 from FParInit(1).
        BlockTyp(13).Namn = "APLUSBRUS"
        BlockTyp(13).EndText = "                        "
        BlockTyp(13).PreText = "A  A                    "
        BlockTyp(13).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(13).ParameterTyp = "11002000"
        BlockTyp(13).ParameterSpec = "00000000"
        BlockTyp(13).ParKonst = "00000000"
        BlockTyp(13).A_mask(1) = True
        BlockTyp(13).A_mask(2) = True
        BlockTyp(13).A_mask(3) = False
        BlockTyp(13).A_mask(4) = False
        BlockTyp(13).B_mask(1) = False
        BlockTyp(13).B_mask(2) = False
        BlockTyp(13).B_mask(3) = False
        BlockTyp(13).B_mask(4) = False
        BlockTyp(13).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(13).Selstart(int1) = 1
        Next int1
        BlockTyp(13).ToolTipText(0) = "Addera brus*faktor  till en analog minnesplats, och lagra värdet i en annan analog minnesplats."

        ' Linearises an analog value through one of ten tables. Par1 is the input, Par2 the output
        ' and Par3 the table number. Column 3 shows 'L', not 'A', so A_mask(3) is False and Par3
        ' gets the digit 2 in ParameterTyp '11200000'.
        BlockTyp(14).Namn = "ALINA"
        BlockTyp(14).EndText = "                        "
        BlockTyp(14).PreText = "A  A  L                 "
        BlockTyp(14).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(14).ParameterTyp = "11200000"
        BlockTyp(14).ParameterSpec = "00000000"
        BlockTyp(14).Nollkoll = "00000000"
        BlockTyp(14).ParKonst = "00000000"
        BlockTyp(14).A_mask(1) = True
        BlockTyp(14).A_mask(2) = True
        BlockTyp(14).A_mask(3) = False
        BlockTyp(14).A_mask(4) = False
        BlockTyp(14).B_mask(1) = False
        BlockTyp(14).B_mask(2) = False
        BlockTyp(14).B_mask(3) = False
        BlockTyp(14).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(14).Selstart(int1) = 1
        Next int1
        BlockTyp(14).ToolTipText(0) = "Linearisera värdet i en analog minnesplats, lagra resultatet i en annan plats. Det finns 10 olika lineariseringsblock att välja på."
        BlockTyp(14).ToolTipText(1) = "Ingående värde till lineariseringsblocket"
        BlockTyp(14).ToolTipText(2) = "Utgående värde från lineariseringsblocket"
        BlockTyp(14).ToolTipText(3) = "Nummer på lineariseringstabell som skall användas."

        ' Copies one analog location to another with hysteresis, set by a factor. That factor is
        ' Par5, marked '2' in ParameterTyp.
        BlockTyp(15).Namn = "AHYSTA"
        BlockTyp(15).EndText = "                        "
        BlockTyp(15).PreText = "A  A                    "
        BlockTyp(15).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(15).ParameterTyp = "11002000"
        BlockTyp(15).ParameterSpec = "00000000"
        BlockTyp(15).ParKonst = "00000000"
        BlockTyp(15).A_mask(1) = True
        BlockTyp(15).A_mask(2) = True
        BlockTyp(15).A_mask(3) = False
        BlockTyp(15).A_mask(4) = False
        BlockTyp(15).B_mask(1) = False
        BlockTyp(15).B_mask(2) = False
        BlockTyp(15).B_mask(3) = False
        BlockTyp(15).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(15).Selstart(int1) = 1
        Next int1
        BlockTyp(15).ToolTipText(0) = "Kopiera en analog minnesplats,från en plats till en annan. Men med en viss hysteres, bestämd av en faktor."

        ' Divides Par1 (numerator, 'Täljare') by Par2 (denominator, 'Nämnare') into Par3
        ' (quotient, 'Kvot').
        BlockTyp(16).Namn = "DIV"
        BlockTyp(16).EndText = "                        "
        BlockTyp(16).PreText = "A  A  A                 "
        BlockTyp(16).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(16).ParameterTyp = "11100000"
        BlockTyp(16).ParameterSpec = "00000000"
        BlockTyp(16).Nollkoll = "01000000 'Kolla om värdet av parametern är 0. I så fall används Fpar1 som parameter."
        ' DIV is the one block in the table whose ParKonst is not all zeros. Its single mark is on
        ' position 2, the denominator.
        BlockTyp(16).ParKonst = "01000000"
        BlockTyp(16).A_mask(1) = True
        BlockTyp(16).A_mask(2) = True
        BlockTyp(16).A_mask(3) = True
        BlockTyp(16).A_mask(4) = False
        BlockTyp(16).B_mask(1) = False
        BlockTyp(16).B_mask(2) = False
        BlockTyp(16).B_mask(3) = False
        BlockTyp(16).B_mask(4) = False
        ' Par5 defaults to 1, the same FParInit(1) value MUL uses.
        BlockTyp(16).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(16).Selstart(int1) = 1
        Next int1
        BlockTyp(16).ToolTipText(0) = "Dividera värdet i en analog minnesplats, med värdet i en annan plats. Spara resultatet i en tredje minnesplats."
        BlockTyp(16).ToolTipText(1) = "Täljare"
        BlockTyp(16).ToolTipText(2) = "Nämnare"
        BlockTyp(16).ToolTipText(3) = "Kvot"

        ' Inverts an analog value as 100 minus the input, the formula given in ToolTipText(0), and
        ' stores it in a second location. For example, an input of 30 becomes 70 and an input of
        ' 100 becomes 0.
        BlockTyp(17).Namn = "AINVERTA"
        BlockTyp(17).EndText = "                        "
        BlockTyp(17).PreText = "A  A                    "
        BlockTyp(17).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(17).ParameterTyp = "11000000"
        BlockTyp(17).ParameterSpec = "00000000"
        BlockTyp(17).Nollkoll = "00000000"
        BlockTyp(17).ParKonst = "00000000"
        BlockTyp(17).A_mask(1) = True
        BlockTyp(17).A_mask(2) = True
        BlockTyp(17).A_mask(3) = False
        BlockTyp(17).A_mask(4) = False
        BlockTyp(17).B_mask(1) = False
        BlockTyp(17).B_mask(2) = False
        BlockTyp(17).B_mask(3) = False
        BlockTyp(17).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(17).Selstart(int1) = 1
        Next int1
        BlockTyp(17).ToolTipText(0) = "Invertera värdet i en analog minnesplats (utvärde = 100 - invärde). Spara resultatet i en annan minnesplats."


        ' Copies the first location to the second when they differ by more than Par5 (ToolTipText
        ' 0 and 5). PreText writes 'Dif' over characters 13 to 15, labelling the Par5 column as
        ' that maximum difference.
        BlockTyp(18).Namn = "TRÖGHET"
        BlockTyp(18).EndText = "                        "
        BlockTyp(18).PreText = "A  A  ------Dif---------"
        BlockTyp(18).ParamEmptyText = "------------------------"
        ' ParameterTyp '11002000' marks the two addresses and the Par5 threshold. No FParInit is
        ' assigned for this block.
        BlockTyp(18).ParameterTyp = "11002000"
        BlockTyp(18).ParameterSpec = "00000000"
        BlockTyp(18).ParKonst = "00000000"
        BlockTyp(18).A_mask(1) = True
        BlockTyp(18).A_mask(2) = True
        BlockTyp(18).A_mask(3) = False
        BlockTyp(18).A_mask(4) = False
        BlockTyp(18).B_mask(1) = False
        BlockTyp(18).B_mask(2) = False
        BlockTyp(18).B_mask(3) = False
        BlockTyp(18).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(18).Selstart(int1) = 1
        Next int1
        BlockTyp(18).ToolTipText(0) = "Om skillnaden mellan två minnesplatser är större än Par5. Kopiera första platsen till den andra platsen. "
        BlockTyp(18).ToolTipText(5) = "Maxskillnad mellan minnesplatserna"

        ' Copies a controller's setpoint (börvärde) into an analog location. 'BÖR' takes the Par1
        ' column, the 'A' at character 4 starts Par2, and ParameterSpec marks position 1 with 2.
        BlockTyp(19).Namn = "BÖRCOPYTOA"
        BlockTyp(19).EndText = "                        "
        BlockTyp(19).PreText = "BÖRA  ------------------"
        BlockTyp(19).ParamEmptyText = "------------------------"
        BlockTyp(19).ParameterTyp = "11000000"
        BlockTyp(19).ParameterSpec = "20000000"
        BlockTyp(19).ParKonst = "00000000"
        BlockTyp(19).A_mask(1) = False
        BlockTyp(19).A_mask(2) = True
        BlockTyp(19).A_mask(3) = False
        BlockTyp(19).A_mask(4) = False
        BlockTyp(19).B_mask(1) = False
        BlockTyp(19).B_mask(2) = False
        BlockTyp(19).B_mask(3) = False
        BlockTyp(19).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(19).Selstart(int1) = 1
        Next int1
        BlockTyp(19).ToolTipText(0) = "Kopiera börvärdet i en regulator till en analog minnesplats."


        ' Copies a controller's FF value, FF times FFgain per the tooltip, into an analog
        ' location. The digit 5 in position 1 pairs with ACOPYTOFF, which puts a 5 in position 2
        ' for the opposite direction.
        BlockTyp(20).Namn = "FFCOPYTOA"
        BlockTyp(20).EndText = "                        "
        BlockTyp(20).PreText = "FF A  ------------------"
        BlockTyp(20).ParamEmptyText = "------------------------"
        BlockTyp(20).ParameterTyp = "11000000"
        BlockTyp(20).ParameterSpec = "50000000"
        BlockTyp(20).ParKonst = "00000000"
        BlockTyp(20).A_mask(1) = False
        BlockTyp(20).A_mask(2) = True
        BlockTyp(20).A_mask(3) = False
        BlockTyp(20).A_mask(4) = False
        BlockTyp(20).B_mask(1) = False
        BlockTyp(20).B_mask(2) = False
        BlockTyp(20).B_mask(3) = False
        BlockTyp(20).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(20).Selstart(int1) = 1
        Next int1
        BlockTyp(20).ToolTipText(0) = "Kopiera en regulators FF-värde (FF * FFgain) till en analog minnesplats."

        ' Copies an analog value while limiting it to Par5 as the minimum and Par6 as the maximum,
        ' per ToolTipText(0).
        BlockTyp(21).Namn = "ALIMV"
        BlockTyp(21).EndText = "                        "
        BlockTyp(21).PreText = "A  A                    "
        BlockTyp(21).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(21).ParameterTyp = "11002200"
        BlockTyp(21).ParameterSpec = "00000000"
        BlockTyp(21).ParKonst = "00000000"
        BlockTyp(21).A_mask(1) = True
        BlockTyp(21).A_mask(2) = True
        BlockTyp(21).A_mask(3) = False
        BlockTyp(21).A_mask(4) = False
        BlockTyp(21).B_mask(1) = False
        BlockTyp(21).B_mask(2) = False
        BlockTyp(21).B_mask(3) = False
        BlockTyp(21).B_mask(4) = False
        ' The default limits are 0 and 100. By the tooltip's rule, an input of 130 comes out as
        ' 100, -5 comes out as 0, and 42 passes unchanged.
        BlockTyp(21).FParInit(1) = 0
        BlockTyp(21).FParInit(2) = 100
        For int1 = 1 To 8
            BlockTyp(21).Selstart(int1) = 1
        Next int1
        BlockTyp(21).ToolTipText(0) = "Kopiera ett analogt värde från en plats till en annan. Men begränsa värdet till Par5 (min), och Par6 (max)"

        ' Copies an analog location into a controller's FF input. It is the reverse of FFCOPYTOA:
        ' the 'A' comes first, 'FF' is in column 2, and the ParameterSpec digit 5 moves to
        ' position 2.
        BlockTyp(22).Namn = "ACOPYTOFF"
        BlockTyp(22).EndText = "                        "
        BlockTyp(22).PreText = "A  FF ------------------"
        BlockTyp(22).ParamEmptyText = "------------------------"
        BlockTyp(22).ParameterTyp = "11000000"
        BlockTyp(22).ParameterSpec = "05000000"
        BlockTyp(22).ParKonst = "00000000"
        BlockTyp(22).A_mask(1) = True
        BlockTyp(22).A_mask(2) = False
        BlockTyp(22).A_mask(3) = False
        BlockTyp(22).A_mask(4) = False
        BlockTyp(22).B_mask(1) = False
        BlockTyp(22).B_mask(2) = False
        BlockTyp(22).B_mask(3) = False
        BlockTyp(22).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(22).Selstart(int1) = 1
        Next int1
        BlockTyp(22).ToolTipText(0) = "Kopiera värdet i en analog minnesplats, till FF-ingången i en regulator."

        ' Takes the square root of the value in one analog location and stores it in another, per
        ' the tooltip. Par5 is marked in ParameterTyp '11002000'.
        BlockTyp(23).Namn = "AROTA"
        BlockTyp(23).EndText = "                        "
        BlockTyp(23).PreText = "A  A                    "
        BlockTyp(23).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(23).ParameterTyp = "11002000"
        BlockTyp(23).ParameterSpec = "00000000"
        BlockTyp(23).ParKonst = "00000000"
        BlockTyp(23).A_mask(1) = True
        BlockTyp(23).A_mask(2) = True
        BlockTyp(23).A_mask(3) = False
        BlockTyp(23).A_mask(4) = False
        BlockTyp(23).B_mask(1) = False
        BlockTyp(23).B_mask(2) = False
        BlockTyp(23).B_mask(3) = False
        BlockTyp(23).B_mask(4) = False
        BlockTyp(23).FParInit(1) = 0.01
        For int1 = 1 To 8
            BlockTyp(23).Selstart(int1) = 1
        Next int1
        BlockTyp(23).ToolTipText(0) = "Ta roten av värdet i en analog minnesplats, gånger Par5. Lagra resultatet i en annan plats"

        ' Reads one of analog inputs 1 to 8 into an analog location. Column 1 reads 'IN', so Par1
        ' is an input number rather than an address: A_mask(1) is False and A_mask(2) marks the
        ' destination.
        BlockTyp(24).Namn = "ADCOPYTOA"
        BlockTyp(24).EndText = "                        "
        BlockTyp(24).PreText = "IN A  -------   --------"
        BlockTyp(24).ParamEmptyText = "------------------------"
        BlockTyp(24).ParameterTyp = "11000000"
        BlockTyp(24).ParameterSpec = "00000000"
        BlockTyp(24).ParKonst = "00000000"
        BlockTyp(24).A_mask(1) = False
        BlockTyp(24).A_mask(2) = True
        BlockTyp(24).A_mask(3) = False
        BlockTyp(24).A_mask(4) = False
        BlockTyp(24).B_mask(1) = False
        BlockTyp(24).B_mask(2) = False
        BlockTyp(24).B_mask(3) = False
        BlockTyp(24).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(24).Selstart(int1) = 1
        Next int1
        BlockTyp(24).ToolTipText(0) = "Läs av värdet på en analog ingång (1-8). Lagra värdet i en analog minnesplats."

        ' Writes an analog location to one of analog outputs 1 to 4. 'UT' in column 2 marks Par2
        ' as the output number, so A_mask(1) is the one True analog flag.
        BlockTyp(25).Namn = "ACOPYTODA"
        BlockTyp(25).EndText = "                        "
        BlockTyp(25).PreText = "A  UT ------------------"
        BlockTyp(25).ParamEmptyText = "------------------------"
        BlockTyp(25).ParameterTyp = "11000000"
        BlockTyp(25).ParameterSpec = "00000000"
        BlockTyp(25).ParKonst = "00000000"
        BlockTyp(25).A_mask(1) = True
        BlockTyp(25).A_mask(2) = False
        BlockTyp(25).A_mask(3) = False
        BlockTyp(25).A_mask(4) = False
        BlockTyp(25).B_mask(1) = False
        BlockTyp(25).B_mask(2) = False
        BlockTyp(25).B_mask(3) = False
        BlockTyp(25).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(25).Selstart(int1) = 1
        Next int1
        BlockTyp(25).ToolTipText(0) = "Kopiera värdet i en analog minnesplats till en analog utgång (1-4)."

        ' Reads binary input 1 to 8 into a binary location. 'BIN' fills column 1 and B_mask(2)
        ' marks the destination.
        BlockTyp(26).Namn = "BINCOPYTOB"
        BlockTyp(26).EndText = "                        "
        BlockTyp(26).PreText = "BINB  ------------------"
        BlockTyp(26).ParamEmptyText = "------------------------"
        BlockTyp(26).ParameterTyp = "11000000"
        BlockTyp(26).ParameterSpec = "00000000"
        BlockTyp(26).ParKonst = "00000000"
        BlockTyp(26).A_mask(1) = False
        BlockTyp(26).A_mask(2) = False
        BlockTyp(26).A_mask(3) = False
        BlockTyp(26).A_mask(4) = False
        BlockTyp(26).B_mask(1) = False
        BlockTyp(26).B_mask(2) = True
        BlockTyp(26).B_mask(3) = False
        BlockTyp(26).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(26).Selstart(int1) = 1
        Next int1
        BlockTyp(26).ToolTipText(0) = "Läs av värdet på en binär ingång (1-8). Lagra värdet i en binär minnesplats."

        ' Writes a binary location to binary output 1 to 8, mirroring BINCOPYTOB: 'B' in column 1,
        ' 'BIN' in column 2, and B_mask(1) True.
        BlockTyp(27).Namn = "BCOPYTOBIN"
        BlockTyp(27).EndText = "                        "
        BlockTyp(27).PreText = "B  BIN------------------"
        BlockTyp(27).ParamEmptyText = "------------------------"
        BlockTyp(27).ParameterTyp = "11000000"
        BlockTyp(27).ParameterSpec = "00000000"
        BlockTyp(27).ParKonst = "00000000"
        BlockTyp(27).A_mask(1) = False
        BlockTyp(27).A_mask(2) = False
        BlockTyp(27).A_mask(3) = False
        BlockTyp(27).A_mask(4) = False
        BlockTyp(27).B_mask(1) = True
        BlockTyp(27).B_mask(2) = False
        BlockTyp(27).B_mask(3) = False
        BlockTyp(27).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(27).Selstart(int1) = 1
        Next int1
        BlockTyp(27).ToolTipText(0) = "Kopiera värdet i en binär minnesplats, till en binär utgång (1-8)."


        ' Sets B(Par5) to 1 when A(Par1) is above A(Par2), and to 0 otherwise, as the executor's
        ' ALIMSETB does: the B number is kept in Par5 (FPar1), labelled 'B' at character 13.
        BlockTyp(28).Namn = "ALIMSETB"
        BlockTyp(28).EndText = "                        "
        BlockTyp(28).PreText = "A  A  ------B  ---------"
        BlockTyp(28).ParamEmptyText = "------------------------"
        BlockTyp(28).ParameterTyp = "11002000"
        BlockTyp(28).ParameterSpec = "00000000"
        BlockTyp(28).ParKonst = "00000000"
        ' Par1 and Par2 are the two analog values compared, so A_mask(1) and A_mask(2) are the two
        ' True flags; the binary result in Par5 lies outside the masks.
        BlockTyp(28).A_mask(1) = True
        BlockTyp(28).A_mask(2) = True
        BlockTyp(28).A_mask(3) = False
        BlockTyp(28).A_mask(4) = False
        BlockTyp(28).B_mask(1) = False
        BlockTyp(28).B_mask(2) = False
        BlockTyp(28).B_mask(3) = False
        BlockTyp(28).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(28).Selstart(int1) = 1
        Next int1
        BlockTyp(28).ToolTipText(0) = "Om värdet i A(Par1) är större än värdet i A(Par2), sätt B(Par5) till 1. Annars sätt den till 0."

        ' Binary AND with the result in Par3, per the tooltip. All four B_mask flags are True and
        ' no A_mask flag is.
        BlockTyp(29).Namn = "AND"
        BlockTyp(29).EndText = "                        "
        BlockTyp(29).PreText = "B  B  B  B              "
        BlockTyp(29).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(29).ParameterTyp = "11110000"
        BlockTyp(29).ParameterSpec = "00000000"
        BlockTyp(29).ParKonst = "00000000"
        BlockTyp(29).A_mask(1) = False
        BlockTyp(29).A_mask(2) = False
        BlockTyp(29).A_mask(3) = False
        BlockTyp(29).A_mask(4) = False
        BlockTyp(29).B_mask(1) = True
        BlockTyp(29).B_mask(2) = True
        BlockTyp(29).B_mask(3) = True
        BlockTyp(29).B_mask(4) = True
        For int1 = 1 To 8
            BlockTyp(29).Selstart(int1) = 1
        Next int1
        BlockTyp(29).ToolTipText(0) = "Binär AND-funktion. Spara resultatet i Par3"

        ' Binary OR of two or three values, with the result in Par3 or Par4 per the tooltip.
        ' ParameterTyp '11110000' and all four B_mask flags cover Par1 to Par4.
        BlockTyp(30).Namn = "OR"
        BlockTyp(30).EndText = "                        "
        BlockTyp(30).PreText = "B  B  B   B             "
        BlockTyp(30).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(30).ParameterTyp = "11110000"
        BlockTyp(30).ParameterSpec = "00000000"
        BlockTyp(30).ParKonst = "00000000"
        BlockTyp(30).A_mask(1) = False
        BlockTyp(30).A_mask(2) = False
        BlockTyp(30).A_mask(3) = False
        BlockTyp(30).A_mask(4) = False
        BlockTyp(30).B_mask(1) = True
        BlockTyp(30).B_mask(2) = True
        BlockTyp(30).B_mask(3) = True
        BlockTyp(30).B_mask(4) = True
        For int1 = 1 To 8
            BlockTyp(30).Selstart(int1) = 1
        Next int1
        BlockTyp(30).ToolTipText(0) = "Binär OR-funktion av två eller tre värden. Spara resultatet i Par3 eller par4"


        ' Binary NOT: inverts Par1 into Par2. B_mask(1) and B_mask(2) mark the input and the
        ' result.
        BlockTyp(31).Namn = "NOT"
        BlockTyp(31).EndText = "                        "
        BlockTyp(31).PreText = "B  B                    "
        BlockTyp(31).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(31).ParameterTyp = "11000000"
        BlockTyp(31).ParameterSpec = "00000000"
        BlockTyp(31).ParKonst = "00000000"
        BlockTyp(31).A_mask(1) = False
        BlockTyp(31).A_mask(2) = False
        BlockTyp(31).A_mask(3) = False
        BlockTyp(31).A_mask(4) = False
        BlockTyp(31).B_mask(1) = True
        BlockTyp(31).B_mask(2) = True
        BlockTyp(31).B_mask(3) = False
        BlockTyp(31).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(31).Selstart(int1) = 1
        Next int1
        BlockTyp(31).ToolTipText(0) = "Binär NOT-funktion (Invertering). Spara resultatet i Par2"

        ' Binary XOR of two or three values, with the result in Par3 or Par4. It has four B
        ' columns and ParameterTyp '11110000'.
        BlockTyp(32).Namn = "XOR"
        BlockTyp(32).EndText = "                        "
        BlockTyp(32).PreText = "B  B  B  B              "
        BlockTyp(32).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(32).ParameterTyp = "11110000"
        BlockTyp(32).ParameterSpec = "00000000"
        BlockTyp(32).ParKonst = "00000000"
        BlockTyp(32).A_mask(1) = False
        BlockTyp(32).A_mask(2) = False
        BlockTyp(32).A_mask(3) = False
        BlockTyp(32).A_mask(4) = False
        BlockTyp(32).B_mask(1) = True
        BlockTyp(32).B_mask(2) = True
        BlockTyp(32).B_mask(3) = True
        BlockTyp(32).B_mask(4) = True
        For int1 = 1 To 8
            BlockTyp(32).Selstart(int1) = 1
        Next int1
        BlockTyp(32).ToolTipText(0) = "Binär XOR-funktion av två eller tre värden. Spara resultatet i Par3 eller par4"

        ' Binary NAND of two or three values. Every field besides name and tooltip equals XOR's.
        BlockTyp(33).Namn = "NAND"
        BlockTyp(33).EndText = "                        "
        BlockTyp(33).PreText = "B  B  B  B              "
        BlockTyp(33).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(33).ParameterTyp = "11110000"
        BlockTyp(33).ParameterSpec = "00000000"
        BlockTyp(33).ParKonst = "00000000"
        BlockTyp(33).A_mask(1) = False
        BlockTyp(33).A_mask(2) = False
        BlockTyp(33).A_mask(3) = False
        BlockTyp(33).A_mask(4) = False
        BlockTyp(33).B_mask(1) = True
        BlockTyp(33).B_mask(2) = True
        BlockTyp(33).B_mask(3) = True
        BlockTyp(33).B_mask(4) = True
        For int1 = 1 To 8
            BlockTyp(33).Selstart(int1) = 1
        Next int1
        BlockTyp(33).ToolTipText(0) = "Binär NAND-funktion av två eller tre värden. Spara resultatet i Par3 eller par4"

        ' When B(Par1) goes high the timer starts, and after the time in Par5 B(Par2) also goes
        ' high. The 'S' at character 14 still falls inside the Par5 column (13 to 15), so it
        ' labels that delay as seconds.
        BlockTyp(34).Namn = "TIMER"
        BlockTyp(34).EndText = "             S          "
        BlockTyp(34).PreText = "B  B  ------   ---------"
        BlockTyp(34).ParamEmptyText = "------------------------"
        BlockTyp(34).ParameterTyp = "11002000"
        BlockTyp(34).ParameterSpec = "00000000"
        BlockTyp(34).ParKonst = "00000000"
        BlockTyp(34).A_mask(1) = False
        BlockTyp(34).A_mask(2) = False
        BlockTyp(34).A_mask(3) = False
        BlockTyp(34).A_mask(4) = False
        BlockTyp(34).B_mask(1) = True
        BlockTyp(34).B_mask(2) = True
        BlockTyp(34).B_mask(3) = False
        BlockTyp(34).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(34).Selstart(int1) = 1
        Next int1
        BlockTyp(34).ToolTipText(0) = "När B-signalen i Par1 går hög startar timern. Efter tiden som bestäms av Par5 går även B-signalen i Par2 hög"


        ' On a rising B(Par1), B(Par2) goes high and drops again after the Par5 time. FParInit(1)
        ' makes that pulse 10 by default, in the seconds the EndText 'S' gives.
        BlockTyp(35).Namn = "PULS"
        BlockTyp(35).EndText = "            S           "
        BlockTyp(35).PreText = "B  B  ------   ---------"
        BlockTyp(35).ParamEmptyText = "------------------------"
        BlockTyp(35).ParameterTyp = "11002000"
        BlockTyp(35).ParameterSpec = "00000000"
        BlockTyp(35).ParKonst = "00000000"
        BlockTyp(35).A_mask(1) = False
        BlockTyp(35).A_mask(2) = False
        BlockTyp(35).A_mask(3) = False
        BlockTyp(35).A_mask(4) = False
        BlockTyp(35).B_mask(1) = True
        BlockTyp(35).B_mask(2) = True
        BlockTyp(35).B_mask(3) = False
        BlockTyp(35).B_mask(4) = False
        BlockTyp(35).FParInit(1) = 10
        For int1 = 1 To 8
            BlockTyp(35).Selstart(int1) = 1
        Next int1
        BlockTyp(35).ToolTipText(0) = "När B-signalen i Par1 går hög, går även B-signalen i Par2 hög. Efter tiden som bestäms av Par5 går B-signalen i Par2 låg igen"

        ' Copies one binary location to another: the binary twin of ACOPYTOA, with B_mask(1) and
        ' B_mask(2) in place of the A flags.
        BlockTyp(36).Namn = "BCOPYTOB"
        BlockTyp(36).EndText = "                        "
        BlockTyp(36).PreText = "B  B                    "
        BlockTyp(36).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(36).ParameterTyp = "11000000"
        BlockTyp(36).ParameterSpec = "00000000"
        BlockTyp(36).ParKonst = "00000000"
        BlockTyp(36).A_mask(1) = False
        BlockTyp(36).A_mask(2) = False
        BlockTyp(36).A_mask(3) = False
        BlockTyp(36).A_mask(4) = False
        BlockTyp(36).B_mask(1) = True
        BlockTyp(36).B_mask(2) = True
        BlockTyp(36).B_mask(3) = False
        BlockTyp(36).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(36).Selstart(int1) = 1
        Next int1
        BlockTyp(36).ToolTipText(0) = "Kopiera ett binärt värde från en plats till en annan."

        ' Turns an analog value in Par1 into a time-proportional on/off signal in B(Par2), with
        ' the cycle time in Par5. Par5 defaults to 30 through FParInit(1), in seconds per the 'S'
        ' in the Par5 column.
        BlockTyp(38).Namn = "ACOPYTOB"
        BlockTyp(38).EndText = "             S          "
        BlockTyp(38).PreText = "A  B                    "
        BlockTyp(38).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(38).ParameterTyp = "11002000"
        BlockTyp(38).ParameterSpec = "00000000"
        BlockTyp(38).ParKonst = "00000000"
        BlockTyp(38).A_mask(1) = True
        BlockTyp(38).A_mask(2) = False
        BlockTyp(38).A_mask(3) = False
        BlockTyp(38).A_mask(4) = False
        BlockTyp(38).B_mask(1) = False
        BlockTyp(38).B_mask(2) = True
        BlockTyp(38).B_mask(3) = False
        BlockTyp(38).B_mask(4) = False
        BlockTyp(38).FParInit(1) = 30
        For int1 = 1 To 8
            BlockTyp(38).Selstart(int1) = 1
        Next int1
        BlockTyp(38).ToolTipText(0) = "Omvandlar en analog signal till en tidspropotionell binär cykeltid. Cykletiden bestäms av Par5"

        ' Drives a motor valve through separate increase and decrease contacts. Par1 is the analog
        ' signal and Par2 and Par3 are the two binary outputs. EndText puts 'S', 'S' and '%' at
        ' characters 14, 17 and 20, one label inside each of the Par5, Par6 and Par7 columns.
        BlockTyp(39).Namn = "TREPUNKT"
        BlockTyp(39).EndText = "             S  S  %    "
        BlockTyp(39).PreText = "A  B  B                 "
        BlockTyp(39).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(39).ParameterTyp = "11102220"
        BlockTyp(39).ParameterSpec = "00000000"
        BlockTyp(39).ParKonst = "00000000"
        BlockTyp(39).A_mask(1) = True
        BlockTyp(39).A_mask(2) = False
        BlockTyp(39).A_mask(3) = False
        BlockTyp(39).A_mask(4) = False
        BlockTyp(39).B_mask(1) = False
        BlockTyp(39).B_mask(2) = True
        BlockTyp(39).B_mask(3) = True
        BlockTyp(39).B_mask(4) = False
        ' The defaults 30, 30 and 5 fill Par5 to Par7, the three '2' positions in ParameterTyp
        ' '11102220'.
        BlockTyp(39).FParInit(1) = 30
        BlockTyp(39).FParInit(2) = 30
        BlockTyp(39).FParInit(3) = 5
        For int1 = 1 To 8
            BlockTyp(39).Selstart(int1) = 1
        Next int1
        BlockTyp(39).ToolTipText(0) = "Används för att styra motorventiler med kontaktingångar för öka/minska. "

        ' Same as TREPUNKT plus a fourth parameter: analog position feedback in Par4. That extra
        ' column adds A_mask(4) and the fourth '1' in ParameterTyp '11112220'; the defaults and
        ' units are unchanged.
        BlockTyp(40).Namn = "TREPUNKT+"
        BlockTyp(40).EndText = "             S  S  %    "
        BlockTyp(40).PreText = "A  B  B  A              "
        BlockTyp(40).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(40).ParameterTyp = "11112220"
        BlockTyp(40).ParameterSpec = "00000000"
        BlockTyp(40).ParKonst = "00000000"
        BlockTyp(40).A_mask(1) = True
        BlockTyp(40).A_mask(2) = False
        BlockTyp(40).A_mask(3) = False
        BlockTyp(40).A_mask(4) = True
        BlockTyp(40).B_mask(1) = False
        BlockTyp(40).B_mask(2) = True
        BlockTyp(40).B_mask(3) = True
        BlockTyp(40).B_mask(4) = False
        BlockTyp(40).FParInit(1) = 30
        BlockTyp(40).FParInit(2) = 30
        BlockTyp(40).FParInit(3) = 5
        For int1 = 1 To 8
            BlockTyp(40).Selstart(int1) = 1
        Next int1
        BlockTyp(40).ToolTipText(0) = "Används för att styra motorventiler med kontaktingångar för öka/minska. Par4 är feedbacksignal av positionen."

        ' Sets an analog location to one of two values depending on the incoming binary in Par1:
        ' Par5 when it is 0, Par6 otherwise. The defaults are 0 and 100, so B = 0 gives A = 0 and
        ' B = 1 gives A = 100.
        BlockTyp(41).Namn = "BCOPYTOA"
        BlockTyp(41).EndText = "                        "
        BlockTyp(41).PreText = "B  A                    "
        BlockTyp(41).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(41).ParameterTyp = "11002200"
        BlockTyp(41).ParameterSpec = "00000000"
        BlockTyp(41).ParKonst = "00000000"
        BlockTyp(41).A_mask(1) = False
        BlockTyp(41).A_mask(2) = True
        BlockTyp(41).A_mask(3) = False
        BlockTyp(41).A_mask(4) = False
        BlockTyp(41).B_mask(1) = True
        BlockTyp(41).B_mask(2) = False
        BlockTyp(41).B_mask(3) = False
        BlockTyp(41).B_mask(4) = False
        BlockTyp(41).FParInit(1) = 0
        BlockTyp(41).FParInit(2) = 100
        For int1 = 1 To 8
            BlockTyp(41).Selstart(int1) = 1
        Next int1
        BlockTyp(41).ToolTipText(0) = "Sätter en analog signal till antingen 0 eller 100 (valbara värden) beroende på om inkommande B-signal är 0 eller 1"
        BlockTyp(41).ToolTipText(5) = "Sätter den analoga signalen till detta värde om B-signalen är 0"
        BlockTyp(41).ToolTipText(6) = "Sätter den analoga signalen till detta värde om B-signalen är 1"

        ' Generates a sine into A(Par1). Par5 is the period in seconds and Par6 the amplitude in
        ' percent; the 'S' at character 14 and '%' at character 17 sit in those two columns.
        BlockTyp(42).Namn = "SINUS"
        BlockTyp(42).EndText = "             S  %       "
        BlockTyp(42).PreText = "A                       "
        BlockTyp(42).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(42).ParameterTyp = "10002200"
        BlockTyp(42).ParameterSpec = "00000000"
        BlockTyp(42).ParKonst = "00000000"
        BlockTyp(42).A_mask(1) = True
        BlockTyp(42).A_mask(2) = False
        BlockTyp(42).A_mask(3) = False
        BlockTyp(42).A_mask(4) = False
        BlockTyp(42).B_mask(1) = False
        BlockTyp(42).B_mask(2) = False
        BlockTyp(42).B_mask(3) = False
        BlockTyp(42).B_mask(4) = False
        ' The default period is 60 seconds and the default amplitude is 50 percent.
        BlockTyp(42).FParInit(1) = 60
        BlockTyp(42).FParInit(2) = 50
        For int1 = 1 To 8
            BlockTyp(42).Selstart(int1) = 1
        Next int1
        BlockTyp(42).ToolTipText(0) = "Genererar en sinussignal till ett analogt värde. Par5 bestämmer periodtiden. Par6 bestämmer amplituden"
        BlockTyp(42).ToolTipText(1) = "Analogt värde där sinusvärdet sparas."
        BlockTyp(42).ToolTipText(5) = "Periodtid för sinusvågen  [S]"
        BlockTyp(42).ToolTipText(6) = "Amplitud för sinusvågen [%]"

        ' Stores the absolute value of one analog location in another, e.g. -4 becomes 4 and 4
        ' stays 4.
        BlockTyp(43).Namn = "ABS"
        BlockTyp(43).EndText = "                        "
        BlockTyp(43).PreText = "A  A                    "
        BlockTyp(43).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(43).ParameterTyp = "11000000"
        BlockTyp(43).ParameterSpec = "00000000"
        BlockTyp(43).ParKonst = "00000000"
        BlockTyp(43).A_mask(1) = True
        BlockTyp(43).A_mask(2) = True
        BlockTyp(43).A_mask(3) = False
        BlockTyp(43).A_mask(4) = False
        BlockTyp(43).B_mask(1) = False
        BlockTyp(43).B_mask(2) = False
        BlockTyp(43).B_mask(3) = False
        BlockTyp(43).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(43).Selstart(int1) = 1
        Next int1
        BlockTyp(43).ToolTipText(0) = "Tar absolutvärdet av ett analogt värde och lagrar resultatet i en analog minnesplats."

        ' Copies one of two analog inputs, Par1 or Par2, into Par3, choosing by the binary in
        ' Par4. Column 4 shows 'B', so the fourth slot is marked in B_mask rather than A_mask.
        BlockTyp(44).Namn = "ADISA"
        BlockTyp(44).EndText = "                        "
        BlockTyp(44).PreText = "A  A  A  B              "
        BlockTyp(44).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(44).ParameterTyp = "11110000"
        BlockTyp(44).ParameterSpec = "00000000"
        BlockTyp(44).Nollkoll = "00000000"
        BlockTyp(44).ParKonst = "00000000"
        BlockTyp(44).A_mask(1) = True
        BlockTyp(44).A_mask(2) = True
        BlockTyp(44).A_mask(3) = True
        BlockTyp(44).A_mask(4) = False
        BlockTyp(44).B_mask(1) = False
        BlockTyp(44).B_mask(2) = False
        BlockTyp(44).B_mask(3) = False
        BlockTyp(44).B_mask(4) = True
        BlockTyp(44).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(44).Selstart(int1) = 1
        Next int1
        BlockTyp(44).ToolTipText(0) = "En B-signal väljer mellan två analoga värden in, och kopierar värdet. Värdet sparas i en tredje analog minnesplats. Par 4 bestämmer vilken B-signal som används för att välja analogt invärde.)"

        ' Conditional copy: A(Par1) goes to A(Par2) when B(Par3) is 1, per ToolTipText 1 to 3. The
        ' two addresses are analog and the condition is binary, hence A_mask 1 and 2 and
        ' B_mask(3).
        BlockTyp(45).Namn = "ACOPYCA"
        BlockTyp(45).EndText = "                        "
        BlockTyp(45).PreText = "A  A  B                 "
        BlockTyp(45).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(45).ParameterTyp = "11100000"
        BlockTyp(45).ParameterSpec = "00000000"
        BlockTyp(45).Nollkoll = "00000000"
        BlockTyp(45).ParKonst = "00000000"
        BlockTyp(45).A_mask(1) = True
        BlockTyp(45).A_mask(2) = True
        BlockTyp(45).A_mask(3) = False
        BlockTyp(45).A_mask(4) = False
        BlockTyp(45).B_mask(1) = False
        BlockTyp(45).B_mask(2) = False
        BlockTyp(45).B_mask(3) = True
        BlockTyp(45).B_mask(4) = False
        BlockTyp(45).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(45).Selstart(int1) = 1
        Next int1
        BlockTyp(45).ToolTipText(0) = "Villkorlig kopiering av ett analogt värde från en minnesplats till en annan. Om B-signalen är 1 sker kopiering.)"
        BlockTyp(45).ToolTipText(1) = "Kopiera från"
        BlockTyp(45).ToolTipText(2) = "Kopiera till"
        BlockTyp(45).ToolTipText(3) = "Villkor. Kopiera om B-signalen är 1"

        ' Set/reset flip-flop: input Par1 sets output Par3 to 1 and input Par2 sets it to 0, per
        ' ToolTipText(0). All three parameters are binary, so B_mask 1 to 3 are True.
        BlockTyp(46).Namn = "SR-VIPPA"
        BlockTyp(46).EndText = "                        "
        BlockTyp(46).PreText = "B  B  B                 "
        BlockTyp(46).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(46).ParameterTyp = "11100000"
        BlockTyp(46).ParameterSpec = "00000000"
        BlockTyp(46).Nollkoll = "00000000"
        BlockTyp(46).ParKonst = "00000000"
        BlockTyp(46).A_mask(1) = False
        BlockTyp(46).A_mask(2) = False
        BlockTyp(46).A_mask(3) = False
        BlockTyp(46).A_mask(4) = False
        BlockTyp(46).B_mask(1) = True
        BlockTyp(46).B_mask(2) = True
        BlockTyp(46).B_mask(3) = True
        BlockTyp(46).B_mask(4) = False
        BlockTyp(46).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(46).Selstart(int1) = 1
        Next int1
        BlockTyp(46).ToolTipText(0) = "Logikblock SR-VIPPA. Ingång Par1 sätter utgången Par3 till 1. Ingång Par2 sätter utgången Par3 till 0  "
        BlockTyp(46).ToolTipText(1) = "Ingång Par1 sätter utgången Par3 till 1"
        BlockTyp(46).ToolTipText(2) = "Ingång Par2 sätter utgången Par3 till 0"

        ' Pulse train on B(Par1), with high time Par5 and low time Par6, both in seconds ('S' in
        ' the Par5 and Par6 columns). The defaults of 5 and 5 give a 10-second cycle that is high
        ' half the time.
        BlockTyp(47).Namn = "PULSTÅG"
        BlockTyp(47).EndText = "             S  S       "
        BlockTyp(47).PreText = "B                       "
        BlockTyp(47).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(47).ParameterTyp = "10002200"
        BlockTyp(47).ParameterSpec = "00000000"
        BlockTyp(47).Nollkoll = "00000000"
        BlockTyp(47).ParKonst = "00000000"
        BlockTyp(47).A_mask(1) = False
        BlockTyp(47).A_mask(2) = False
        BlockTyp(47).A_mask(3) = False
        BlockTyp(47).A_mask(4) = False
        BlockTyp(47).B_mask(1) = True
        BlockTyp(47).B_mask(2) = False
        BlockTyp(47).B_mask(3) = False
        BlockTyp(47).B_mask(4) = False
        BlockTyp(47).FParInit(1) = 5
        BlockTyp(47).FParInit(2) = 5
        For int1 = 1 To 8
            BlockTyp(47).Selstart(int1) = 1
        Next int1
        BlockTyp(47).ToolTipText(0) = "Pulståg med ställbar pulskvot. Par1 är utgången. Par5=pulstid hög. Par6=pulstid låg [S]"

        ' Copies the integer part of an analog value into another location, e.g. 7.8 becomes 7.
        BlockTyp(48).Namn = "AINTEGTOA"
        BlockTyp(48).EndText = "                        "
        BlockTyp(48).PreText = "A  A                    "
        BlockTyp(48).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(48).ParameterTyp = "11000000"
        BlockTyp(48).ParameterSpec = "00000000"
        BlockTyp(48).ParKonst = "00000000"
        BlockTyp(48).A_mask(1) = True
        BlockTyp(48).A_mask(2) = True
        BlockTyp(48).A_mask(3) = False
        BlockTyp(48).A_mask(4) = False
        BlockTyp(48).B_mask(1) = False
        BlockTyp(48).B_mask(2) = False
        BlockTyp(48).B_mask(3) = False
        BlockTyp(48).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(48).Selstart(int1) = 1
        Next int1
        BlockTyp(48).ToolTipText(0) = "Kopiera heltalsdelen av en analog minnesplats, och lagra resultatet i en annan minnesplats."


        ' Unconditional jump to row Par5 of the block list. PreText writes 'Rad' over characters
        ' 13 to 15 and 'Lim' over 16 to 18, labelling the Par5 and Par6 columns to match
        ' ToolTipText(5), the row to jump to, and ToolTipText(6), the cap on backward jumps.
        BlockTyp(49).Namn = "JMP"
        BlockTyp(49).EndText = "                        "
        BlockTyp(49).PreText = "------------RadLim------"
        BlockTyp(49).ParamEmptyText = "------------------------"
        ' ParameterTyp '00002200' marks Par5 and Par6 only. With no A or B column, every A_mask
        ' flag is False.
        BlockTyp(49).ParameterTyp = "00002200"
        BlockTyp(49).ParameterSpec = "00000000"
        BlockTyp(49).ParKonst = "00000000"
        BlockTyp(49).A_mask(1) = False
        BlockTyp(49).A_mask(2) = False
        BlockTyp(49).A_mask(3) = False
        BlockTyp(49).A_mask(4) = False
        ' Par6 defaults to 10: per ToolTipText(6), a backward jump can repeat at most 10 times
        ' within one execution cycle of the block list.
        BlockTyp(49).FParInit(2) = 10
        For int1 = 1 To 8
            BlockTyp(49).Selstart(int1) = 1
        Next int1
        BlockTyp(49).ToolTipText(0) = "Jump. Hoppa till rad 'Par5' i blocklistan"
        BlockTyp(49).ToolTipText(5) = "Rad att hoppa till"
        BlockTyp(49).ToolTipText(6) = "Max antal gånger för hopp bakåt, under en exekveringscykel av blocklistan."

        ' Conditional form of JMP: it jumps to row Par5 when B(Par1) is True. It adds the 'B'
        ' column and B_mask(1); Par5, Par6 and the default limit of 10 are as in JMP.
        BlockTyp(50).Namn = "JMPC"
        BlockTyp(50).EndText = "                        "
        BlockTyp(50).PreText = "B  ---------RadLim------"
        BlockTyp(50).ParamEmptyText = "------------------------"
        BlockTyp(50).ParameterTyp = "10002200"
        BlockTyp(50).ParameterSpec = "00000000"
        BlockTyp(50).ParKonst = "00000000"
        BlockTyp(50).A_mask(1) = False
        BlockTyp(50).A_mask(2) = False
        BlockTyp(50).A_mask(3) = False
        BlockTyp(50).A_mask(4) = False
        BlockTyp(50).B_mask(1) = True
        BlockTyp(50).B_mask(2) = False
        BlockTyp(50).B_mask(3) = False
        BlockTyp(50).B_mask(4) = False
        BlockTyp(50).FParInit(2) = 10
        For int1 = 1 To 8
            BlockTyp(50).Selstart(int1) = 1
        Next int1
        BlockTyp(50).ToolTipText(0) = "Jump Conditional. Hoppa till rad 'Par5'" & _
                                                    " i blocklistan, om B(Par1) är True"
        BlockTyp(50).ToolTipText(5) = "Rad att hoppa till"
        BlockTyp(50).ToolTipText(6) = "Max antal gånger för hopp bakåt, under en exekveringscykel av blocklistan."

        ' Runs the subroutine whose name is in Par4. ParameterTyp '00030000' gives that position
        ' the digit 3, unlike the address and setting digits, and every mask flag is False.
        BlockTyp(51).Namn = "CALL"
        BlockTyp(51).EndText = "                        "
        BlockTyp(51).PreText = "------------------------"
        BlockTyp(51).ParamEmptyText = "------------------------"
        BlockTyp(51).ParameterTyp = "00030000"
        BlockTyp(51).ParameterSpec = "00000000"
        BlockTyp(51).ParKonst = "00000000"
        BlockTyp(51).A_mask(1) = False
        BlockTyp(51).A_mask(2) = False
        BlockTyp(51).A_mask(3) = False
        BlockTyp(51).A_mask(4) = False
        BlockTyp(51).B_mask(1) = False
        BlockTyp(51).B_mask(2) = False
        BlockTyp(51).B_mask(3) = False
        BlockTyp(51).B_mask(4) = False
        BlockTyp(51).FParInit(2) = 0
        For int1 = 1 To 8
            BlockTyp(51).Selstart(int1) = 1
        Next int1
        BlockTyp(51).ToolTipText(0) = "Kör subrutin. Namn i Par4"
        BlockTyp(51).ToolTipText(4) = "Namn på Subrutin att hoppa till"

        ' Calls the subroutine named in Par4 when B(Par1) equals the condition in Par5, which is 0
        ' or 1 per ToolTipText(5). ParameterTyp '10032000' marks the binary, the name and the
        ' condition.
        BlockTyp(52).Namn = "CALLC"
        BlockTyp(52).EndText = "                        "
        BlockTyp(52).PreText = "B  ---------   --------"
        BlockTyp(52).ParamEmptyText = "------------------------"
        BlockTyp(52).ParameterTyp = "10032000"
        BlockTyp(52).ParameterSpec = "00000000"
        BlockTyp(52).ParKonst = "00000000"
        BlockTyp(52).A_mask(1) = False
        BlockTyp(52).A_mask(2) = False
        BlockTyp(52).A_mask(3) = False
        BlockTyp(52).A_mask(4) = False
        BlockTyp(52).B_mask(1) = True
        BlockTyp(52).B_mask(2) = False
        BlockTyp(52).B_mask(3) = False
        BlockTyp(52).B_mask(4) = False
        BlockTyp(52).FParInit(2) = 1
        For int1 = 1 To 8
            BlockTyp(52).Selstart(int1) = 1
        Next int1
        BlockTyp(52).ToolTipText(0) = "Call Conditional. Kör subrutin om villkor är uppfyllt. Om B(Par1) = 1 eller 0. Namn på subrutin i Par4. Villkor i Par5 "
        BlockTyp(52).ToolTipText(1) = "B(..) signal för villkor"
        BlockTyp(52).ToolTipText(4) = "Namn på Subrutin att hoppa till"
        BlockTyp(52).ToolTipText(5) = "Villkor som skall uppfyllas. 0 eller 1"

        ' Returns from a subroutine. It has no parameters, so all digit strings are zero and all
        ' masks are False.
        BlockTyp(53).Namn = "RETURN"
        BlockTyp(53).EndText = "                        "
        BlockTyp(53).PreText = "------------------------"
        BlockTyp(53).ParamEmptyText = "------------------------"
        BlockTyp(53).ParameterTyp = "00000000"
        BlockTyp(53).ParameterSpec = "00000000"
        BlockTyp(53).ParKonst = "00000000"
        BlockTyp(53).A_mask(1) = False
        BlockTyp(53).A_mask(2) = False
        BlockTyp(53).A_mask(3) = False
        BlockTyp(53).A_mask(4) = False
        BlockTyp(53).B_mask(1) = False
        BlockTyp(53).B_mask(2) = False
        BlockTyp(53).B_mask(3) = False
        BlockTyp(53).B_mask(4) = False
        BlockTyp(53).FParInit(2) = 0
        For int1 = 1 To 8
            BlockTyp(53).Selstart(int1) = 1
        Next int1
        BlockTyp(53).ToolTipText(0) = "Return. Återhopp från subrutin."

        ' Returns from a subroutine when B(Par1) is True. Par1 is the one parameter, marked in
        ' ParameterTyp and B_mask(1).
        BlockTyp(54).Namn = "RETURNC"
        BlockTyp(54).EndText = "                        "
        BlockTyp(54).PreText = "B  ---------------------"
        BlockTyp(54).ParamEmptyText = "------------------------"
        BlockTyp(54).ParameterTyp = "10000000"
        BlockTyp(54).ParameterSpec = "00000000"
        BlockTyp(54).ParKonst = "00000000"
        BlockTyp(54).A_mask(1) = False
        BlockTyp(54).A_mask(2) = False
        BlockTyp(54).A_mask(3) = False
        BlockTyp(54).A_mask(4) = False
        BlockTyp(54).B_mask(1) = True
        BlockTyp(54).B_mask(2) = False
        BlockTyp(54).B_mask(3) = False
        BlockTyp(54).B_mask(4) = False
        BlockTyp(54).FParInit(2) = 0
        For int1 = 1 To 8
            BlockTyp(54).Selstart(int1) = 1
        Next int1
        BlockTyp(54).ToolTipText(0) = "Return Conditional. Återhopp från subrutin, om B(Par1) = True."

        ' Each cycle of the block list adds Par5 to A(Par1), starting from Par6. A nonzero Par2
        ' runs the block only while B(Par2) is True, and a nonzero Par3 reloads the start value
        ' when B(Par3) is True. Par7 is the limit in ToolTipText(7). Example with Par5 = 1, Par6 =
        ' 0 and Par7 = 3: the value goes 1, 2, 3, and is set back to 0 once it goes past 3.
        BlockTyp(55).Namn = "INCA"
        BlockTyp(55).EndText = "                        "
        ' PreText labels columns 5, 6 and 7 'INC', 'INI' and 'LIM' (characters 13 to 21). These
        ' are the step, start value and limit that ToolTipText 5, 6 and 7 describe.
        BlockTyp(55).PreText = "A  B  B     INCINILIM   "
        BlockTyp(55).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(55).ParameterTyp = "11102220"
        BlockTyp(55).ParameterSpec = "00000000"
        BlockTyp(55).Nollkoll = "00000000 'Kolla om värdet av parametern är 0. I så fall används Fpar1 som parameter."
        BlockTyp(55).ParKonst = "00000000"
        BlockTyp(55).A_mask(1) = True
        BlockTyp(55).A_mask(2) = False
        BlockTyp(55).A_mask(3) = False
        BlockTyp(55).A_mask(4) = False
        BlockTyp(55).B_mask(1) = False
        BlockTyp(55).B_mask(2) = True
        BlockTyp(55).B_mask(3) = True
        BlockTyp(55).B_mask(4) = False
        ' The defaults are a step of 1 in Par5 and a start value of 0 in Par6. No default is
        ' assigned to Par7 here.
        BlockTyp(55).FParInit(1) = 1
        BlockTyp(55).FParInit(2) = 0
        For int1 = 1 To 8
            BlockTyp(55).Selstart(int1) = 1
        Next int1
        BlockTyp(55).ToolTipText(0) = "För varje programcykel i blocklistan, öka värdet i en analog minnesplats (Par1), " & _
                                        "med värdet i Par5. startvärde är Par6. " & _
                                        "Om Par2 > 0 körs blocket bara om B(Par2) är True. " & _
                                        "Om Par3 > 0 initieras värdet om B(Par3) är True. " & _
                                        "Om Par7 <> 0 initieras A(par1) om värdet överskrider Par5.  "

        BlockTyp(55).ToolTipText(1) = "Analogt värde som ökas med Par5 för varje programcykel i blocklistan."
        BlockTyp(55).ToolTipText(2) = "Om Par2 > 0 Körs blocket bara om B(Par2) = True."
        BlockTyp(55).ToolTipText(3) = "Om Par3 > 0 Initieras det analoga värdet med startvärdet i Par6"
        BlockTyp(55).ToolTipText(5) = "Värdet bestämmer hur mycket A(Par1) skall ökas för varje programcykel."
        BlockTyp(55).ToolTipText(6) = "Initeringsvärde för A(Par1)."
        BlockTyp(55).ToolTipText(7) = "Gräns för värdet i A(Par1). Om värdet överskrider Par7 initieras A(Par1) igen."

        ' Counterpart of INCA that subtracts Par5 each cycle. With Par5 = 1, Par6 = 10 and Par7 =
        ' 7 as the lower limit in ToolTipText(7), the value goes 9, 8, 7, and then back to 10 once
        ' it drops below 7.
        BlockTyp(56).Namn = "DECA"
        BlockTyp(56).EndText = "                        "
        ' The column labels are the same as INCA's except that 'DEC' replaces 'INC' in the Par5
        ' column.
        BlockTyp(56).PreText = "A  B  B     DECINILIM   "
        BlockTyp(56).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(56).ParameterTyp = "11102220"
        BlockTyp(56).ParameterSpec = "00000000"
        BlockTyp(56).Nollkoll = "00000000 'Kolla om värdet av parametern är 0. I så fall används Fpar1 som parameter."
        BlockTyp(56).ParKonst = "00000000"
        BlockTyp(56).A_mask(1) = True
        BlockTyp(56).A_mask(2) = False
        BlockTyp(56).A_mask(3) = False
        BlockTyp(56).A_mask(4) = False
        BlockTyp(56).B_mask(1) = False
        BlockTyp(56).B_mask(2) = True
        BlockTyp(56).B_mask(3) = True
        BlockTyp(56).B_mask(4) = False
        ' The defaults match INCA's: a step of 1 and a start value of 0.
        BlockTyp(56).FParInit(1) = 1
        BlockTyp(56).FParInit(2) = 0
        For int1 = 1 To 8
            BlockTyp(56).Selstart(int1) = 1
        Next int1
        BlockTyp(56).ToolTipText(0) = "För varje programcykel i blocklistan, minska värdet i en analog minnesplats (Par1), " & _
                                        "med värdet i Par5. startvärde är Par6. " & _
                                        "Om Par2 > 0 körs blocket bara om B(Par2) är True. " & _
                                        "Om Par3 > 0 initieras värdet om B(Par3) är True. " & _
                                        "Om Par7 <> 0 initieras A(par1) om värdet går under Par5.  "
        BlockTyp(56).ToolTipText(1) = "Analogt värde som minskas med Par5 för varje programcykel i blocklistan."
        BlockTyp(56).ToolTipText(2) = "Om Par2 > 0 Körs blocket bara om B(Par2) = True."
        BlockTyp(56).ToolTipText(3) = "Om Par3 > 0 Initieras det analoga värdet med startvärdet i Par6"
        BlockTyp(56).ToolTipText(5) = "Värdet bestämmer hur mycket A(Par1) skall minskas för varje programcykel."
        BlockTyp(56).ToolTipText(6) = "Initeringsvärde för A(Par1)."
        BlockTyp(56).ToolTipText(7) = "Gräns för värdet i A(Par1). Om värdet går under Par7 initieras A(Par1) igen."

        ' When B(Par1) changes from 0 to 1, sets B(Par2) to 1 for Par5 cycles of the block list.
        ' 'ggr' (times) at characters 13 to 15 labels that count, and the default of 1 from
        ' FParInit(1) gives a single-cycle pulse.
        BlockTyp(57).Namn = "EDGEUP"
        BlockTyp(57).EndText = "            ggr         "
        BlockTyp(57).PreText = "B  B                     "
        BlockTyp(57).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(57).ParameterTyp = "11002000"
        BlockTyp(57).ParameterSpec = "00000000"
        BlockTyp(57).ParKonst = "00000000"
        BlockTyp(57).A_mask(1) = False
        BlockTyp(57).A_mask(2) = False
        BlockTyp(57).A_mask(3) = False
        BlockTyp(57).A_mask(4) = False
        BlockTyp(57).B_mask(1) = True
        BlockTyp(57).B_mask(2) = True
        BlockTyp(57).B_mask(3) = False
        BlockTyp(57).B_mask(4) = False
        BlockTyp(57).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(57).Selstart(int1) = 1
        Next int1
        BlockTyp(57).ToolTipText(0) = "Detektera när en binär signal B(Par1) ändrar sig 0-->1. Sätt då binär signal B(Par2) till 1 under ett antal cykler för blocklistan (bestäms av Par5)."
        BlockTyp(57).ToolTipText(1) = "B-signal B(Par1) som kontrolleras. När den går från 0-->1 sätts B(Par2) till 1 under ett antal cykler. Antalet bestäms av Par5"
        BlockTyp(57).ToolTipText(2) = "B-signal B(Par2) som sätts till 1 när B(Par1) går från 0-->1. Antalet cykler bestäms av Par5"
        BlockTyp(57).ToolTipText(5) = "Antal cykler för blocklistan, där B(Par2) sätt till 1, när B(Par1) går från 0-->1"

        ' Same as EDGEUP but triggered by a 1-to-0 change of B(Par1). The digit strings, masks and
        ' the default of 1 match EDGEUP.
        BlockTyp(58).Namn = "EDGEDOWN"
        BlockTyp(58).EndText = "            ggr         "
        BlockTyp(58).PreText = "B  B                    "
        BlockTyp(58).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(58).ParameterTyp = "11002000"
        BlockTyp(58).ParameterSpec = "00000000"
        BlockTyp(58).ParKonst = "00000000"
        BlockTyp(58).A_mask(1) = False
        BlockTyp(58).A_mask(2) = False
        BlockTyp(58).A_mask(3) = False
        BlockTyp(58).A_mask(4) = False
        BlockTyp(58).B_mask(1) = True
        BlockTyp(58).B_mask(2) = True
        BlockTyp(58).B_mask(3) = False
        BlockTyp(58).B_mask(4) = False
        BlockTyp(58).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(58).Selstart(int1) = 1
        Next int1
        BlockTyp(58).ToolTipText(0) = "Detektera när en binär signal B(Par1) ändrar sig 1-->0. Sätt då binär signal B(Par2) till 1 under ett antal cykler för blocklistan (bestäms av Par5)."
        BlockTyp(58).ToolTipText(1) = "B-signal B(Par1) som kontrolleras. När den går från 1-->0 sätts B(Par2) till 1 under ett antal cykler. Antalet bestäms av Par5"
        BlockTyp(58).ToolTipText(2) = "B-signal B(Par2) som sätts till 1 när B(Par1) går från 1-->0. Antalet cykler bestäms av Par5"
        BlockTyp(58).ToolTipText(5) = "Antal cykler för blocklistan, där B(Par2) sätt till 1, när B(Par1) går från 1-->0"

        ' Time measurement: a 0-to-1 change of B(Par1) starts timing, and A(Par3) holds the time
        ' in milliseconds. Par1 and Par2 are binary and Par3 is analog, so B_mask 1 and 2 and
        ' A_mask(3) are True.
        BlockTyp(59).Namn = "TIMEMEAS"
        BlockTyp(59).EndText = "                        "
        BlockTyp(59).PreText = "B  B  A                 "
        BlockTyp(59).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(59).ParameterTyp = "11100000"
        BlockTyp(59).ParameterSpec = "00000000"
        BlockTyp(59).ParKonst = "00000000"
        BlockTyp(59).A_mask(1) = False
        BlockTyp(59).A_mask(2) = False
        BlockTyp(59).A_mask(3) = True
        BlockTyp(59).A_mask(4) = False
        BlockTyp(59).B_mask(1) = True
        BlockTyp(59).B_mask(2) = True
        BlockTyp(59).B_mask(3) = False
        BlockTyp(59).B_mask(4) = False
        BlockTyp(59).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(59).Selstart(int1) = 1
        Next int1
        BlockTyp(59).ToolTipText(0) = "Tidmätning. När en binär signal B(Par1) ändrar sig 0-->1 startar tidmätningen. A(Par3) innehåller tiden [mSek]."
        BlockTyp(59).ToolTipText(1) = "När binär signal B(Par1) ändrar sig 0-->1 så nollställs A(Par3) och tidmätningen startar."
        BlockTyp(59).ToolTipText(2) = "När binär signal B(Par2) ändrar sig 0-->1 stoppar tidmätningen, B(Par1) och B(Par2) nollställs."
        BlockTyp(61).ToolTipText(5) = "Tid i millisekunder"

        ' Measures the length of a pulse: when B(Par1) goes 0 to 1 the time is cleared and timing
        ' starts, and when it goes 1 to 0 timing stops. A_mask(3) marks Par3 as the analog
        ' location that holds the result in milliseconds.
        BlockTyp(60).Namn = "TIMEDUR"
        BlockTyp(60).EndText = "                        "
        BlockTyp(60).PreText = "B  B  A                 "
        BlockTyp(60).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(60).ParameterTyp = "11100000"
        BlockTyp(60).ParameterSpec = "00000000"
        BlockTyp(60).ParKonst = "00000000"
        BlockTyp(60).A_mask(1) = False
        BlockTyp(60).A_mask(2) = False
        BlockTyp(60).A_mask(3) = True
        BlockTyp(60).A_mask(4) = False
        BlockTyp(60).B_mask(1) = True
        BlockTyp(60).B_mask(2) = True
        BlockTyp(60).B_mask(3) = False
        BlockTyp(60).B_mask(4) = False
        BlockTyp(60).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(60).Selstart(int1) = 1
        Next int1
        BlockTyp(60).ToolTipText(0) = "Tidmätning, längd på en puls. När en binär signal B(Par1) ändrar sig 0-->1 nollställs A(Par3) och tidmätningen startar. När den går 1-->0 stoppar tidmätningen. A(Par5) innehåller tiden [mSek]."
        BlockTyp(60).ToolTipText(1) = "Om B(Par1) > 0 krävs att det kommer en signal för att en ny tidmätning skall kunna starta. Signalen återställs själv."
        BlockTyp(60).ToolTipText(2) = "Om B(Par1) > 0 krävs att det kommer en signal för att en ny tidmätning skall kunna starta. Signalen återställs själv."
        BlockTyp(60).ToolTipText(3) = "Tidvärdet lagras i A(Par3)"
        BlockTyp(61).ToolTipText(5) = "Tid i millisekunder"

        ' Totals how long B(Par1) has been high, in milliseconds, in A(Par3). B(Par2) clears the
        ' total and resets itself, per ToolTipText(2). Example: high for 200 ms, low, then high
        ' for 300 ms gives A(Par3) = 500 until B(Par2) is set.
        BlockTyp(61).Namn = "TIMETOT"
        BlockTyp(61).EndText = "                        "
        BlockTyp(61).PreText = "B  B  A                 "
        BlockTyp(61).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(61).ParameterTyp = "11100000"
        BlockTyp(61).ParameterSpec = "00000000"
        BlockTyp(61).ParKonst = "00000000"
        BlockTyp(61).A_mask(1) = False
        BlockTyp(61).A_mask(2) = False
        BlockTyp(61).A_mask(3) = True
        BlockTyp(61).A_mask(4) = False
        BlockTyp(61).B_mask(1) = True
        BlockTyp(61).B_mask(2) = True
        BlockTyp(61).B_mask(3) = False
        BlockTyp(61).B_mask(4) = False
        BlockTyp(61).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(61).Selstart(int1) = 1
        Next int1
        BlockTyp(61).ToolTipText(0) = "Tidmätning, Total längd som en binär signal B(Par1) varit hög. A(Par3) innehåller tiden [mSek]. Binär signal B(Par2) nollställer A(Par3)"
        BlockTyp(61).ToolTipText(1) = "När B(Par1) är hög lagras tiden i A(Par3)"
        BlockTyp(61).ToolTipText(2) = "Om B(Par2) = True nollställs A(Par3). Signalen återställs själv."
        BlockTyp(61).ToolTipText(5) = "Tid i millisekunder"

        ' When B(Par1) goes high, copies a new value into a controller parameter, and B(Par1)
        ' drops again after the copy. Par5 is the new value unless Par2 is above 0, in which case
        ' A(Par2) is used instead. Par6 is the transition time in seconds, Par7 the parameter type
        ' (1=Kp, 2=Pband, 3=I-Tid, 4=Bias, 5=D-Tid, 6=FF-gain) and Par8 the controller, 1 to 8.
        BlockTyp(62).Namn = "PARAMSET"
        ' 'Sek' sits at characters 16 to 18, the Par6 column, labelling the transition time that
        ' ToolTipText(6) gives in seconds.
        BlockTyp(62).EndText = "               Sek      "
        BlockTyp(62).PreText = "B  A                    "
        BlockTyp(62).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        ' ParameterTyp '11002222' marks the binary trigger, the optional A source and all four
        ' settings Par5 to Par8, the positions FParInit(1) to FParInit(4) fill below.
        BlockTyp(62).ParameterTyp = "11002222"
        BlockTyp(62).ParameterSpec = "00000000"
        BlockTyp(62).ParKonst = "00000000"
        BlockTyp(62).A_mask(1) = False
        BlockTyp(62).A_mask(2) = True
        BlockTyp(62).A_mask(3) = False
        BlockTyp(62).A_mask(4) = False
        BlockTyp(62).B_mask(1) = True
        BlockTyp(62).B_mask(2) = False
        BlockTyp(62).B_mask(3) = False
        BlockTyp(62).B_mask(4) = False
        ' The defaults are Par5 = 1, Par6 = 5 seconds, and Par7 = Par8 = 0.
        BlockTyp(62).FParInit(1) = 1
        BlockTyp(62).FParInit(2) = 5
        BlockTyp(62).FParInit(3) = 0
        BlockTyp(62).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(62).Selstart(int1) = 1
        Next int1
        BlockTyp(62).ToolTipText(0) = "Regulator parameterstyrning. När B(Par1) går hög kopieras värdet i Par5 till en regulatorparameter. 1=Kp, 2=Pband, 3=I-Tid, 4=Bias, 5=D-Tid, 6=FF-gain"
        BlockTyp(62).ToolTipText(1) = "När B(Par1) går hög kopieras värdet i Par5 till en regulatorparameter. B(Par1) går automatiskt låg igen när parametern är kopierad."
        BlockTyp(62).ToolTipText(2) = "Om Par2 > 0 används inte Par5 som parameter. I stället används värdet i A(Par2)"
        BlockTyp(62).ToolTipText(5) = "Nytt parametervärde"
        BlockTyp(62).ToolTipText(6) = "Tid för övergången till den nya parametern [S]"
        BlockTyp(62).ToolTipText(7) = "Parametertyp 1=Kp, 2=Pband, 3=I-Tid, 4=Bias, 5=D-Tid, 6=FF-gain"
        BlockTyp(62).ToolTipText(8) = "Regulatornummer 1-8."

        ' Reads a controller parameter into A(Par1). Par7 is the parameter type and Par8 the
        ' controller number, with the same codes as PARAMSET. ParameterTyp '10000022' marks Par1
        ' and the last two positions.
        BlockTyp(63).Namn = "PARAMGET"
        BlockTyp(63).EndText = "                        "
        BlockTyp(63).PreText = "A                       "
        BlockTyp(63).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(63).ParameterTyp = "10000022"
        BlockTyp(63).ParameterSpec = "00000000"
        BlockTyp(63).ParKonst = "00000000"
        BlockTyp(63).A_mask(1) = True
        BlockTyp(63).A_mask(2) = False
        BlockTyp(63).A_mask(3) = False
        BlockTyp(63).A_mask(4) = False
        BlockTyp(63).B_mask(1) = False
        BlockTyp(63).B_mask(2) = False
        BlockTyp(63).B_mask(3) = False
        BlockTyp(63).B_mask(4) = False
        BlockTyp(63).FParInit(1) = 0
        BlockTyp(63).FParInit(2) = 0
        ' FParInit(3) and FParInit(4) default Par7 and Par8 to 1. By the codes in ToolTipText(7)
        ' and ToolTipText(8), a new block reads Kp of controller 1.
        BlockTyp(63).FParInit(3) = 1
        BlockTyp(63).FParInit(4) = 1
        For int1 = 1 To 8
            BlockTyp(63).Selstart(int1) = 1
        Next int1
        BlockTyp(63).ToolTipText(0) = "Läs regulatorparameter och lagra värdet i A(Par1)"
        BlockTyp(63).ToolTipText(1) = ""
        BlockTyp(63).ToolTipText(2) = ""
        BlockTyp(63).ToolTipText(5) = ""
        BlockTyp(63).ToolTipText(6) = ""
        BlockTyp(63).ToolTipText(7) = "Parametertyp 1=Kp, 2=Pband, 3=I-Tid, 4=Bias, 5=D-Tid, 6=FF-gain"
        BlockTyp(63).ToolTipText(8) = "Regulatornummer 1-8."

        ' Computes the sine of the angle in A(Par1) into A(Par2). Par5 selects degrees (0) or
        ' radians (1). In degree mode an angle of 90 gives 1 and 30 gives 0.5.
        BlockTyp(64).Namn = "CALCSINUS"
        BlockTyp(64).EndText = "                        "
        BlockTyp(64).PreText = "A  A                    "
        BlockTyp(64).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(64).ParameterTyp = "11002000"
        BlockTyp(64).ParameterSpec = "00000000"
        BlockTyp(64).ParKonst = "00000000"
        BlockTyp(64).A_mask(1) = True
        BlockTyp(64).A_mask(2) = True
        BlockTyp(64).A_mask(3) = False
        BlockTyp(64).A_mask(4) = False
        BlockTyp(64).B_mask(1) = False
        BlockTyp(64).B_mask(2) = False
        BlockTyp(64).B_mask(3) = False
        BlockTyp(64).B_mask(4) = False
        ' All four FParInit defaults are 0, so Par5 starts in degree mode per ToolTipText(5).
        BlockTyp(64).FParInit(1) = 0
        BlockTyp(64).FParInit(2) = 0
        BlockTyp(64).FParInit(3) = 0
        BlockTyp(64).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(64).Selstart(int1) = 1
        Next int1
        BlockTyp(64).ToolTipText(0) = "Beräkna sinusvärde av en vinkel A(Par1). Lagra svaret i A(Par2). Par5 Väljer Grader/Radianer."
        BlockTyp(64).ToolTipText(1) = "Vinkel som man skall beräkna sinusvärdet på."
        BlockTyp(64).ToolTipText(2) = "Sinusvärdet av vinkeln."
        BlockTyp(64).ToolTipText(5) = "0=Grader. 1=Radianer"
        BlockTyp(64).ToolTipText(6) = ""
        BlockTyp(64).ToolTipText(7) = ""
        BlockTyp(64).ToolTipText(8) = ""


        ' Tangent of A(Par1) into A(Par2), with the same degree/radian switch in Par5. For
        ' example, 45 in degree mode gives 1.
        BlockTyp(65).Namn = "CALCTAN"
        BlockTyp(65).EndText = "                        "
        BlockTyp(65).PreText = "A  A                    "
        BlockTyp(65).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(65).ParameterTyp = "11002000"
        BlockTyp(65).ParameterSpec = "00000000"
        BlockTyp(65).ParKonst = "00000000"
        BlockTyp(65).A_mask(1) = True
        BlockTyp(65).A_mask(2) = True
        BlockTyp(65).A_mask(3) = False
        BlockTyp(65).A_mask(4) = False
        BlockTyp(65).B_mask(1) = False
        BlockTyp(65).B_mask(2) = False
        BlockTyp(65).B_mask(3) = False
        BlockTyp(65).B_mask(4) = False
        BlockTyp(65).FParInit(1) = 0
        BlockTyp(65).FParInit(2) = 0
        BlockTyp(65).FParInit(3) = 0
        BlockTyp(65).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(65).Selstart(int1) = 1
        Next int1
        BlockTyp(65).ToolTipText(0) = "Beräkna tangentvärdet av en vinkel A(Par1). Lagra svaret i A(Par2). Par5 Väljer Grader/Radianer."
        BlockTyp(65).ToolTipText(1) = "Vinkel som man skall beräkna tangentvärdet på."
        BlockTyp(65).ToolTipText(2) = "Tangentvärdet av vinkeln."
        BlockTyp(65).ToolTipText(5) = "0=Grader. 1=Radianer"
        BlockTyp(65).ToolTipText(6) = ""
        BlockTyp(65).ToolTipText(7) = ""
        BlockTyp(65).ToolTipText(8) = ""


        ' Inverse sine: A(Par1) must lie from -1 to 1 per ToolTipText(1), and the angle goes to
        ' A(Par2) in the unit Par5 selects. An input of 0.5 gives 30 in degree mode.
        BlockTyp(66).Namn = "CALCASINUS"
        BlockTyp(66).EndText = "                        "
        BlockTyp(66).PreText = "A  A                    "
        BlockTyp(66).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(66).ParameterTyp = "11002000"
        BlockTyp(66).ParameterSpec = "00000000"
        BlockTyp(66).ParKonst = "00000000"
        BlockTyp(66).A_mask(1) = True
        BlockTyp(66).A_mask(2) = True
        BlockTyp(66).A_mask(3) = False
        BlockTyp(66).A_mask(4) = False
        BlockTyp(66).B_mask(1) = False
        BlockTyp(66).B_mask(2) = False
        BlockTyp(66).B_mask(3) = False
        BlockTyp(66).B_mask(4) = False
        BlockTyp(66).FParInit(1) = 0
        BlockTyp(66).FParInit(2) = 0
        BlockTyp(66).FParInit(3) = 0
        BlockTyp(66).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(66).Selstart(int1) = 1
        Next int1
        BlockTyp(66).ToolTipText(0) = "Beräkna vinkelvärdet för sinusvärde i A(Par1). Lagra svaret i A(Par2). Par5 Väljer Grader/Radianer."
        BlockTyp(66).ToolTipText(1) = "Sinusvärde som man skall beräkna vinkeln på. Måste vara <=1 och >= -1."
        BlockTyp(66).ToolTipText(2) = "Vinkeln för sinusvärdet"""
        BlockTyp(66).ToolTipText(5) = "0=Grader. 1=Radianer"
        BlockTyp(66).ToolTipText(6) = ""
        BlockTyp(66).ToolTipText(7) = ""
        BlockTyp(66).ToolTipText(8) = ""


        ' Inverse tangent of A(Par1) into A(Par2). An input of 1 gives 45 in degree mode. The
        ' fields match CALCASINUS apart from name and tooltips.
        BlockTyp(67).Namn = "CALCATAN"
        BlockTyp(67).EndText = "                        "
        BlockTyp(67).PreText = "A  A                    "
        BlockTyp(67).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(67).ParameterTyp = "11002000"
        BlockTyp(67).ParameterSpec = "00000000"
        BlockTyp(67).ParKonst = "00000000"
        BlockTyp(67).A_mask(1) = True
        BlockTyp(67).A_mask(2) = True
        BlockTyp(67).A_mask(3) = False
        BlockTyp(67).A_mask(4) = False
        BlockTyp(67).B_mask(1) = False
        BlockTyp(67).B_mask(2) = False
        BlockTyp(67).B_mask(3) = False
        BlockTyp(67).B_mask(4) = False
        BlockTyp(67).FParInit(1) = 0
        BlockTyp(67).FParInit(2) = 0
        BlockTyp(67).FParInit(3) = 0
        BlockTyp(67).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(67).Selstart(int1) = 1
        Next int1
        BlockTyp(67).ToolTipText(0) = "Beräkna vinkelvärdet för tangentvärde i A(Par1). Lagra svaret i A(Par2). Par5 Väljer Grader/Radianer."
        BlockTyp(67).ToolTipText(1) = "Tangentvärde som man skall beräkna vinkeln på."
        BlockTyp(67).ToolTipText(2) = "Vinkeln för tangentvärdet."
        BlockTyp(67).ToolTipText(5) = "0=Grader. 1=Radianer"
        BlockTyp(67).ToolTipText(6) = ""
        BlockTyp(67).ToolTipText(7) = ""
        BlockTyp(67).ToolTipText(8) = ""


        ' Natural logarithm of A(Par1) into A(Par2), e.g. about 2.3026 for 10. ParameterTyp
        ' '11000000' leaves Par5 unmarked, and ToolTipText(5) is empty, since this block has no
        ' mode switch.
        BlockTyp(68).Namn = "CALCLOG"
        BlockTyp(68).EndText = "                        "
        BlockTyp(68).PreText = "A  A                    "
        BlockTyp(68).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(68).ParameterTyp = "11000000"
        BlockTyp(68).ParameterSpec = "00000000"
        BlockTyp(68).ParKonst = "00000000"
        BlockTyp(68).A_mask(1) = True
        BlockTyp(68).A_mask(2) = True
        BlockTyp(68).A_mask(3) = False
        BlockTyp(68).A_mask(4) = False
        BlockTyp(68).B_mask(1) = False
        BlockTyp(68).B_mask(2) = False
        BlockTyp(68).B_mask(3) = False
        BlockTyp(68).B_mask(4) = False
        BlockTyp(68).FParInit(1) = 0
        BlockTyp(68).FParInit(2) = 0
        BlockTyp(68).FParInit(3) = 0
        BlockTyp(68).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(68).Selstart(int1) = 1
        Next int1
        BlockTyp(68).ToolTipText(0) = "Beräkna naturliga logaritmen för värdet i A(Par1). Lagra svaret i A(Par2)."
        BlockTyp(68).ToolTipText(1) = "Beräkna naturliga logaritmen för värdet i A(Par1)."
        BlockTyp(68).ToolTipText(2) = "Svar. naturliga logaritmen för värdet i A(Par1)."
        BlockTyp(68).ToolTipText(5) = ""
        BlockTyp(68).ToolTipText(6) = ""
        BlockTyp(68).ToolTipText(7) = ""
        BlockTyp(68).ToolTipText(8) = ""

        ' Stores the larger of A(Par1) and A(Par2) in A(Par3), and sets B(Par4) True when the
        ' second value is the larger. With 3 and 8, A(Par3) = 8 and B(Par4) = True.
        BlockTyp(69).Namn = "ACOPYMAXA"
        BlockTyp(69).EndText = "                        "
        BlockTyp(69).PreText = "A  A  A  B              "
        BlockTyp(69).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(69).ParameterTyp = "11110000"
        BlockTyp(69).ParameterSpec = "00000000"
        BlockTyp(69).ParKonst = "00000000"
        BlockTyp(69).A_mask(1) = True
        BlockTyp(69).A_mask(2) = True
        BlockTyp(69).A_mask(3) = True
        BlockTyp(69).A_mask(4) = False
        BlockTyp(69).B_mask(1) = False
        BlockTyp(69).B_mask(2) = False
        BlockTyp(69).B_mask(3) = False
        ' Par4 is the binary flag while Par1 to Par3 are analog, so the fourth slot is marked in
        ' B_mask and the first three in A_mask.
        BlockTyp(69).B_mask(4) = True
        BlockTyp(69).FParInit(1) = 0
        BlockTyp(69).FParInit(2) = 0
        BlockTyp(69).FParInit(3) = 0
        BlockTyp(69).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(69).Selstart(int1) = 1
        Next int1
        BlockTyp(69).ToolTipText(0) = "Kopiera det högsta värdet av A(Par1) och A(Par2). Lagra svaret i A(Par3). Om värde 2 är störst, sätts B(Par4) till True."
        BlockTyp(69).ToolTipText(1) = "Värde 1 A(Par1)."
        BlockTyp(69).ToolTipText(2) = "Värde 2 A(Par2)."
        BlockTyp(69).ToolTipText(3) = "Svar. Det högsta värdet av A(Par1) och A(Par2)."
        BlockTyp(69).ToolTipText(4) = "Om värde två är högst, sätts B(Par4) till True."
        BlockTyp(69).ToolTipText(7) = ""
        BlockTyp(69).ToolTipText(8) = ""

        ' Mirror of ACOPYMAXA for the smaller value. With 8 and 3, A(Par3) = 3 and B(Par4) = True,
        ' because the second value is the lower.
        BlockTyp(70).Namn = "ACOPYMINA"
        BlockTyp(70).EndText = "                        "
        BlockTyp(70).PreText = "A  A  A  B              "
        BlockTyp(70).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(70).ParameterTyp = "11110000"
        BlockTyp(70).ParameterSpec = "00000000"
        BlockTyp(70).ParKonst = "00000000"
        BlockTyp(70).A_mask(1) = True
        BlockTyp(70).A_mask(2) = True
        BlockTyp(70).A_mask(3) = True
        BlockTyp(70).A_mask(4) = False
        BlockTyp(70).B_mask(1) = False
        BlockTyp(70).B_mask(2) = False
        BlockTyp(70).B_mask(3) = False
        BlockTyp(70).B_mask(4) = True
        BlockTyp(70).FParInit(1) = 0
        BlockTyp(70).FParInit(2) = 0
        BlockTyp(70).FParInit(3) = 0
        BlockTyp(70).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(70).Selstart(int1) = 1
        Next int1
        BlockTyp(70).ToolTipText(0) = "Kopiera det lägsta värdet av A(Par1) och A(Par2). Lagra svaret i A(Par3). Om värde 2 är lägst, sätts B(Par4) till True."
        BlockTyp(70).ToolTipText(1) = "Värde 1 A(Par1)."
        BlockTyp(70).ToolTipText(2) = "Värde 2 A(Par2)."
        BlockTyp(70).ToolTipText(3) = "Svar. Det lägsta värdet av A(Par1) och A(Par2)."
        BlockTyp(70).ToolTipText(4) = "Om värde två är lägst, sätts B(Par4) till True."
        BlockTyp(70).ToolTipText(6) = ""
        BlockTyp(70).ToolTipText(7) = ""
        BlockTyp(70).ToolTipText(8) = ""

        ' Rounds A(Par1) to the number of decimals in Par5, 0 to 28 per ToolTipText(5), and stores
        ' the result in A(Par2). For example, 3.14159 with Par5 = 2 gives 3.14, and with Par5 = 0
        ' it gives 3.
        BlockTyp(71).Namn = "AROUNDA"
        BlockTyp(71).EndText = "                        "
        BlockTyp(71).PreText = "A  A                    "
        BlockTyp(71).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(71).ParameterTyp = "11002000"
        BlockTyp(71).ParameterSpec = "00000000"
        BlockTyp(71).ParKonst = "00000000"
        BlockTyp(71).A_mask(1) = True
        BlockTyp(71).A_mask(2) = True
        BlockTyp(71).A_mask(3) = False
        BlockTyp(71).A_mask(4) = False
        BlockTyp(71).B_mask(1) = False
        BlockTyp(71).B_mask(2) = False
        BlockTyp(71).B_mask(3) = False
        BlockTyp(71).B_mask(4) = False
        BlockTyp(71).FParInit(1) = 0
        BlockTyp(71).FParInit(2) = 0
        BlockTyp(71).FParInit(3) = 0
        BlockTyp(71).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(71).Selstart(int1) = 1
        Next int1
        BlockTyp(71).ToolTipText(0) = "Avrunda värdet av A(Par1) till antal decimaler som är angivet i Par5. Lagra svaret i A(Par2)"
        BlockTyp(71).ToolTipText(1) = "Värde som skall avrundas"
        BlockTyp(71).ToolTipText(2) = "Avrundat värde"
        BlockTyp(71).ToolTipText(5) = "Antal decimaler. Min=0 max=28"
        BlockTyp(71).ToolTipText(6) = ""
        BlockTyp(71).ToolTipText(7) = ""
        BlockTyp(71).ToolTipText(8) = ""

        ' Averages two or three analog signals, with the result in A(Par4) per ToolTipText(0). For
        ' example, 10, 20 and 30 average to 20, and 10 and 20 average to 15.
        BlockTyp(72).Namn = "CALCAVG"
        BlockTyp(72).EndText = "                        "
        BlockTyp(72).PreText = "A  A  A   A             "
        BlockTyp(72).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(72).ParameterTyp = "11110000"
        BlockTyp(72).ParameterSpec = "00000000"
        BlockTyp(72).ParKonst = "00000000"
        BlockTyp(72).A_mask(1) = True
        BlockTyp(72).A_mask(2) = True
        BlockTyp(72).A_mask(3) = True
        ' All four A_mask flags are True because PreText shows an 'A' in each of the first four
        ' columns.
        BlockTyp(72).A_mask(4) = True
        BlockTyp(72).B_mask(1) = False
        BlockTyp(72).B_mask(2) = False
        BlockTyp(72).B_mask(3) = False
        BlockTyp(72).B_mask(4) = False
        BlockTyp(72).FParInit(1) = 0
        BlockTyp(72).FParInit(2) = 0
        BlockTyp(72).FParInit(3) = 0
        BlockTyp(72).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(72).Selstart(int1) = 1
        Next int1
        BlockTyp(72).ToolTipText(0) = "Bilda medelvärde av två eller tre analoga signaler. Lagra svaret i A(Par4)"
        BlockTyp(72).ToolTipText(1) = "Värde 1"
        BlockTyp(72).ToolTipText(2) = "Värde 2"
        BlockTyp(72).ToolTipText(3) = "Värde 3"
        BlockTyp(72).ToolTipText(4) = "Medelvärde"
        BlockTyp(72).ToolTipText(7) = ""
        BlockTyp(72).ToolTipText(8) = ""

        ' Switches a controller between auto and manual, driven by a binary signal. Par1 is the
        ' controller, 1 to 8. When the B signal in ToolTipText(2) becomes 1 the change is made,
        ' and that signal is then reset to 0. The new state is 0 for manual and 1 for auto
        ' (ToolTipText(3)).
        BlockTyp(73).Namn = "SETAMSTATUS"
        BlockTyp(73).EndText = "                        "
        ' PreText reads 'REG' in column 1, 'B' in column 2, 'AM' in column 3 and 'B' in column 4.
        BlockTyp(73).PreText = "REGB  AM  B             "
        BlockTyp(73).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(73).ParameterTyp = "21210000"
        BlockTyp(73).ParameterSpec = "00000000"
        BlockTyp(73).ParKonst = "00000000"
        BlockTyp(73).A_mask(1) = False
        BlockTyp(73).A_mask(2) = False
        BlockTyp(73).A_mask(3) = False
        BlockTyp(73).A_mask(4) = False
        BlockTyp(73).B_mask(1) = False
        BlockTyp(73).B_mask(2) = True
        BlockTyp(73).B_mask(3) = False
        BlockTyp(73).B_mask(4) = True
        BlockTyp(73).FParInit(1) = 0
        BlockTyp(73).FParInit(2) = 0
        BlockTyp(73).FParInit(3) = 0
        BlockTyp(73).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(73).Selstart(int1) = 1
        Next int1
        BlockTyp(73).ToolTipText(0) = "Sätt status auto/manuell för en regulator. Styrs av en binär signal"
        BlockTyp(73).ToolTipText(1) = "Nummer på regulatorn 1 - 8"
        BlockTyp(73).ToolTipText(2) = "B-värde som styr när status skall ändras. När B(xx) blir 1 utförs ändringen. Därefter återställs B(xx) till 0."
        BlockTyp(73).ToolTipText(3) = "Ny status för regulatorn 0=Manuell 1=Auto."
        BlockTyp(73).ToolTipText(4) = "Om B(xx) är större än 0, används inte Par3, utan innehållet i B(xx) bestämmer ny status."
        BlockTyp(73).ToolTipText(7) = ""
        BlockTyp(73).ToolTipText(8) = ""


        ' Same structure as SETAMSTATUS, but switches between local (0) and external (1). Column 3
        ' reads 'LE' instead of 'AM'.
        BlockTyp(74).Namn = "SETLESTATUS"
        BlockTyp(74).EndText = "                        "
        BlockTyp(74).PreText = "REGB  LE  B             "
        BlockTyp(74).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(74).ParameterTyp = "21210000"
        BlockTyp(74).ParameterSpec = "00000000"
        BlockTyp(74).ParKonst = "00000000"
        BlockTyp(74).A_mask(1) = False
        BlockTyp(74).A_mask(2) = False
        BlockTyp(74).A_mask(3) = False
        BlockTyp(74).A_mask(4) = False
        BlockTyp(74).B_mask(1) = False
        BlockTyp(74).B_mask(2) = True
        BlockTyp(74).B_mask(3) = False
        BlockTyp(74).B_mask(4) = True
        BlockTyp(74).FParInit(1) = 0
        BlockTyp(74).FParInit(2) = 0
        BlockTyp(74).FParInit(3) = 0
        BlockTyp(74).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(74).Selstart(int1) = 1
        Next int1
        BlockTyp(74).ToolTipText(0) = "Sätt status Extern/Lokal för en regulator. Styrs av en binär signal"
        BlockTyp(74).ToolTipText(1) = "Nummer på regulatorn 1 - 8"
        BlockTyp(74).ToolTipText(2) = "B-värde som styr när status skall ändras. När B(xx) blir 1 utförs ändringen. Därefter återställs B(xx) till 0."
        BlockTyp(74).ToolTipText(3) = "Ny status för regulatorn 0=Lokal 1=Extern"
        BlockTyp(74).ToolTipText(4) = "Om B(xx) är större än 0, används inte Par3, utan innehållet i B(xx) bestämmer ny status."
        BlockTyp(74).ToolTipText(7) = ""
        BlockTyp(74).ToolTipText(8) = ""

        ' Reads a controller's auto/manual state into a binary location: 1 for auto, 0 for manual.
        ' Par1 is the controller number, 1 to 8, under 'REG', and Par2 is the binary destination.
        BlockTyp(75).Namn = "GETAMSTATUS"
        BlockTyp(75).EndText = "                        "
        BlockTyp(75).PreText = "REGB                    "
        BlockTyp(75).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(75).ParameterTyp = "21000000"
        BlockTyp(75).ParameterSpec = "00000000"
        BlockTyp(75).ParKonst = "00000000"
        BlockTyp(75).A_mask(1) = False
        BlockTyp(75).A_mask(2) = False
        BlockTyp(75).A_mask(3) = False
        BlockTyp(75).A_mask(4) = False
        BlockTyp(75).B_mask(1) = False
        BlockTyp(75).B_mask(2) = True
        BlockTyp(75).B_mask(3) = False
        BlockTyp(75).B_mask(4) = False
        BlockTyp(75).FParInit(1) = 0
        BlockTyp(75).FParInit(2) = 0
        BlockTyp(75).FParInit(3) = 0
        BlockTyp(75).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(75).Selstart(int1) = 1
        Next int1
        BlockTyp(75).ToolTipText(0) = "Läser av status för en regulator, Auto/Manuell. Värdet sparas i en binär signal. 1 = Auto, 0 = Manuell."
        BlockTyp(75).ToolTipText(1) = "Nummer på regulatorn 1 - 8"
        BlockTyp(75).ToolTipText(2) = "B-värde där status skall sparas."
        BlockTyp(75).ToolTipText(5) = ""
        BlockTyp(75).ToolTipText(6) = ""
        BlockTyp(75).ToolTipText(7) = ""
        BlockTyp(75).ToolTipText(8) = ""

        ' Reads a controller's local/external state into a binary location: 1 for external, 0 for
        ' local. The fields match GETAMSTATUS.
        BlockTyp(76).Namn = "GETLESTATUS"
        BlockTyp(76).EndText = "                        "
        BlockTyp(76).PreText = "REGB                    "
        BlockTyp(76).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(76).ParameterTyp = "21000000"
        BlockTyp(76).ParameterSpec = "00000000"
        BlockTyp(76).ParKonst = "00000000"
        BlockTyp(76).A_mask(1) = False
        BlockTyp(76).A_mask(2) = False
        BlockTyp(76).A_mask(3) = False
        BlockTyp(76).A_mask(4) = False
        BlockTyp(76).B_mask(1) = False
        BlockTyp(76).B_mask(2) = True
        BlockTyp(76).B_mask(3) = False
        BlockTyp(76).B_mask(4) = False
        BlockTyp(76).FParInit(1) = 0
        BlockTyp(76).FParInit(2) = 0
        BlockTyp(76).FParInit(3) = 0
        BlockTyp(76).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(76).Selstart(int1) = 1
        Next int1
        BlockTyp(76).ToolTipText(0) = "Läser av status för en regulator Lokal/Extern. Värdet sparas i en binär signal. 1 = Extern, 0 = Lokal."
        BlockTyp(76).ToolTipText(1) = "Nummer på regulatorn 1 - 8"
        BlockTyp(76).ToolTipText(2) = "B-värde där status skall sparas."
        BlockTyp(76).ToolTipText(5) = ""
        BlockTyp(76).ToolTipText(6) = ""
        BlockTyp(76).ToolTipText(7) = ""
        BlockTyp(76).ToolTipText(8) = ""

        ' Reads one of board analog inputs 1 to 4 (ToolTipText(1)) into A(Par2), filtered over the
        ' time in Par5. Par5 is in seconds per the 'S' at character 13, and FParInit(1) gives it a
        ' 1-second default.
        BlockTyp(77).Namn = "ARDADCOPYTOA"
        BlockTyp(77).EndText = "            S           "
        BlockTyp(77).PreText = "IN A  ------    --------"
        BlockTyp(77).ParamEmptyText = "------------------------"
        BlockTyp(77).ParameterTyp = "11002000"
        BlockTyp(77).ParameterSpec = "00000000"
        BlockTyp(77).ParKonst = "00000000"
        BlockTyp(77).A_mask(1) = False
        BlockTyp(77).A_mask(2) = True
        BlockTyp(77).A_mask(3) = False
        BlockTyp(77).A_mask(4) = False
        BlockTyp(77).B_mask(1) = False
        BlockTyp(77).B_mask(2) = False
        BlockTyp(77).B_mask(3) = False
        BlockTyp(77).B_mask(4) = False
        BlockTyp(77).FParInit(1) = 1
        For int1 = 1 To 8
            BlockTyp(77).Selstart(int1) = 1
        Next int1
        BlockTyp(77).ToolTipText(0) = "ARDUINO Läs av värdet på en analog ingång (1-4). Lagra värdet i en analog minnesplats."
        BlockTyp(77).ToolTipText(1) = "ARDUINO analog ingång (1-4) som skall avläsas."
        BlockTyp(77).ToolTipText(2) = "Analog minnesplats A(..) där det avlästa värdet skall sparas."
        BlockTyp(77).ToolTipText(5) = "Filtreringstid för analog ingång [Sekunder]   "


        ' Writes A(Par1) to board analog output 1 or 2, named by Par2. Per ToolTipText(5), whether
        ' that output acts as analog out or servo is chosen in the program's I/O setup menu, not
        ' in this block.
        BlockTyp(78).Namn = "ARDACOPYTODA"
        BlockTyp(78).EndText = "                        "
        BlockTyp(78).PreText = "A  UT ------------------"
        BlockTyp(78).ParamEmptyText = "------------------------"
        BlockTyp(78).ParameterTyp = "11002000"
        BlockTyp(78).ParameterSpec = "00000000"
        BlockTyp(78).ParKonst = "00000000"
        BlockTyp(78).A_mask(1) = True
        BlockTyp(78).A_mask(2) = False
        BlockTyp(78).A_mask(3) = False
        BlockTyp(78).A_mask(4) = False
        BlockTyp(78).B_mask(1) = False
        BlockTyp(78).B_mask(2) = False
        BlockTyp(78).B_mask(3) = False
        BlockTyp(78).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(78).Selstart(int1) = 1
        Next int1
        BlockTyp(78).ToolTipText(0) = "ARDUINO Kopiera värdet i en analog minnesplats till en analog utgång (1-2)."
        BlockTyp(78).ToolTipText(1) = "Värde som skall skickas till utgången. A(..)"
        BlockTyp(78).ToolTipText(2) = "ARDUINO analog utgång (1-2) som värdet skall skrivas till."
        BlockTyp(78).ToolTipText(5) = "Val av Analog ut eller Servo görs i huvudmenyn-Inställningar-I/O-Setup"

        ' Reads board binary input 1 to 4 into a binary location. The fields are the same as
        ' BINCOPYTOB's apart from name and tooltip.
        BlockTyp(79).Namn = "ARDBINCOPYTOB"
        BlockTyp(79).EndText = "                        "
        BlockTyp(79).PreText = "BINB  ------------------"
        BlockTyp(79).ParamEmptyText = "------------------------"
        BlockTyp(79).ParameterTyp = "11000000"
        BlockTyp(79).ParameterSpec = "00000000"
        BlockTyp(79).ParKonst = "00000000"
        BlockTyp(79).A_mask(1) = False
        BlockTyp(79).A_mask(2) = False
        BlockTyp(79).A_mask(3) = False
        BlockTyp(79).A_mask(4) = False
        BlockTyp(79).B_mask(1) = False
        BlockTyp(79).B_mask(2) = True
        BlockTyp(79).B_mask(3) = False
        BlockTyp(79).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(79).Selstart(int1) = 1
        Next int1
        BlockTyp(79).ToolTipText(0) = "ARDUINO Läs av värdet på en binär ingång (1-4). Lagra värdet i en binär minnesplats."


        ' Writes B(Par1) to board binary output 1 or 2, given in Par2. The fields are as in
        ' BCOPYTOBIN.
        BlockTyp(80).Namn = "ARDBCOPYTOBIN"
        BlockTyp(80).EndText = "                        "
        BlockTyp(80).PreText = "B  BIN------------------"
        BlockTyp(80).ParamEmptyText = "------------------------"
        BlockTyp(80).ParameterTyp = "11000000"
        BlockTyp(80).ParameterSpec = "00000000"
        BlockTyp(80).ParKonst = "00000000"
        BlockTyp(80).A_mask(1) = False
        BlockTyp(80).A_mask(2) = False
        BlockTyp(80).A_mask(3) = False
        BlockTyp(80).A_mask(4) = False
        BlockTyp(80).B_mask(1) = True
        BlockTyp(80).B_mask(2) = False
        BlockTyp(80).B_mask(3) = False
        BlockTyp(80).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(80).Selstart(int1) = 1
        Next int1
        BlockTyp(80).ToolTipText(0) = "ARDUINO Kopiera värdet i en binär minnesplats, till en binär utgång (1-2)."
        BlockTyp(80).ToolTipText(1) = "Värde som skall skickas till utgången. B(..)"
        BlockTyp(80).ToolTipText(2) = "ARDUINO binär utgång (1-2) som värdet skall skrivas till."

        ' Binary counterpart of VCOPYTOA: writes the constant 1 or 0 from Par5 into B(Par1), and
        ' Par2 = 1 makes it a one-time copy. Besides the letter in PreText, the one change is
        ' B_mask(1) in place of A_mask(1).
        BlockTyp(81).Namn = "VCOPYTOB"
        BlockTyp(81).EndText = "                        "
        BlockTyp(81).PreText = "B     ------   ---------"
        BlockTyp(81).ParamEmptyText = "------------------------"
        BlockTyp(81).ParameterTyp = "12002000"
        BlockTyp(81).ParameterSpec = "00000000"
        BlockTyp(81).ParKonst = "00000000"
        BlockTyp(81).A_mask(1) = False
        BlockTyp(81).A_mask(2) = False
        BlockTyp(81).A_mask(3) = False
        BlockTyp(81).A_mask(4) = False
        BlockTyp(81).B_mask(1) = True
        BlockTyp(81).B_mask(2) = False
        BlockTyp(81).B_mask(3) = False
        BlockTyp(81).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(81).Selstart(int1) = 1
        Next int1
        BlockTyp(81).ToolTipText(0) = "Kopiera ett konstant värde 1 eller 0 till en binär minnesplats."
        BlockTyp(81).ToolTipText(1) = "Binär minnesplats att kopiera till"
        BlockTyp(81).ToolTipText(2) = "Om värdet är 1 sker kopieringen bara en gång"
        BlockTyp(81).ToolTipText(5) = "Värde som kopieras"

        ' Reads the D part of a PID controller's output into an analog location. Par1 is the
        ' controller, 1 to 8, under 'REG', and Par2 is the A destination, so A_mask(2) is True.
        BlockTyp(82).Namn = "GETREGDDU"
        BlockTyp(82).EndText = "                        "
        BlockTyp(82).PreText = "REGA                    "
        BlockTyp(82).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(82).ParameterTyp = "21000000"
        BlockTyp(82).ParameterSpec = "00000000"
        BlockTyp(82).ParKonst = "00000000"
        BlockTyp(82).A_mask(1) = False
        BlockTyp(82).A_mask(2) = True
        BlockTyp(82).A_mask(3) = False
        BlockTyp(82).A_mask(4) = False
        BlockTyp(82).B_mask(1) = False
        BlockTyp(82).B_mask(2) = False
        BlockTyp(82).B_mask(3) = False
        BlockTyp(82).B_mask(4) = False
        BlockTyp(82).FParInit(1) = 0
        BlockTyp(82).FParInit(2) = 0
        BlockTyp(82).FParInit(3) = 0
        BlockTyp(82).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(82).Selstart(int1) = 1
        Next int1
        BlockTyp(82).ToolTipText(0) = "Läser av värdet för D-delen i en PID-regulators utsignal. Värdet sparas i en analog signal."
        BlockTyp(82).ToolTipText(1) = "Nummer på regulatorn 1 - 8"
        BlockTyp(82).ToolTipText(2) = "A-värde där värdet skall sparas."
        BlockTyp(82).ToolTipText(5) = ""
        BlockTyp(82).ToolTipText(6) = ""
        BlockTyp(82).ToolTipText(7) = ""
        BlockTyp(82).ToolTipText(8) = ""

        BlockTyp(83).Namn = "GETREGIDU"
        BlockTyp(83).EndText = "                        "
        BlockTyp(83).PreText = "REGA                    "
        BlockTyp(83).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(83).ParameterTyp = "21000000"
        BlockTyp(83).ParameterSpec = "00000000"
        BlockTyp(83).ParKonst = "00000000"
        BlockTyp(83).A_mask(1) = False
        BlockTyp(83).A_mask(2) = True
        BlockTyp(83).A_mask(3) = False
        BlockTyp(83).A_mask(4) = False
        BlockTyp(83).B_mask(1) = False
        BlockTyp(83).B_mask(2) = False
        BlockTyp(83).B_mask(3) = False
        BlockTyp(83).B_mask(4) = False
        BlockTyp(83).FParInit(1) = 0
        BlockTyp(83).FParInit(2) = 0
        BlockTyp(83).FParInit(3) = 0
        BlockTyp(83).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(83).Selstart(int1) = 1
        Next int1
        BlockTyp(83).ToolTipText(0) = "Läser av värdet för I-delen i en PID-regulators utsignal. Värdet sparas i en analog signal."
        BlockTyp(83).ToolTipText(1) = "Nummer på regulatorn 1 - 8"
        BlockTyp(83).ToolTipText(2) = "A-värde där värdet skall sparas."
        BlockTyp(83).ToolTipText(5) = ""
        BlockTyp(83).ToolTipText(6) = ""
        BlockTyp(83).ToolTipText(7) = ""
        BlockTyp(83).ToolTipText(8) = ""

        ' Same for the P part. The three GETREG blocks differ in nothing but name and
        ' ToolTipText(0).
        BlockTyp(84).Namn = "GETREGPDU"
        BlockTyp(84).EndText = "                        "
        BlockTyp(84).PreText = "REGA                    "
        BlockTyp(84).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(84).ParameterTyp = "21000000"
        BlockTyp(84).ParameterSpec = "00000000"
        BlockTyp(84).ParKonst = "00000000"
        BlockTyp(84).A_mask(1) = False
        BlockTyp(84).A_mask(2) = True
        BlockTyp(84).A_mask(3) = False
        BlockTyp(84).A_mask(4) = False
        BlockTyp(84).B_mask(1) = False
        BlockTyp(84).B_mask(2) = False
        BlockTyp(84).B_mask(3) = False
        BlockTyp(84).B_mask(4) = False
        BlockTyp(84).FParInit(1) = 0
        BlockTyp(84).FParInit(2) = 0
        BlockTyp(84).FParInit(3) = 0
        BlockTyp(84).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(84).Selstart(int1) = 1
        Next int1
        BlockTyp(84).ToolTipText(0) = "Läser av värdet för P-delen i en PID-regulators utsignal. Värdet sparas i en analog signal."
        BlockTyp(84).ToolTipText(1) = "Nummer på regulatorn 1 - 8"
        BlockTyp(84).ToolTipText(2) = "A-värde där värdet skall sparas."
        BlockTyp(84).ToolTipText(5) = ""
        BlockTyp(84).ToolTipText(6) = ""
        BlockTyp(84).ToolTipText(7) = ""
        BlockTyp(84).ToolTipText(8) = ""

        ' Stores the time since the block list's previous cycle, in milliseconds, into A(Par1).
        ' Par5 scales it, and with its default of 1 from FParInit(1) the value stays in
        ' milliseconds.
        BlockTyp(85).Namn = "GETTDIFF"
        BlockTyp(85).EndText = "                        "
        BlockTyp(85).PreText = "A                       "
        BlockTyp(85).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        BlockTyp(85).ParameterTyp = "10002000"
        BlockTyp(85).ParameterSpec = "00000000"
        BlockTyp(85).ParKonst = "00000000"
        BlockTyp(85).A_mask(1) = True
        BlockTyp(85).A_mask(2) = False
        BlockTyp(85).A_mask(3) = False
        BlockTyp(85).A_mask(4) = False
        BlockTyp(85).B_mask(1) = False
        BlockTyp(85).B_mask(2) = False
        BlockTyp(85).B_mask(3) = False
        BlockTyp(85).B_mask(4) = False
        BlockTyp(85).FParInit(1) = 1
        BlockTyp(85).FParInit(2) = 0
        BlockTyp(85).FParInit(3) = 0
        BlockTyp(85).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(85).Selstart(int1) = 1
        Next int1
        BlockTyp(85).ToolTipText(0) = "Ger tidsdifferens från blocklistans förra cykel [mSek]. Värdet sparas i en analog signal. Par5 = divisor för värdet. "
        BlockTyp(85).ToolTipText(1) = "A-värde där tidsvärdet sparas"
        BlockTyp(85).ToolTipText(2) = ""
        BlockTyp(85).ToolTipText(5) = "Divisor för tiden i MSekunder. 1000 ger svar i Sekunder"
        BlockTyp(85).ToolTipText(6) = ""
        BlockTyp(85).ToolTipText(7) = ""
        BlockTyp(85).ToolTipText(8) = ""

        ' If the analog input in Par1 has not been updated since the previous run of the block
        ' list, skips the next Par5 rows; with the default of 1, that is one row. The tooltip also
        ' limits the block to one use per analog input.
        BlockTyp(86).Namn = "SKIPANAUPD"
        BlockTyp(86).EndText = "                        "
        BlockTyp(86).PreText = "IN                      "
        BlockTyp(86).ParamEmptyText = "-  -  -  -  -  -  -  -  "
        ' Par1 is an input number under 'IN', not an address, so every mask flag is False.
        ' ParameterTyp marks Par1 and the row count in Par5.
        BlockTyp(86).ParameterTyp = "10002000"
        BlockTyp(86).ParameterSpec = "00000000"
        BlockTyp(86).ParKonst = "00000000"
        BlockTyp(86).A_mask(1) = False
        BlockTyp(86).A_mask(2) = False
        BlockTyp(86).A_mask(3) = False
        BlockTyp(86).A_mask(4) = False
        BlockTyp(86).B_mask(1) = False
        BlockTyp(86).B_mask(2) = False
        BlockTyp(86).B_mask(3) = False
        BlockTyp(86).B_mask(4) = False
        BlockTyp(86).FParInit(1) = 1
        BlockTyp(86).FParInit(2) = 0
        BlockTyp(86).FParInit(3) = 0
        BlockTyp(86).FParInit(4) = 0
        For int1 = 1 To 8
            BlockTyp(86).Selstart(int1) = 1
        Next int1
        BlockTyp(86).ToolTipText(0) = "Om analog ingång inte är uppdaterad sedan förra exekveringen av blocklistan, hoppa över nästa rad/rader. Antal rader bestäms av Par5 (Blocket kan bara användas en gång per Analog ingång). "
        BlockTyp(86).ToolTipText(1) = "Nummer på analog ingång"
        BlockTyp(86).ToolTipText(2) = ""
        BlockTyp(86).ToolTipText(5) = "Antal rader som skall hoppas över"
        BlockTyp(86).ToolTipText(6) = ""
        BlockTyp(86).ToolTipText(7) = ""
        BlockTyp(86).ToolTipText(8) = ""

        ' Copies A(Par1) into a controller's output signal, mainly for display-only controller
        ' types. Par2 is the controller number; Par3 = 1 allows the copy in AUTO and Par4 = 1
        ' allows it in MANUAL.
        BlockTyp(87).Namn = "ACOPYTOUT"
        BlockTyp(87).EndText = "                        "
        BlockTyp(87).PreText = "A  UT       ------------"
        BlockTyp(87).ParamEmptyText = "------------------------"
        BlockTyp(87).ParameterTyp = "11220000"
        ' ParameterSpec marks positions 2 and 3 with 1, the same digit UTCOPYTOA puts in position
        ' 1 for the reverse copy out of a controller's output.
        BlockTyp(87).ParameterSpec = "01100000"
        BlockTyp(87).ParKonst = "00000000"
        BlockTyp(87).A_mask(1) = True
        BlockTyp(87).A_mask(2) = False
        BlockTyp(87).A_mask(3) = False
        BlockTyp(87).A_mask(4) = False
        BlockTyp(87).B_mask(1) = False
        BlockTyp(87).B_mask(2) = False
        BlockTyp(87).B_mask(3) = False
        BlockTyp(87).B_mask(4) = False
        For int1 = 1 To 8
            BlockTyp(87).Selstart(int1) = 1
        Next int1
        BlockTyp(87).ToolTipText(0) = "Kopiera värdet i en analog minnesplats, till utsignalen i en regulator. Blocket är främst tänkt att användas till regulatortyp som endast är visande."
        BlockTyp(87).ToolTipText(1) = "A()-värde som skall kopieras till regulatorns utsignal."
        BlockTyp(87).ToolTipText(2) = "Nummer på regulatorn"
        BlockTyp(87).ToolTipText(3) = "Om par3 = 1 kopieras värdet när A()-värdet till utsignalen när den står i AUTO."
        BlockTyp(87).ToolTipText(4) = "Om par4 = 1 kopieras värdet när A()-värdet till utsignalen när den står i MANUELL."
        ' This is the one IParInit value set in the table. Read against ToolTipText(3), the 1
        ' enables the copy while the controller is in AUTO.
        BlockTyp(87).IParInit(3) = 1

    End Sub


End Class
