Option Strict Off
Option Explicit On

Imports System.Windows.Forms
''' <summary>
''' Holds every setting for one trend view. Its Serializable attribute makes binary serialization
''' walk all fields, so any field added here must be of a serializable type, or saving the whole
''' object graph fails.
''' </summary>
<Serializable()> Public Class ClassTrender
    Public TrendCreated As Boolean
    Public Name As String
    Public Placerad As Boolean
    Public TrendAreaPosAndSize As ClassPosAndSize 'Positioner för objekt i grafikplaneringsfönstret
    ''' <summary>
    ''' Arrays declared with upper bound 20 have 21 slots, 0 to 20, and the constructor loop writes
    ''' defaults into every slot.
    ''' </summary>
    Public Pty(20) As Single
    Public Synlig(20) As Boolean
    Public FontTextrutor(20) As System.Drawing.Font
    Public FontAutoSize_t As Boolean
    Public LabelHeight As Single
    Public HeightFactor As Single 'Relation mellan fonthöjd och labelhöjd
    Public LabelsCreated As Boolean
    Public FontSkalor_Labels(20) As System.Drawing.Font
    Public Font_ti(20) As System.Drawing.Font
    Public plotarea_bgcolor As System.Drawing.Color
    Public BgColor As System.Drawing.Color
    Public gridcolor As System.Drawing.Color
    Public SkalColor As System.Drawing.Color
    Public GridType_x(20) As Integer '0 = ingen skala, 1 = endast major, 2 = major och minor separerade 3 = Major och minor anslutande och avgränsade av grid 
    Public GridType_y(20) As Integer '0 = ingen skala, 1 = endast major, 2 = major och minor separerade 3 = Major och minor anslutande och avgränsade av grid
    Public AutoAxis(20) As Boolean 'True om automatisk skalning av grafen 
    Public MinorTicksPerMajor_y(20) As Integer '=1 - 5, antal minor ticks per major unit i y-led. 0=Auto
    Public MinorTicksPerMajor_x(20) As Integer '=1 - 5, antal minor ticks per major unit i x-led. 0=Auto
    Public tickspace_y(20) As Single 'avståndet mellan skalstrecken i y-led i grader (plottningsenheter)
    Public tickspace_x(20) As Single 'avståndet mellan skalstrecken i x-led i grader (plottningsenheter)
    Public PlotAreaPosAndSize As ClassPosAndSize '******ÄNDRING******
    Public GridOn(20) As Boolean '******ÄNDRING******
    Public Överskrift As String
    Public GTitel As String
    Public YMin As Single
    Public YMax As Single
    Public XMin As Single
    Public XRange As Single
    Public XCount As Long 'Avståndet i tid mellan senaste MLU och den MLU som utförs först enligt min korr AKTUELL MÄTPUNKT /(bör ej behövas)
    Public YDecimaler As Integer
    Public XDecimaler As Integer
    Public NumPoints(20) As Integer
    Public UpdTime As Double
    Public UpdRate As Double
    ''' <summary>
    ''' Declared As Object, so under Option Strict Off the field keeps the type of whatever is
    ''' assigned: the constructor stores an Integer here and a Double in TimeDiffAllowed.
    ''' </summary>
    Public TimeCorrectionConstant As Object
    Public TimeDiffAllowed As Object
    Public ScrollRescaleMargin As Double
    Public Xtext As String
    Public X_enhet As Boolean
    Public Ytext As String
    Public AntalKurvor As Integer
    ''' <summary>
    ''' Only slots 1 to 8 get a curve object from the constructor, while slots 0 and 9 stay Nothing,
    ''' so code looping over Kurva must use 1 to 8 or check for Nothing.
    ''' </summary>
    Public Kurva(9) As ClassTrendKurvor
    Public TrendText As TrendTexter
    Public Linjalcolor As System.Drawing.Color
    Public Linjaler As Boolean
    Public Freeze As Boolean
    Public X_rulerUStart As Single
    Public X_rulerLStart As Single
    Public Y_rulerLStart As Single
    Public Y_rulerRStart As Single

    ''' <summary>
    ''' TrendNr is used only when building TrendAreaPosAndSize; every other default is the same
    ''' whatever trend number is passed.
    ''' </summary>
    Public Sub New(ByVal TrendNr As Integer)
        Dim TrendIndex As Integer
        Dim GIndex As Integer
        TrendCreated = False
        Name = ""
        Överskrift = "Plats för överskrift"
        GTitel = "Grafrutans overskrift"
        Placerad = False
        Linjaler = False
        Freeze = False
        X_rulerUStart = 0.2
        X_rulerLStart = 0.8
        Y_rulerLStart = 0.2
        Y_rulerRStart = 0.8
        FontAutoSize_t = True
        LabelHeight = 20
        HeightFactor = 0.5
        LabelsCreated = False
        Överskrift = "Trendruta överskrift"
        GTitel = "Grafruta överskrift"
        YMin = 0
        YMax = 100
        XMin = 0
        XRange = 100
        XCount = 0
        YDecimaler = 0
        XDecimaler = 0
        UpdTime = 500
        UpdRate = 2
        TimeCorrectionConstant = 1
        TimeDiffAllowed = 0.05
        ScrollRescaleMargin = 0.02
        Xtext = "X-axel text"
        X_enhet = False
        Ytext = "Y-axel text"
        Linjalcolor = System.Drawing.Color.White
        plotarea_bgcolor = System.Drawing.Color.LightGray
        BgColor = System.Drawing.Color.Green
        gridcolor = System.Drawing.Color.White
        SkalColor = System.Drawing.Color.Black
        ' TrendAreaPosAndSize has to exist before the loop, because the loop writes its LeftProc,
        ' TopProc, WidthProc and HeightProc slots for indices 0 to 20.
        TrendAreaPosAndSize = New ClassPosAndSize(TrendNr, 20)

        ' Runs once for each of the 21 slots, 0 to 20, and writes that slot's defaults into the
        ' per-slot arrays.
        For TrendIndex = 0 To 20
            NumPoints(TrendIndex) = 300
            ReDim Kurva(9) 'antalet kurvor=8
            For GIndex = 1 To 8
                Kurva(GIndex) = New ClassTrendKurvor
            Next GIndex

            'Positioner
            TrendAreaPosAndSize.LeftProc(TrendIndex) = 10
            TrendAreaPosAndSize.TopProc(TrendIndex) = 10
            TrendAreaPosAndSize.WidthProc(TrendIndex) = 70
            TrendAreaPosAndSize.HeightProc(TrendIndex) = 50
            Pty(TrendIndex) = 0.8 'Text y-pos
            Synlig(TrendIndex) = False
            ' Each slot gets the result of its own BasicMethod.CreateFont call with the same
            ' arguments, rather than one shared reference assigned to every slot.
            FontTextrutor(TrendIndex) = BasicMethod.CreateFont("Arial", 10, False, False)
            FontSkalor_Labels(TrendIndex) = BasicMethod.CreateFont("Arial", 10, False, False)
            Font_ti(TrendIndex) = BasicMethod.CreateFont("Arial", 10, False, False)
            GridType_x(TrendIndex) = 2 '0 = ingen skala, 1 = endast major, 2 = major och minor separerade 3 = Major och minor anslutande och avgränsade av grid 
            GridType_y(TrendIndex) = 2 '0 = ingen skala, 1 = endast major, 2 = major och minor separerade 3 = Major och minor anslutande och avgränsade av grid
            AutoAxis(TrendIndex) = True 'True om automatisk skalning av grafen 
            MinorTicksPerMajor_y(TrendIndex) = 5 '=1 - 5, antal minor ticks per major unit i y-led. 0=Auto
            tickspace_y(TrendIndex) = 5
            tickspace_x(TrendIndex) = 1
            '*********ÄNDRING**********
            PlotAreaPosAndSize = New ClassPosAndSize(TrendIndex, 20)
            ' Sets the plot area position and size defaults and turns GridOn on for all 21 slots.
            For GIndex = 0 To 20
                PlotAreaPosAndSize.LeftProc(GIndex) = 10
                PlotAreaPosAndSize.TopProc(GIndex) = 10
                PlotAreaPosAndSize.WidthProc(GIndex) = 90
                PlotAreaPosAndSize.HeightProc(GIndex) = 90
                GridOn(GIndex) = True
                GridType_x(GIndex) = 3
                GridType_y(GIndex) = 3
            Next GIndex
            AntalKurvor = 2
            TrendText = New TrendTexter
        Next TrendIndex


    End Sub
End Class

''' <summary>
''' Describes one plotted curve: which signal it shows, how its line looks, and the texts for its
''' label columns.
''' </summary>
<Serializable()> Public Class ClassTrendKurvor
    Public Kurvfarg As System.Drawing.Color
    Public Sigtyp As Integer '1=Regulator, 2=Lastbrytare 3 arth-brytare
    Public RegSigSpec As Integer '0=Ej satt, 1=Börvärde, 2=Ärvärde, 3=Utsignal
    Public Tjocklek As Integer
    ''' <summary>
    ''' The default 5 is the same value DashStyleForm puts in its Index when the Solid picture
    ''' (Label5) is clicked. The form returns 0 on cancel.
    ''' </summary>
    Public DashStyle As Integer
    ''' <summary>
    ''' Signummer is an Object. For Sigtyp 1 it indexes Reg.Regulator, and for Sigtyp 2 and 3 it
    ''' goes through Str into the label text.
    ''' </summary>
    Public Signummer As Object
    Public Kolumn1_SuggestedText As Object
    Public Kolumn1_EgenText As Object
    Public Kolumn1_UsedText As Object
    Public Kolumn2_SuggestedText As Object
    Public Kolumn2_EgenText As Object
    Public Kolumn2_UsedText As Object
    Public Kolumn3_UsedText As Object
    Public AntDec As Integer
    Public CVisible As Boolean
    Sub New()
        Kurvfarg = Drawing.Color.Blue
        Sigtyp = 1
        RegSigSpec = 0
        Tjocklek = 1
        DashStyle = 5
        Signummer = 1
        Kolumn1_SuggestedText = ""
        Kolumn1_EgenText = ""
        Kolumn1_UsedText = ""
        Kolumn2_SuggestedText = ""
        Kolumn2_EgenText = ""
        Kolumn2_UsedText = ""
        Kolumn3_UsedText = ""
        AntDec = 0
        CVisible = True
    End Sub
    ''' <summary>
    ''' Call this after Sigtyp, RegSigSpec and Signummer are set. It first rebuilds the suggested
    ''' texts from them, then picks, per column, the own text or the suggestion.
    ''' </summary>
    Sub CreateKurvtexter() 'Denna uppdaterar kurvtexterna för en kurva
        'Första Kolumnen
        If Sigtyp = 1 Then
            ' With Sigtyp = 1 the first column gets the KretsNamn of entry Signummer in
            ' Reg.Regulator.
            Kolumn1_SuggestedText = Reg.Regulator(Signummer).KretsNamn
            ' A RegSigSpec of 0, or any value outside 1 to 3, matches no case, so
            ' Kolumn2_SuggestedText keeps its previous value, which is the constructor's initial
            ' text if never set.
            Select Case RegSigSpec
                Case 1
                    Kolumn2_SuggestedText = "Börvärde"
                Case 2
                    Kolumn2_SuggestedText = "Ärvärde"
                Case 3
                    Kolumn2_SuggestedText = "Utsignal"
            End Select
        End If
        ' Str puts a leading space before a non-negative number, so Signummer = 3 gives "Last 3"
        ' here and "A( 3)" for Sigtyp 3.
        If Sigtyp = 2 Then
            Kolumn1_SuggestedText = "Last" & Str(Signummer)
        End If
        ' A Sigtyp outside 1 to 3 leaves Kolumn1_SuggestedText as it was.
        If Sigtyp = 3 Then
            Kolumn1_SuggestedText = "A(" & Str(Signummer) & ")"
        End If
        ' Under Option Strict Off this compares the Object late-bound as a string. Any non-empty
        ' own text wins, so a user entry overrides the generated label until it is emptied again.
        If (Kolumn1_EgenText > "") Then
            Kolumn1_UsedText = Kolumn1_EgenText
        Else
            Kolumn1_UsedText = Kolumn1_SuggestedText
        End If
        'Andra Kolumnen
        If (Kolumn2_EgenText > "") Then
            Kolumn2_UsedText = Kolumn2_EgenText
        Else
            Kolumn2_UsedText = Kolumn2_SuggestedText
        End If
        Kolumn3_UsedText = Kolumn3_UsedText

    End Sub

End Class
''' <summary>
''' Holds four free texts for a trend view, each with its own position, font, colour, direction and
''' visibility.
''' </summary>
<Serializable()> Public Class TrendTexter
    ''' <summary>
    ''' The arrays run 0 to 4 but only 1 to 4 are filled. Slot 0 keeps Nothing for Text and TextFont
    ''' and default values in the other arrays.
    ''' </summary>
    Public Text(4) As String
    Public TextPos_y(4) As Single
    Public TextPos_x(4) As Single
    Public TextFont(4) As System.Drawing.Font
    Public TextColor(4) As System.Drawing.Color
    Public TextDir(4) As Integer
    Public Synlig(4) As Boolean
    Sub New()
        Dim index As Integer
        For index = 1 To 4
            ' Str(index) adds a leading space, so text 2 becomes "TrendText  2" with two spaces.
            Text(index) = "TrendText " & Str(index)
            TextPos_y(index) = 0.1
            TextPos_x(index) = 0.1
            TextFont(index) = BasicMethod.CreateFont("Arial", 12, False, False)
            TextColor(index) = Drawing.Color.Blue
            TextDir(index) = 1
            Synlig(index) = False
        Next
        ' After the loop, text 1 is moved to x 0.05, y 0.08, set to "%" and made the only visible
        ' text.
        TextPos_y(1) = 0.08
        TextPos_x(1) = 0.05
        Text(1) = "%"
        Synlig(1) = True
    End Sub


End Class
