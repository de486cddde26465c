''' <summary>
''' Stato dell'interfaccia verso il gestore della stampante fiscale. Quando la sua configurazione e
''' attiva, le schermate di stampa e statistiche si aprono solo con la stampante abilitata.
''' Nessuna impostazione la attiva: di partenza e spenta.
''' </summary>
Public NotInheritable Class LIBInterfFiscalPrinter
    Public Shared _AttivaFiscalPrinterHandlerConfig As Boolean = False
    Public Shared _abilitato As Boolean = False
End Class
