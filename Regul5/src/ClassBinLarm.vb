Imports Microsoft.VisualBasic

''' <summary>
''' Marked Serializable because alarms are copied through CloneViaSerialization.
''' </summary>
<Serializable()> Public Class ClassBinLarm
    Public BIndex As Integer
    Public LarmText As String
    Public Status As Integer
    Public Kommentar As String

    ''' <summary>
    ''' New alarms start with BIndex 0, so they fail the check until a flag is set.
    ''' </summary>
    Public Sub New()
        BIndex = 0
        LarmText = "Larmtext"
        Status = 10
        Kommentar = ""
    End Sub

End Class
