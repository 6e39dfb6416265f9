''' <summary>
''' Serializable lets values of this structure be binary-serialized.
''' </summary>
<Serializable()>
Public Structure AListStruct

    Public AIndex As Integer
    Public Avalue As Single

End Structure
