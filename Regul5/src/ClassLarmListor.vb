Public Class ClassLarmListor
    Public Tid As DateTime = Now
    Public Regnummer As Integer = 0
    Public LarmTyp As Integer = 0
    ''' <summary>
    ''' Binary-input alarms use 11, 12 and 13 for the same three states, and 0 marks an empty slot.
    ''' </summary>
    Public LarmStatus As Integer = 0 '1=Ett nytt larm i larmlistan
    '2=kvitterat larm i larmlistan
    '3=inaktivt larm i larmlistan 
End Class
