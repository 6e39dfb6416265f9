''' <summary>
''' En blocktyp i blocklistan: namn, visningsmallar och masker. RegulatorObjekt.CreateBlockTyper
''' skapar en per typ (0 till 88) och ClassblockListor.BlockTypInit fyller dem.
''' Index 1 till 8 i arrayerna är Par1 till Par8; ToolTipText(0) gäller hela blocket.
''' </summary>
Public Class ClassBlockTyper
    Public Namn As String = ""
    Public EndText As String = ""
    Public PreText As String = ""
    Public ParamEmptyText As String = ""
    Public ParameterTyp As String = ""
    Public ParameterSpec As String = ""
    Public Nollkoll As String = ""
    Public ParKonst As String = ""

    Public A_mask(8) As Boolean
    Public B_mask(8) As Boolean
    Public Selstart(8) As Integer
    Public ToolTipText(8) As String
    Public FParInit(8) As Single
    Public IParInit(8) As Integer
End Class
