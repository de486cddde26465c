''' <summary>
''' Defines the operations a fiscal cash register driver must offer, so that callers can print
''' through one type. These cover configuration, serial port control, and groups of open, add line,
''' discount or surcharge, and close members for fiscal receipts, transport documents, non-fiscal
''' receipts, summaries and order slips. Customer display and utility functions complete the set.
''' SET_CLASS is the only member that receives totals, payments and port settings; the others take
''' per-line or per-document data. Each document kind has its own OPEN, ADD and CLOSE names, but the
''' interface itself does not enforce any calling order.
''' </summary>
Public Interface InterfacciaGenerale
    ''' <summary>
    ''' Receives in one call the sale totals and payment split, the port settings (BAUD, PARITA,
    ''' DATO, POTS, PORTA, FLUSSO), the display size, the tax identifiers and the payment form.
    ''' TABSCOPARLANTE is a DataTable, a reference type, so the implementation gets the caller's
    ''' table object rather than a snapshot.
    ''' </summary>
    Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal POTS As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String, ByVal TOTALE_COMPLESSIVO As Decimal)

    'Metodo dei connessione della Cassa Fiscale
    Function COM_CTRL() As Integer

    'Metodi di connessione della Cassa Fiscale
    Sub COM_OPEN()
    Sub COM_CLOSE()

    'Metodi dello Scontrino Fiscale
    Sub FIS_OPEN(ANNULLORESO As String,
                 ByVal numeroChiusuraFiscale As String,
                 ByVal numeroScontrinoFiscale As String,
                 ByVal dataScontrinoFiscale As DateTime,
                 ByVal serialeStampanteFiscale As String)
    ''' <summary>
    ''' Optional defaults are filled in at the call site from the declaration the caller uses. Calls
    ''' made through InterfacciaGenerale therefore pass rigaMultipla True, even if an implementing
    ''' class declares a different default.
    ''' </summary>
    Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    ''' <summary>
    ''' When Reparto is omitted the implementation receives -1, the same default used by the DOC and
    ''' NFIS variants.
    ''' </summary>
    Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1)
    ''' <summary>
    ''' Only the fiscal close takes righeAggiuntive; NFIS_CLOSE has no such parameter.
    ''' </summary>
    Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String)
    ''' <summary>
    ''' Takes the same closure number, receipt number, date and printer serial as FIS_OPEN, and
    ''' returns an Integer whose meaning each implementation defines.
    ''' </summary>
    Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String,
                ByVal numeroScontrinoFiscale As String,
                ByVal dataScontrinoFiscale As DateTime,
                ByVal serialeStampanteFiscale As String) As Integer

    'Metodi della Bolla di Trasporto
    Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String)
    ''' <summary>
    ''' Unlike FIS_ADDART, this has no barcode parameter.
    ''' </summary>
    Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1)
    Sub DOC_CLOSE()

    'Metodi dello Scontrino Non Fiscale
    Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String)
    Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1)
    Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String)
    Sub NFIS_RESBP()
    Sub NFIS_OPENDOC()
    ''' <summary>
    ''' opzioni is 0 when the caller omits it.
    ''' </summary>
    Sub NFIS_FREEROW(ByVal stringa As String, Optional opzioni As Integer = 0)
    Sub NFIS_CLOSEDOC()
    Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String)
    Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True)
    Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1)
    Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean)
    Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String)
    ''' <summary>
    ''' dedicata is required and sits before the optional rigaMultipla, because VB requires optional
    ''' parameters to come last.
    ''' </summary>
    Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True)
    Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1)
    Sub NFIS_CLOSECMDA(ByVal codaComanda As String)

    'Metodi del Display dei Clienti
    Sub DISP_LOAD(ByVal messaggio As String)
    Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String)
    Sub DISP_LOADTOTRES()

    'Metodi delle Funzioni
    Sub FUNZ_RPTX()
    Sub FUNZ_RPTZ()
    Sub FUNZ_OPENCASS()
    ''' <summary>
    ''' taglioCompleto is False when omitted, so a bare FUNZ_CUT call asks for the cut without the
    ''' complete option.
    ''' </summary>
    Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False)

    'Funzione lettura del nuovo Numero SCONTRINO
    Function NEXT_NSCONTRINO() As String

End Interface
