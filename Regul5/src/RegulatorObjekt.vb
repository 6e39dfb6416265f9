Module RegulatorObjekt

    ''' <summary>
    ''' Fills slots 0 through 12, because a VB For bound is inclusive; that makes 13 controllers,
    ''' the same count RegulatorInfo gets when it is built with AntalRegulatorer = 12. Each
    ''' controller receives its own index.
    ''' </summary>
    Public Sub CreateRegulatorer()
        Dim a As Integer
        For a = 0 To RegulatorInfo.AntalRegulatorer
            RegModul.Reg.Regulator(a) = New ClassRegulator(a)
        Next
    End Sub

    Public Sub CreateTrender()
        Dim a As Integer
        ' Creates 21 trends, at indices 0 to 20, and passes each one its slot number.
        For a = 0 To ClassBasicInfo.AntalTrender
            RegModul.Trend(a) = New ClassTrender(a)
        Next
    End Sub

    Public Sub CreateBilder()
        Dim a As Integer
        For a = 0 To ClassBasicInfo.AntalBilder
            RegModul.BildEgenskaper(a) = New ClassBildEgenskaper(a)
        Next
    End Sub

    Public Sub CreateGlistor()
        Dim a As Integer
        For a = 0 To ClassBasicInfo.AntalBilder
            RegModul.GrafikLista_v4(a) = New GrafikListor_V4()
        Next
    End Sub

    Public Sub CreateBlockLista()
        ' Must run before CreateBlockTyper, which calls BlockTypInit on this list and would throw
        ' a NullReferenceException if BlockLista were still Nothing.
        RegModul.BlockLista = New ClassblockListor(500)
    End Sub

    Public Sub CreateKnappar()
        Dim a As Integer
        For a = 0 To ClassBasicInfo.AntalKnappar
            RegModul.BinKnapp(a) = New ClassKnappar(a)
            RegModul.BinButton(a) = New Button()
            ' Tag stores the same index as BinKnapp(a), which pairs each button with its
            ' ClassKnappar entry.
            RegModul.BinButton(a).Tag = a
        Next
    End Sub

    Public Sub CreateBinRutor()
        Dim a As Integer
        For a = 0 To ClassBasicInfo.AntalBinärRutor
            RegModul.BinärRutaInfo(a) = New ClassBinärRutor(a)
        Next
    End Sub

    Public Sub CreateBlockTyper()
        Dim a As Integer
        For a = 0 To ClassblockListor.AntalBlocktyper
            RegModul.BlockTyp(a) = New ClassBlockTyper()
        Next
        ' Runs only after all 89 type slots (0 to 88) exist, so initialisation never meets an
        ' empty slot.
        RegModul.BlockLista.BlockTypInit()
    End Sub

    Public Sub CreateLarmLista()
        ' ReDim with N gives slots 0 to N. The loop starts at 1, so slot 0 stays Nothing. For
        ' example, N = 50 gives 51 slots and 50 alarm rows.
        ReDim RegModul.Larmlista(RegModul.LarmHantering.NumberOfGridRows)
        Dim a As Integer
        For a = 1 To RegModul.LarmHantering.NumberOfGridRows
            RegModul.Larmlista(a) = New ClassLarmListor()
        Next
    End Sub

    <System.Serializable()> _
Public Class RegulatorInfo
#Region "Procedurer"

    Public RegRutEgenskaper As New ClassRegRutEgenskaper

    'Alla klasser och moduler som ska lagras i Regfilen skall klassificeras med <SERIALIZABLE> över klass-deklarationen



    Public Const AntalRegulatorer = 12 ' egentligen en (REGMAXINDEX+1)

    Public DMax As Single
    Public DBufferSize As Integer 'Buffer för sammansättning av D-delens samples.
    Public PID_Dmax As Single

    Public PBandUsed As Boolean

    Public Procent As Boolean

    Public Const RegulatorMinUpdTid As Single = 0.01 'Minimal uppdateringstid för regulatorn i sekunder..

    Public RegParamText As New StorlekModule.RegParamTexter 'REGMAXINDEX innehåller antalet regulatorer.
    Public RegInfoSettings As New RegulatorInfoFormulärClass(AntalRegulatorer)

    Public Regulator() As ClassRegulator

    Public RegRitade As Boolean = False
    Public Const SkalKollInterval As Integer = 3000 'Anger intervall, i sekunder då skall ateranderegulatorerna kollas

#End Region

    ''' <summary>
    ''' Leaves Regulator as Nothing and every numeric field at zero.
    ''' </summary>
    Sub New()

    End Sub

    Sub New(ByVal Size As Integer)

        ' Size is the highest index, not the count, so Size = 12 gives 13 slots.
        ReDim Regulator(Size)

        ' Default derivative limit of 9 and a three-sample buffer, before any settings are loaded.
        DMax = 9
        DBufferSize = 3
        PID_Dmax = 9

        Dim a As Integer

        PBandUsed = False

        For a = 0 To Size
            Regulator(a) = New ClassRegulator(a)
        Next
    End Sub

End Class

    <System.Serializable()> _
Public Class ClassRegRutEgenskaper
    ''' <summary>
    ''' Default drawing colours for the controller boxes; any of them can be replaced per instance.
    ''' </summary>
    Public Bg_farg As Color = Color.LightGray
    Public Bor_farg As Color = Color.Yellow
    Public Arv_farg As Color = Color.LightBlue
    Public Ext_farg As Color = Color.Purple
    Public Uts_farg As Color = Color.DarkOliveGreen
    Public Skal_farg As Color = Color.Black
    Public Meto_farg As Color = Color.Brown
    Public Larm_farg As Color = Color.Red
End Class

Public Class MyLabel : Inherits Label
    Sub New()
        MyBase.New()
        'Gör att etiketten kan ha genomskinlig bakgrundsfärg
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub
End Class
End Module
