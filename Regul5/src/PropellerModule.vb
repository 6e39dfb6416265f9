Module PropellerModule
    Public PropellerStartSequenceIndex As Integer = -1 'Används för att markerar att Main Enter popuperna som är ett resultat av Start Seqenceer
    ''' <summary>
    ''' Each call runs one step, chosen by PropellerStartSequenceIndex. Case 0 is the only step that
    ''' moves the index forward itself. Cases 2 and 4 do nothing, and cases 5, 10 and 11 set it back
    ''' to -1.
    ''' </summary>
    Public Sub StartPropeller()
        Select Case PropellerStartSequenceIndex
            Case 0
                Blocks.AddMenuStripIOInfoWait()
                Blocks.FlashIOInfoWaitToolStripMenuItem()
                If IsNothing(PropBGSerialform) Then PropBGSerialform = New Regul5.SimpleSerial.PropellerBGSerialForm
                PropellerStartSequenceIndex = 1
            Case 1
                PropBGSerialform.DetectPort()
            Case 2
            Case 3
                ' The speed passed is 11 minus the index; an index of 3 passes 8.
                PropBGSerialform.SetComunicationSpeed(11 - IOCommand.CommunicationSpeedIndex)
                PropBGSerialform.StartPropCommunication()
            Case 4
            Case 5
                PropellerStartSequenceIndex = -1
                Blocks.RemoveMenuStripIOInfoWait()
                ' The block timer is switched on only here, once the final step is reached.
                HuvudFormulär.BlockTimer.Enabled = True

            Case 10
                Blocks.RemoveMenuStripIOInfoWait()
                Blocks.AddMenuStripIOInfoFailed()
                PropellerStartSequenceIndex = -1
            Case 11
                Blocks.RemoveMenuStripIOInfoWait()
                Blocks.AddMenuStripIOInfoFailed()
                PropellerStartSequenceIndex = -1

        End Select

    End Sub
End Module
