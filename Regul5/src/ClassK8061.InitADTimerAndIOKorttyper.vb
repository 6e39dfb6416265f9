Partial Public Class ClassK8061
    ''' <summary>
    ''' Sets the sampling pace of the card worker from the block list: BlockUpdRate block updates
    ''' per second, each averaged over NbrOfADSamplesToAvg readings, so SetPoint is the number of
    ''' A/D readings per second and ADInterval the milliseconds between them. The rate counters
    ''' restart, so TickRatio is measured from here.
    ''' </summary>
    Public Sub InitADTimer(ByRef MyIOCommand As ClassIOCommands)
        MyIOCommand.BlockUpdRate = CInt(BlockLista.UpdateRateSetP)
        If MyIOCommand.NbrOfADSamplesToAvg > 0 Then
            SetPoint = CInt(BlockLista.UpdateRateSetP * MyIOCommand.NbrOfADSamplesToAvg)
            ADInterval = CInt(BlockLista.GetUpdateInterval() / MyIOCommand.NbrOfADSamplesToAvg)
        Else
            SetPoint = CInt(BlockLista.UpdateRateSetP)
            ADInterval = CInt(BlockLista.GetUpdateInterval())
        End If
        ADCounter = 0
        TickStart = 0
    End Sub
End Class

''' <summary>
''' The I/O card types read from the configuration into IOCommand.IO_Korttyp. HuvudFormulär names
''' the enum IOKorttyper and UtsignalFormulär IO_KortTyper; both names are this one type.
''' </summary>
Public Enum IOKorttyper
    Velleman = 3
    Arduinokort = 4
    ArduinoMF50 = 5
    Propeller = 6
End Enum
