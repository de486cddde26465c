Namespace SafePay

    ''' <summary>
    ''' Esiti di A012_Scontrino.BYPASS_SafePay per nome: 0 riuscito, -1 errore non gestito,
    ''' -2 errore generico, -3 deposito insufficiente (l'operazione non e stata completata dal cliente),
    ''' -8 macchina non pronta, -20 deposito non riuscito sul dispositivo. Gli avvisi di stato del
    ''' sistema hanno codici propri, che la chiusura del conto si limita a tracciare.
    ''' </summary>
    Public NotInheritable Class Enumerations
        Public Enum ValueResults As Integer
            Success = 0
            Custom1 = -1
            GenericError = -2
            UserCanceledOperation = -3
            CommunicationError = -8
            DeviceNative = -20
            Warning_SistemaInizializzazione = -30
            Warning_SistemaOccupato = -31
            Warning_SistemaOffline = -32
            SafePay_NotEnabled = -33
        End Enum
    End Class

End Namespace
