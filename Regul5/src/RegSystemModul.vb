''' <summary>
''' The program modes that BasicInfo.PMode holds: 1 runs the simulation (Driftläge) and 2 edits the
''' pictures (Configuration).
''' </summary>
Module RegSystemModul
    Public Enum ProgramModes
        Driftläge = 1
        Configuration = 2
    End Enum
End Module
