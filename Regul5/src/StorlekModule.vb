''' <summary>
''' Members of a module are shared by the whole program, so Startsida and the two nested classes are
''' reached without creating an instance, and the module itself can't be instantiated.
''' </summary>
Module StorlekModule


    ''' <summary>
    ''' There is a single copy of this Integer for the whole program, starting at 1, so every reader
    ''' sees the most recent value written anywhere.
    ''' </summary>
    Public Startsida As Integer = 1

    ''' <summary>
    ''' Every size and position below is a Single holding a percentage of the screen, so 10 means 10
    ''' percent, not 0.10. The Serializable attribute lets a whole instance be stored and read back
    ''' with its current field values.
    ''' </summary>
    <System.SerializableAttribute()> Public Class ClassStorlek
        ' Storleken på bilder regleras av att en bild standardläges storlek genom att visa en bild med standardstorlek
        ' Ovanstående ähr frö äldre bilder 4.6.0.1 och tidigare
        ' För nyare bilder från 4.6.0.2 och senare används faktorerna i denna klass


        ' Postionen för knappen senaste skärpgraf

        Public LastLeftProcFactory As Single = 10 ' 10% av skärmen i från vänster maskinbredden
        Public LastTopProcFactory As Single = 10 ' 10% av skärmen från överkanten maskinhöjden
        Public LastWidthProcFactory As Single = 10 ' 10% av skärmen maskinens bredd
        Public LastHeightProcFactory As Single = 10 ' 10% av skärmen maskinens höjd
        ''' <summary>
        ''' LastSet* starts at the same 10, 10 corner as Last* but is twice as wide: on a
        ''' 1920-pixel-wide screen, 20 percent is 384 pixels against 192.
        ''' </summary>
        Public LastSetLeftProcFactory As Single = 10 ' 10% av skärmen i från vänster maskinbredden
        Public LastSetTopProcFactory As Single = 10 ' 10% av skärmen från överkanten maskinhöjden
        Public LastSetWidthProcFactory As Single = 20 ' 20% av skärmen maskinens bredd
        Public LastSetHeightProcFactory As Single = 10 ' 10% av skärmen maskinens höjd

        ''' <summary>
        ''' On a 1920 by 1080 screen, Ruta* spans from 384 to 864 pixels across and from 216 to 756
        ''' pixels down.
        ''' </summary>
        Public RutaLeftProcFactory As Single = 20 ' 20% av skärmen i från vänster maskinbredden
        Public RutaTopProcFactory As Single = 20 ' 20% av skärmen från överkanten maskinhöjden
        Public RutaWidthProcFactory As Single = 25 ' 25% av skärmen maskinens bredd
        Public RutaHeightProcFactory As Single = 50 ' 50% av skärmen maskinens höjd

        ''' <summary>
        ''' Bor* and Ut* hold identical defaults (20, 20, 20, 30) but are separate fields, so
        ''' changing one group leaves the other as it is.
        ''' </summary>
        Public BorRutaLeftProcFactory As Single = 20 ' 20% av skärmen i från vänster maskinbredden
        Public BorRutaTopProcFactory As Single = 20 ' 20% av skärmen från överkanten maskinhöjden
        Public BorRutaWidthProcFactory As Single = 20 ' 20% av skärmen maskinens bredd
        Public BorRutaHeightProcFactory As Single = 30 ' 30% av skärmen maskinens höjd

        Public UtRutaLeftProcFactory As Single = 20 ' 20% av skärmen i från vänster maskinbredden
        Public UtRutaTopProcFactory As Single = 20 ' 20% av skärmen från överkanten maskinhöjden
        Public UtRutaWidthProcFactory As Single = 20 ' 20% av skärmen maskinens bredd
        Public UtRutaHeightProcFactory As Single = 30 ' 30% av skärmen maskinens höjd

        ''' <summary>
        ''' LarmRuta* shares the 20, 20 corner with Ruta*, Bor* and Ut*, and it is half as wide as
        ''' Bor* and Ut*.
        ''' </summary>
        Public LarmRutaLeftProcFactory As Single = 20 ' 20% av skärmen i från vänster maskinbredden
        Public LarmRutaTopProcFactory As Single = 20 ' 20% av skärmen från överkanten maskinhöjden
        Public LarmRutaWidthProcFactory As Single = 10 ' 10% av skärmens maskinens bredd
        Public LarmRutaHeightProcFactory As Single = 30 ' 30% av skärmen maskinens höjd

        ''' <summary>
        ''' PIDRuta* is the only group placed at 30, 30; a left of 30 plus a width of 28 ends at 58
        ''' percent of the width.
        ''' </summary>
        Public PIDRutaLeftProcFactory As Single = 30 ' 30% av skärmen i från vänster maskinbredden
        Public PIDRutaTopProcFactory As Single = 30 ' 30% av skärmen från överkanten maskinhöjden
        Public PIDRutaWidthProcFactory As Single = 28 ' 28% av skärmens maskinens bredd
        Public PIDRutaHeightProcFactory As Single = 20 ' 20% av skärmen maskinens höjd

        ''' <summary>
        ''' Left plus width gives 90 and top plus height gives 80, so at these defaults the trend
        ''' box ends short of the right and bottom edges.
        ''' </summary>
        Public TrendRutaLeftProcFactory As Single = 30 ' 30% av skärmen i från vänster maskinbredden
        Public TrendRutaTopProcFactory As Single = 50 ' 50% av skärmen från överkanten maskinhöjden
        Public TrendRutaWidthProcFactory As Single = 60 ' 60% av skärmens maskinens bredd
        Public TrendRutaHeightProcFactory As Single = 30 ' 30% av skärmen maskinens höjd

        ''' <summary>
        ''' Bin*, Knapp* and Larm* start at the same 30, 50 corner as TrendRuta*, and their sizes
        ''' (10 by 8, 7 by 5 and 20 by 30) all fit inside its 60 by 30.
        ''' </summary>
        Public BinRutaLeftProcFactory As Single = 30 ' 30% av skärmen i från vänster maskinbredden
        Public BinRutaTopProcFactory As Single = 50 ' 50% av skärmen från överkanten maskinhöjden
        Public BinRutaWidthProcFactory As Single = 10 ' 10% av skärmens maskinens bredd
        Public BinRutaHeightProcFactory As Single = 8 ' 8% av skärmen maskinens höjd

        ''' <summary>
        ''' On a 1920 by 1080 screen, 7 by 5 percent gives about 134 by 54 pixels.
        ''' </summary>
        Public KnappLeftProcFactory As Single = 30 ' 30% av skärmen i från vänster maskinbredden
        Public KnappTopProcFactory As Single = 50 ' 50% av skärmen från överkanten maskinhöjden
        Public KnappWidthProcFactory As Single = 7 ' 7% av skärmens maskinens bredd
        Public KnappHeightProcFactory As Single = 5 ' 5% av skärmen maskinens höjd

        ''' <summary>
        ''' Larm* is separate from LarmRuta*: it has a different corner (30, 50 against 20, 20) and
        ''' is twice as wide.
        ''' </summary>
        Public LarmLeftProcFactory As Single = 30 ' 30% av skärmen i från vänster maskinbredden
        Public LarmTopProcFactory As Single = 50 ' 50% av skärmen från överkanten maskinhöjden
        Public LarmWidthProcFactory As Single = 20 ' 20% av skärmens maskinens bredd
        Public LarmHeightProcFactory As Single = 30 ' 30% av skärmen maskinens höjd

        ' Storleken på bilder regleras av att en bild standardläges storlek genom att visa en bild med standardstorlek
        ' Ovanstående ähr frö äldre bilder 4.6.0.1 och tidigare
        ' För nyare bilder från 4.6.0.2 och senare används faktorerna i denna klass
        Public Bild1_standard_storlek As Boolean = False


        ' Bredd och höjd på huvudbilden
        Public Ruta_StBreddProc As Single = 25 ' 25% av bredden på skärmen
        ''' <summary>
        ''' The Std pairs give only a width and a height per group, with no position, unlike the
        ''' *ProcFactory groups.
        ''' </summary>
        Public Ruta_StHöjdProc As Single = 44 '44% av höjden på skärmen
        ''' <summary>
        ''' These two are fixed pixel counts, not percentages, so they do not change with screen
        ''' resolution; 25 percent of a 1920-pixel width also happens to be 480.
        ''' </summary>
        Public Ruta_Stbredd_pix As Integer = 480 ' 480 pixel
        Public Ruta_Sthöjd_pix As Integer = 540 ' 540 pixel
        Public LarmInsStdBredd As Single = 25 ' 25% av bredden på skärmen
        Public LarmInsStdHöjd As Single = 40 ' 40% av höjden på skärmen

        Public BorStdBredd As Single = 25 ' 25% av bredden på skärmen
        Public BorStdHöjd As Single = 40 ' 40% av höjden på skärmen

        Public UtStdBredd As Single = 25 ' 25% av bredden på skärmen
        Public UtStdHöjd As Single = 40 ' 40% av höjden på skärmen
        ''' <summary>
        ''' PIDStd* (30 by 20) differs from PIDRuta* (28 by 20), so the two PID widths are set
        ''' independently.
        ''' </summary>
        Public PIDStdBredd As Single = 30 ' 30% av bredden på skärmen
        Public PIDStdHöjd As Single = 20 ' 20% av höjden på skärmen

        ' Om bilden smäller ihop kan inte ett litet font läsas
        Public RutaStällbar As Boolean = True
        ''' <summary>
        ''' Each flag matches a group above by name, and all of them start as True.
        ''' </summary>
        Public BorRutaStällbar As Boolean = True
        Public UtRutaStällbar As Boolean = True
        Public LarminsRutaStällbar As Boolean = True
        Public PIDRutaStällbar As Boolean = True

        ''' <summary>
        ''' Field initializers run before this body, so these eight assignments give each new
        ''' instance the same values it already holds; the other fields get only their initializer
        ''' values.
        ''' </summary>
        Public Sub New()
            LastLeftProcFactory = 10 ' 10% av skärmen i från vänster maskinbredden
            LastTopProcFactory = 10 ' 10% av skärmen från överkanten maskinhöjden
            LastWidthProcFactory = 10 ' 10% av skärmen maskinens bredd
            LastHeightProcFactory = 10 ' 10% av skärmen maskinens höjd
            LastSetLeftProcFactory = 10 ' 10% av skärmen i från vänster maskinbredden
            LastSetTopProcFactory = 10 ' 10% av skärmen från överkanten maskinhöjden
            LastSetWidthProcFactory = 20 ' 20% av skärmen maskinens bredd
            LastSetHeightProcFactory = 10 ' 10% av skärmen maskinens höjd


        End Sub

    End Class

    ''' <summary>
    ''' Används av reglerinställningarna för att hålla koll på parametrarnas texter
    ''' </summary>
    Public Class RegParamTexter

        ''' <summary>
        ''' Each label is a public String field, so one instance can be relabelled without affecting
        ''' the others; unlike ClassStorlek, this class carries no Serializable attribute.
        ''' </summary>
        Public Förstärkning As String = "Kp"
        Public Itid As String = "I"
        Public Dtid As String = "Dt"
        Public Bias As String = "Bias"
        Public Pband As String = "Pband"
        Public FF As String = "FF"
        ''' <summary>
        ''' Dir and Rev are two separate texts, so each direction has its own label.
        ''' </summary>
        Public Dir As String = "Dir"
        Public Rev As String = "Rev"
        ''' <summary>
        ''' The logic states are held as the strings "1" and "0", not as Boolean or Integer values.
        ''' </summary>
        Public LogicTrue As String = "1"
        Public LogicFalse As String = "0"

    End Class

End Module
