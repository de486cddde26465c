''' <summary>
''' Process-wide settings shared by the whole program. The declaration values are what code sees
''' before InizializzaVariabiliGlobali runs. Fields the loader never reads (the roots and startup
''' path, the _LG_ headers, device objects, the _VG_ADE_ block and others) keep these values
''' afterwards too.
''' </summary>
Public Module Libreria_Impostazioni

    ''' <summary>
    ''' Must be set before InizializzaVariabiliGlobali, because it prefixes the error, image and
    ''' language roots read from the XML.
    ''' </summary>
    Public _VG_startupPath As String = ""
    ''' <summary>
    ''' _VG_mainRoot, not _VG_startupPath, is the value InizializzaVariabiliGlobali joins in front
    ''' of the errRoot, imageRoot and linguaRoot texts. Nothing in this module assigns _VG_mainRoot,
    ''' so the caller has to set it before the load. If it is set after the load, the three roots
    ''' already built keep their old prefix until the next load.
    ''' </summary>
    Public _VG_mainRoot As String = ""
    ''' <summary>
    ''' Assigned by InizializzaVariabiliGlobali from its argument and read by
    ''' _VG_MENU_ModalitaConfigurazione_SET; empty until then.
    ''' </summary>
    Public _VG_fileConfigurazione As String = "" 'passata in processStartup
    ''' <summary>
    ''' True only after a load in which every key was read and converted.
    ''' </summary>
    Public _VG_inizializzazioneAvvenuta As Boolean = False
    ''' <summary>
    ''' getFlagConsentiVariazioneSuEsenti traces its errors here; empty until the XML is loaded.
    ''' </summary>
    Public _VG_errRoot As String = ""
    ''' <summary>
    ''' Holds the raw errMode number as an Integer, not as enErrorMode, so the load accepts any
    ''' integer and not just the four enum values. getFlagConsentiVariazioneSuEsenti passes it to
    ''' GestioneErrori.TraceErr together with _VG_errRoot. It is 0 until the settings are loaded.
    ''' </summary>
    Public _VG_errMode As Integer = 0
    ''' <summary>
    ''' Values of the errMode setting (_VG_errMode). 0 is production; 144 makes TraceErr return the
    ''' full trace; 800 lets the main window rescale its fonts from the keyboard; 900 lets F9
    ''' raise a test error message.
    ''' </summary>
    Public Enum enErrorMode As Integer
        ''' <summary>
        ''' Equal to the declared default of _VG_errMode, so any code that runs before the load sees
        ''' this mode.
        ''' </summary>
        eM_Release = 0
        eM_Debug = 144
        eM_ControlloScaling = 800
        eM_TestErrori = 900
    End Enum
    ''' <summary>
    ''' Read from a serialeMode element that is a direct child of an attivazione element. The other
    ''' keys are matched by element name alone at any depth. CInt converts it, so non-numeric text
    ''' under that parent stops the load.
    ''' </summary>
    Public _VG_serialeMode As Integer = 0
    Public _VG_imageRoot As String = ""
    ''' <summary>
    ''' Stored as the lingua text with no conversion, so any text loads at this step. Nothing in
    ''' this module checks it against the available languages.
    ''' </summary>
    Public _VG_lingua As String = ""
    Public _VG_linguaRoot As String = ""
    'intestazioni localizzabili per le msg box
    Public _LG_intestazioneErrore As String = ""
    Public _LG_intestazioneAvviso As String = ""
    Public _LG_intestazioneRichiesta As String = ""

    ''' <summary>
    ''' Declared True, so it reads as on before the settings are loaded. The loader then replaces it
    ''' with the CBool of GENERAL_SingleInstanceControl.
    ''' </summary>
    Public _VG_GENERAL_SingleInstanceControl As Boolean = True
    Public _VG_GENERAL_BarcodeOnFiscal As Boolean = False
    Public _VG_GENERAL_FatturaSuEPSON_TM_P60 As Boolean = False
    ''' <summary>
    ''' All six SCALING sizes are Decimal and loaded with CDec, so the XML may hold fractional
    ''' sizes. The three FTW values are read right after the first three, in declaration order. A
    ''' bad FTW value therefore keeps the first three new values and leaves the rest as they were.
    ''' </summary>
    Public _VG_SCALING_titoloHeight As Decimal = 22 'titoli delle taskbar e pannelli nella call form
    Public _VG_SCALING_bordoWidth As Decimal = 8 'orizzonatle
    Public _VG_SCALING_bordoHeight As Decimal = 8 'verticale
    Public _VG_SCALING_titoloHeightFTW As Decimal = 18
    Public _VG_SCALING_bordoWidthFTW As Decimal = 3
    Public _VG_SCALING_bordoHeightFTW As Decimal = 3
    ''' <summary>
    ''' Read with CDec, which accepts negative and fractional text, so the font offset can shrink as
    ''' well as enlarge. The default 0 holds only until the load.
    ''' </summary>
    Public _VG_SCALING_offsetFonts As Decimal = 0 '5/6 puo andar
    Public _VG_SCALING_antisbordo As Boolean = False
    Public _VG_ASPETTO_coloriSistema As Boolean = False
    Public _VG_ASPETTO_effettoVetro As Boolean = False
    Public _VG_PRECISIONEPREZZI_Attivo As Boolean = False
    '--------------------------------------------------------------------------
    Public _VG_NEUROTEC_stato As Boolean = False
    ''' <summary>
    ''' The state flag and these two path fields are read from neurotecAttivo, neurotecDBPath and
    ''' neurotecDBFile. Those element names differ in case from the field names, and XPath matching
    ''' is case-sensitive.
    ''' </summary>
    Public _VG_NEUROTEC_DBPath As String = ""
    Public _VG_NEUROTEC_DBFile As String = ""
    '--------------------------------------------------------------------------
    Public _VG_SafePay_state As Boolean = False
    ''' <summary>
    ''' The loader has no key for this diagnostic field, and nothing in this module assigns it, so
    ''' it stays 0.
    ''' </summary>
    Public _VG_SafePay_diagnostic As Integer = 0
    ''' <summary>
    ''' The loader replaces the string defaults from here through the log file field with the raw
    ''' text of their keys. It reads them in the same order as they are declared.
    ''' </summary>
    Public _VG_SafePay_pro As String = "arq"
    Public _VG_SafePay_cha As String = "rs232"
    Public _VG_SafePay_addr As String = "0"
    Public _VG_SafePay_port As String = "20703"
    Public _VG_SafePay_reentrant As String = "yes"
    Public _VG_SafePay_version As String = "2.2"
    Public _VG_SafePay_logging_level As String = "71"
    Public _VG_SafePay_logging_logfile As String = "C:\log.txt"
    ''' <summary>
    ''' Declared without a size and never assigned by this module, so it stays Nothing until some
    ''' code assigns an array.
    ''' </summary>
    Public _VG_SafePayMatMsg() As String
    ''' <summary>
    ''' Declared True. It is read late in the load, from SafePayTimMsg just after
    ''' RISTO_Comande_StampaSempreSuTutte, and not together with the other keys of its block.
    ''' </summary>
    Public _VG_SafePayTimMsg As Boolean = True
    Public _VG_SafePay_collegamento_web As String = ""
    Public _VG_SafePay_web_browser As String = "iexplore.exe"
    Public _VG_SafePay_secondiAttesaEmissione As Integer = 20
    Public _VG_SafePay_timerAggiornamentoDeposito As Integer = 0
    Public _VG_SafePay_disableRestoresRest As Boolean = False
    Public _VG_SafePay_exchangeMode As Byte = 0
    ''' <summary>
    ''' Evaluated once, when the module's fields are initialized. The loader never reads or resets
    ''' it.
    ''' </summary>
    Public _VG_SafePay_utimaVenditaLastUpdate As DateTime = Now()
    ''' <summary>
    ''' Loaded with CInt from SafePay_utimaVenditaSecondiPermanenza. Unlike
    ''' _VG_SafePay_utimaVenditaLastUpdate just above, the loader does replace this value.
    ''' </summary>
    Public _VG_SafePay_utimaVenditaSecondiPermanenza As Integer = 5
    ''' <summary>
    ''' Read with CBool just before the exempt-item flag below, from an element named after the
    ''' field without its prefix.
    ''' </summary>
    Public _VG_vendita_traceArticoliNonPresenti As Boolean = False
    Public _VG_vendita_variazioneArticoliEsenti As Boolean = False
    ''' <summary>
    ''' Decides, per customer, whether price changes on tax-exempt items are allowed. A blank code
    ''' uses the configuration flag. Any other code takes the flag from the customer's category in
    ''' the database and ignores the configuration flag in both directions. Database errors come
    ''' back as False from getFlagConsentiVariazioneSuEsenti, not as an exception.
    ''' </summary>
    Public Function _VG_vendita_variazioneArticoliEsenti_DINAMICO(codiceCliente As String) As Boolean
        ' The starting True is always overwritten by one of the two branches below.
        Dim result As Boolean = True
        ' getFlagConsentiVariazioneSuEsenti catches its own exceptions. What reaches this handler
        ' is whatever escapes that function's Catch or Finally, such as a failure inside Msg.Err
        ' or GestioneDB.KillConn, and the handler passes it to the caller.
        Try
            '===========================================================
            'ABILITAZIONE DI DEFAULT SE IL CLIENTE NON VIENE PASSATO
            '===========================================================
            If Not String.IsNullOrEmpty(codiceCliente) AndAlso codiceCliente.Trim <> "" Then
                ' String.IsNullOrEmpty is tested first, so AndAlso never calls Trim on Nothing.
                ' The code is tested after Trim but passed on untrimmed: " C1" takes this branch
                ' and reaches the query with its leading space. "C1" gives the category flag,
                ' while "" or "   " gives the configuration flag.
                result = getFlagConsentiVariazioneSuEsenti(codiceCliente)
            Else
                ' This flag comes from vendita_variazioneArticoliEsenti; it is False if the
                ' settings were never loaded.
                result = _VG_vendita_variazioneArticoliEsenti
            End If
            '===========================================================
        Catch ex As Exception : Throw ex
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns the customer's category flag. It returns False when the customer has no matching
    ''' row, the category is marked deleted, the flag is NULL, or anything fails. Errors are shown
    ''' through Msg.Err and are not rethrown.
    ''' </summary>
    Private Function getFlagConsentiVariazioneSuEsenti(codiceCliente As String) As Boolean
        ' Declared outside the Try because the Finally block passes it to GestioneDB.KillConn. A
        ' variable declared inside the Try would not be in scope there.
        Dim cn As New SqlClient.SqlConnection
        Dim result As Boolean = False
        Try
            ' Always uses the first entry of GestioneDB.CNS.
            cn.ConnectionString = GestioneDB.CNS(0)
            ' The connection must be open before ExecCMDScalar receives it. If Open throws,
            ' control goes straight to the Catch, the query is never built and the answer is
            ' False.
            cn.Open()
            ' Single quotes in the code are doubled so they stay inside the string literal: O'B is
            ' sent as 'O''B'. ISNULL turns a NULL flag into 0, meaning False, and TOP(1) keeps a
            ' single row if the join returns several.
            Dim cmd As String = "SELECT TOP(1) ISNULL(TIPOLOGIECLIENTI.VARIAZIONESUESENTI,0) " & _
                                "FROM ANACLIENTI, TIPOLOGIECLIENTI " & _
                                "WHERE ANACLIENTI.CODCLIENTE = '" & codiceCliente.Replace("'", "''") & "' AND " & _
                                "TIPOLOGIECLIENTI.CODTIPOLOGIACLIENTE = ANACLIENTI.CODTIPOLOGIACLIENTE AND " & _
                                "TIPOLOGIECLIENTI.ELIMINATO = 0;"
            ' Starts as Nothing so that the IsNothing test below can tell whether the call stored
            ' a value.
            Dim retValue As Object = Nothing
            ' Passes the open connection, Nothing as the second argument and the query text. The
            ' code reads retValue after this call, so it expects the scalar to be stored there
            ' rather than returned.
            GestioneDB.ExecCMDScalar(cn, Nothing, cmd, retValue)
            ' If retValue stays Nothing, the result stays False. CType accepts a bit value or a
            ' number, and any non-zero number gives True.
            If Not IsNothing(retValue) Then result = CType(retValue, Boolean)
        Catch ex As Exception : Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            ' The error path answers False, which denies the change even when the configuration
            ' flag would allow it.
            result = False
        Finally
            ' Runs on every path, including a failed Open.
            GestioneDB.KillConn(cn)
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Both scarto values are Decimal and read with CDec from
    ''' scartaConfezioni_livelloGiacenzaPerScarto and scartaConfezioni_confezioniDaScartare. Their
    ''' defaults of 10 and 1 apply only before the load.
    ''' </summary>
    Public _VG_scartaConfezioni_livelloGiacenzaPerScarto As Decimal = 10
    Public _VG_scartaConfezioni_confezioniDaScartare As Decimal = 1
    Public _VG_accesso_defaultUID As String = ""
    Public _VG_accesso_defaultPWD As String = ""
    Public _VG_denominazioneClienteGenerico As String = ""
    Public _VG_documentoDefault As Integer = 0
    Public _VG_invio_comande As Boolean = False
    ''' <summary>
    ''' The loader has no key for this field, so it keeps its empty default unless other code
    ''' assigns it.
    ''' </summary>
    Public _VG_stampante_etichette As String = ""
    Public _VG_percorso_file_excel As String = ""
    Public _VG_file_excel As String = ""
    Public _VG_esporta_ordine_logista_su_excel As Boolean = False
    Public _VG_poste_codiceCliente As String = ""
    Public _VG_poste_fax As String = ""
    Public _VG_poste_cell As String = ""
    Public _VG_poste_mail As String = ""
    Public _VG_SCALAREPLUSTESORETTO As Decimal = 0
    '--------------------------------------------------------------------------
    Public _VG_HIDCARDREADER_ATTIVO As Boolean = False
    Public _VG_HIDCARDREADER_TIMESCAN As Integer = 0
    Public _VG_HIDCARDREADER_MODE As Integer = 0
    ''' <summary>
    ''' The default is 12 characters long; the loader decodes only values longer than 12 characters.
    ''' </summary>
    Public _VG_HIDCARDREADER_KEY As String = "FFFFFFFFFFFF"
    ''' <summary>
    ''' Read with CBool from AZZURRAREADER_ATTIVO. Unlike the HID reader key, the prefix and tail
    ''' texts of this reader are never passed through a decoding step.
    ''' </summary>
    Public _VG_AZZURRAREADER_ATTIVO As Boolean = False
    Public _VG_AZZURRAREADER_TIMESCAN As Integer = 0
    ''' <summary>
    ''' Prefix and tail come as plain text from AZZURRAREADER_PREFISSO and AZZURRAREADER_CODA. No
    ''' conversion is applied, so no text in them can stop the load.
    ''' </summary>
    Public _VG_AZZURRAREADER_PREFISSO As String = ""
    Public _VG_AZZURRAREADER_CODA As String = ""
    Public _VG_FIDELITY_STAMPA_SOLO_SE_UTILIZZATA As Boolean = False
    Public _VG_MAPPA_TAVOLIPERMANENTI As Boolean = False
    Public _VG_GESTIONE_COPERTI_Attivo As Boolean = False
    Public _VG_GESTIONE_COPERTI_CodiceArticolo As String = ""
    Public _VG_RICEVUTA_SU_TM86FII_Attiva As Boolean = False
    Public _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva As Boolean = False
    Public _VG_CALDEVIA_FIDELITY_Attiva As Boolean = False
    Public _VG_VALLEMEX_FIDELITY_Attiva As Boolean = False
    Public _VG_TASTIERINOPWD_LastChar As Boolean = True
    Public _VG_TASTIERINOPWD_SeeAll As Boolean = True
    Public _VG_ASPORTO_TempoStampaComanda As Integer = 20
    ''' <summary>
    ''' Text setting with default Auto. It is stored exactly as the SCONTRINO_RigaMultipla text,
    ''' letter case included, with no check against a set of allowed values.
    ''' </summary>
    Public _VG_SCONTRINO_RigaMultipla As String = "Auto"
    Public _VG_SCONTRINO_TastieraRicercaArticolo As Boolean = False
    Public _VG_numeroOrdineSuScontrino As Boolean = False
    ''' <summary>
    ''' The upper amount limit is read from LIMITE_IMPORTO_SCONTRINO, not from an element named
    ''' after the field.
    ''' </summary>
    Public _VG_Importo_massimo As Decimal = 1000
    Public _VG_Importo_minimo As Decimal = -1000
    Public _VG_SCONTRINO_DisabilitaGestioneUscita As Boolean = False
    Public _VG_SCONTRINO_VariazioneDefaultPercentuale As Boolean = False
    Public _VG_SCONTRINO_RicercaClienteSemprePerDenominazione As Boolean = False
    Public _VG_SCONTRINO_TipologiaPagamentoObbligatoria As Boolean = False
    Public _VG_SCONTRINO_OperatoreSuScontrinoFiscale As Boolean = False
    Public _VG_SCONTRINO_AltezzaRiga As Integer = 22
    Public _VG_SCONTRINO_HoleInTouchScreen As Boolean = False
    ''' <summary>
    ''' Decimal limit read with CDec from SCONTRINO_MaxFreeSell. Its default of 1000 equals that of
    ''' _VG_Importo_massimo, but the two are loaded from separate keys and can differ after the
    ''' load.
    ''' </summary>
    Public _VG_SCONTRINO_MaxFreeSell As Decimal = 1000
    Public _VG_SCONTRINO_HideGiacenza As Boolean = False
    Public _VG_descrizioneContoSuScontrino As Boolean = False
    Public _VG_SCONTRINO_onDemandMode As Integer = 0
    Public _VG_SCONTRINO_TOUCHdoppiaAltezza As Boolean = False
    ''' <summary>
    ''' Stored as a Byte, so the configuration value must be 0 to 255.
    ''' </summary>
    Public _VG_MENU_ModalitaConfigurazione As Byte = 0
    ''' <summary>
    ''' Read as plain text from MENU_CodiceArticolo, right after the mode byte.
    ''' _VG_MENU_ModalitaConfigurazione_SET changes only the mode and leaves this code alone.
    ''' </summary>
    Public _VG_MENU_CodiceArticolo As String = ""
    ''' <summary>
    ''' Changes the menu configuration mode in the configuration file and in memory. It uses
    ''' _VG_fileConfigurazione, so InizializzaVariabiliGlobali must have run first; before that the
    ''' path is empty.
    ''' </summary>
    Public Sub _VG_MENU_ModalitaConfigurazione_SET(value As Byte)
        Try
            ' A new handler is created on every call. The instance created by
            ' InizializzaVariabiliGlobali is local to that method and is not reused here.
            Dim xml As New SostitutoHandlerXml(_VG_fileConfigurazione)
            ' This is the same XPath that InizializzaVariabiliGlobali reads.
            xml.SetValue("//MENU_ModalitaConfigurazione/text()", value)
            ' The field is updated only after SetValue returns without error, so a failed write
            ' leaves the old value in memory.
            _VG_MENU_ModalitaConfigurazione = value
        Catch ex As Exception : Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Read from clearFidelityVisible, and the next field from NewFormMultiAzOrdiniInterni. Both
    ''' are camelCase element names that do not follow the field names.
    ''' </summary>
    Public _VG_CLEAR_FIDELITY_VISIBLE As Boolean = False
    Public _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ As Boolean = False
    Public _VG_SCONTRINO_tracciaProdottiAnnullati As Boolean = False
    Public _VG_SCONTRINO_tornaAlSubtotaleInSecondi As Integer = 0
    Public _VG_I20_ripristina_bolla As Boolean = False
    Public _VG_SCONTRINO_ListiniDinamici_ATTIVA As Boolean = False
    ''' <summary>
    ''' Each price-list selector below is a Byte; a value outside 0 to 255 stops the load.
    ''' </summary>
    Public _VG_SCONTRINO_ListiniDinamici_Asporto As Byte = 1
    ''' <summary>
    ''' Each selector from Asporto to M8 defaults to 1. Code sees that value before the load, or
    ''' when a load stops before these keys are reached.
    ''' </summary>
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM1 As Byte = 1
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM2 As Byte = 1
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM3 As Byte = 1
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM4 As Byte = 1
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM5 As Byte = 1
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM6 As Byte = 1
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM7 As Byte = 1
    Public _VG_SCONTRINO_ListiniDinamici_RistoranteM8 As Byte = 1

    Public _VG_SCONTRINO_EvidenziaNumeroComande As Boolean = False
    Public _VG_SCONTRINO_ImpostaPrezzoDaGriglia As Integer = 0 '0 = disabilitato
    Public _VG_SCONTRINO_OperatoreInChiusuraMode As Byte = 0
    Public _VG_SCONTRINO_ListinoPermanente As Boolean = False
    Public _VG_LOGOUT_AUTOMATICO As Integer = 0 '(minuti)
    ''' <summary>
    ''' This is a text flag with default "NO", stored without conversion. Unlike the CBool flags,
    ''' its value never stops the load; the other flags declared with "NO" behave the same way.
    ''' </summary>
    Public _VG_CAMBIO_TURNO_AUTOMATICO As String = "NO"
    Public _VG_SCONTRINO_MsgSuTotaleZero As Boolean = False
    Public _VG_SCONTRINO_AUTOGRILLmode As Boolean = False
    Public _VG_SCONTRINO_InibisciStampaVariantiPreconto As Boolean = False
    Public _VG_SITARTICOLI_SCALAGIACBASI As Boolean = False
    ''' <summary>
    ''' Read from ATG_Gestione. Its letter case differs from the field name, and XPath matching is
    ''' case-sensitive.
    ''' </summary>
    Public _VG_ATG_GESTIONE As Boolean = False
    ''' <summary>
    ''' The port and scan time are Integers loaded with CInt from MIFAREFORMECARDREADER_PORTA and
    ''' MIFAREFORMECARDREADER_TIMESCAN. The port defaults to 0 and the scan time to 500.
    ''' </summary>
    Public _VG_MIFAREFORMECARDREADER_PORTA As Integer = 0
    Public _VG_MIFAREFORMECARDREADER_TIMESCAN As Integer = 500
    Public _VG_STAMPAETICHETTE_CodFornitore As Boolean = False
    Public _VG_STAMPAETICHETTE_Prezzo As Boolean = False
    Public _VG_VISOREMESSAGGI_InibisciTastiera As Boolean = False

    '----------------------------------------------------BEGIN GLORY CASH EVO
    Public _VG_GLORYCashEVO_state As Boolean = False
    ''' <summary>
    ''' Most keys of this block are read back to back later in the load. FastMode, the return and
    ''' cancel flags, the closing flag and TypeDescription are read at separate points, so a failed
    ''' load can leave the block partly updated.
    ''' </summary>
    Public _VG_GLORYCashEVO_WebServiceURL As String = "http://192.168.0.25/axis2/services/BrueBoxService"
    Public _VG_GLORYCashEVO_ApplicationMode As String = "AUTO" 'auto: chiusura di fine giornata in automatico, manual: chiusura manuale
    ''' <summary>
    ''' Loaded with CInt, so text above 2147483647 throws OverflowException and stops the load.
    ''' </summary>
    Public _VG_GLORYCashEVO_TimeoutChangeOperationAsync As Integer = 6000000
    Public _VG_GLORYCashEVO_minimumByteAvailable As Integer = 2
    Public _VG_GLORYCashEVO_TracePath As String = ""
    Public _VG_GLORYCashEVO_TraceCMD As Boolean = False
    Public _VG_GLORYCashEVO_debugMode As Boolean = False
    Public _VG_GLORYCashEVO_PrinterName As String = "PDFCreator"
    Public _VG_GLORYCashEVO_PrinterFontName As String = "Courier New"
    Public _VG_GLORYCashEVO_PrinterFontSize As Integer = 8
    Public _VG_GLORYCashEVO_PrinterFontStyle As Integer = 0
    Public _VG_GLORYCashEVO_PrinterRowMax As Integer = 36
    ''' <summary>
    ''' The header and tail defaults are padded with spaces. The loaded values replace them with the
    ''' text as GetValue returns it.
    ''' </summary>
    Public _VG_GLORYCashEVO_PrinterIntestazione As String = "       INTESTAZIONE        "
    Public _VG_GLORYCashEVO_PrinterCoda As String = "       CODA        "
    Public _VG_GLORYCashEVO_COLLECT_LISTFILE_NAME As String = "CollectList.xml"
    '----------------------------------------------------END GLORY CASH EVO

    Public _VG_SCONTRINO_SodexoMode As Boolean = False
    ''' <summary>
    ''' This field and the three NEW_ORDINI fields that follow are stored as text, even where a name
    ''' suggests a flag, so no content in them can stop the load.
    ''' </summary>
    Public _VG_SCONTRINO_SodexoMode_VenditaImmediata As String = ""
    Public _VG_NEW_ORDINI_Enable_CalcoloReverseAgio As String = ""
    ''' <summary>
    ''' Read from NEW_ORDINI_IE_PivaEmittente, and the next field from
    ''' NEW_ORDINI_I_Ordini_Old_visible. Neither element name matches its field name.
    ''' </summary>
    Public _VG_NEW_ORDINI_IE_PIVA_EMITTENTE As String = ""
    Public _VG_NEW_ORDINI_I_ORDINI_OLD As String = ""
    Public _VG_NEW_ORDINI_Address_Send_New_Product As String = ""
    Public _VG_LIBREG_VARSuScontrinoFiscale As Boolean = False
    ''' <summary>
    ''' CInt accepts negative text, so the default of -1000 and any other negative value from
    ''' EGE_OffsetSelezione load unchanged.
    ''' </summary>
    Public _VG_EGE_OffsetSelezione As Integer = -1000
    Public _VG_SELRILIA_CategoriaAssociata As String = "SELRILIA"
    ''' <summary>
    ''' The ten associated codes from OMB to PCK are read as text in declaration order, and none is
    ''' checked against article data here.
    ''' </summary>
    Public _VG_SELRILIA_OMB_CodiceAssociato As String = ""
    Public _VG_SELRILIA_TEN_CodiceAssociato As String = ""
    Public _VG_SELRILIA_CAB_CodiceAssociato As String = ""
    Public _VG_SELRILIA_PAR_CodiceAssociato As String = ""
    Public _VG_SELRILIA_GAM1_CodiceAssociato As String = ""
    Public _VG_SELRILIA_GAM2_CodiceAssociato As String = ""
    Public _VG_SELRILIA_GAM3_CodiceAssociato As String = ""
    Public _VG_SELRILIA_ACC_CodiceAssociato As String = ""
    Public _VG_SELRILIA_CON_CodiceAssociato As String = ""
    Public _VG_SELRILIA_PCK_CodiceAssociato As String = ""
    Public _VG_SELRILIA_nomeBagno As String = ""
    Public _VG_SELRILIA_comune As String = ""
    Public _VG_SELRILIA_provincia As String = ""
    Public _VG_SELRILIA_bagnino As String = ""
    Public _VG_SELRILIA_telefono As String = ""
    Public _VG_SELRILIA_stampanteRiepilogo As String = ""
    ''' <summary>
    ''' The listener state and interval are read with CBool and CInt right after the summary printer
    ''' text.
    ''' </summary>
    Public _VG_SELRILIA_WEB_Listener_State As Boolean = False
    Public _VG_SELRILIA_WEB_Listener_Interval As Integer = 1200
    Public _VG_SELRILIA_PAR_email As String = "prenotazioni@servizio.example"
    Public _VG_SELRILIA_PAR_password As String = "PASSWORD_PLACEHOLDER"
    Public _VG_SELRILIA_PAR_company_id As String = "1234567890"
    Public _VG_SELRILIA_URL_request_dal_al_GET As String = "www.servizio.example/api/default/playabooking_request/"
    Public _VG_SELRILIA_IDClienteWEBInquiry As String = "1"
    Public _VG_SELRILIA_URL_request_dal_al_POST As String = "www.servizio.example/api/playabooking/request_dal_al/retail"
    Public _VG_SELRILIA_pathFileTEMP As String = "C:\Users\Utente\Desktop\mapStateReq_"
    Public _VG_SELRILIA_URL_request_booking_POST As String = "www.servizio.example/api/playabooking/request_booking/retail"
    Public _VG_SELRILIA_URL_request_payment_POST As String = "www.servizio.example/api/playabooking/request_payment/retail"
    ''' <summary>
    ''' The only Integer among the block's URL and map-caption texts. It is read with CInt from
    ''' SELRILIA_OPZIONI.
    ''' </summary>
    Public _VG_SELRILIA_OPZIONI As Integer = 0
    Public _VG_SELRILIA_MAP1_text As String = "MAPPA 1"
    Public _VG_SELRILIA_MAP2_text As String = "MAPPA 2"
    Public _VG_SELRILIA_MAP3_text As String = "MAPPA 3"
    Public _VG_SELRILIA_MAP4_text As String = "MAPPA 4"
    ''' <summary>
    ''' Read with CBool from SELRILIA_NascondiPulsante, after the four map captions.
    ''' </summary>
    Public _VG_SELRILIA_NascondiPulsante As Boolean = False

    Public _VG_EXCELSIOR_State As Boolean = False
    Public _VG_EXCELSIOR_CategoriaAssociata As String = "EXCELSIOR"
    Public _VG_EXCELSIOR_CA1_Prezzo As Decimal = 1
    Public _VG_EXCELSIOR_CA1_CodiceAssociato As String = ""
    Public _VG_EXCELSIOR_CA2_Prezzo As Decimal = 1
    Public _VG_EXCELSIOR_CA2_CodiceAssociato As String = ""
    Public _VG_EXCELSIOR_CA3_Prezzo As Decimal = 1
    Public _VG_EXCELSIOR_CA3_CodiceAssociato As String = ""
    Public _VG_EXCELSIOR_CA4_Prezzo As Decimal = 1
    Public _VG_EXCELSIOR_CA4_CodiceAssociato As String = ""
    Public _VG_EXCELSIOR_CA5_Prezzo As Decimal = 1
    Public _VG_EXCELSIOR_CA5_CodiceAssociato As String = ""

    Public _VG_LabelSystem_PrinterName As String = ""
    Public _VG_LabelSystem_PrinterFormat As String = ""

    '------------------------------------------------------BEGIN CASHLOGY
    Public _VG_CASHLOGY_state As Boolean = False
    Public _VG_CASHLOGY_serverIP As String = "127.0.0.1"
    ''' <summary>
    ''' The server port and the two second-screen positions are Integers converted with CInt. The
    ''' server address and connector path stay text.
    ''' </summary>
    Public _VG_CASHLOGY_serverPort As Integer = 8092
    Public _VG_CASHLOGY_ConnectorPath As String = "C:\Cashlogy\CashlogyConnector\CashlogyConnector.exe"
    Public _VG_CASHLOGY_FLAG_secondScreenPosX As Integer = 17000
    Public _VG_CASHLOGY_FLAG_secondScreenPosY As Integer = 1500
    Public _VG_CASHLOGY_WARNING_MESSAGES As Boolean = True
    ''' <summary>
    ''' Not read from the configuration; Nothing until assigned at run time.
    ''' </summary>
    Public _VG_CASHLOGY_processo As Process = Nothing
    ''' <summary>
    ''' Read with CBool from CASHLOGY_SocketAlwaysOn. The socket client field below is not created
    ''' by the loader whatever this flag says.
    ''' </summary>
    Public _VG_CASHLOGY_SocketAlwaysOn As Boolean = False
    ''' <summary>
    ''' Not read from the configuration; Nothing until assigned at run time.
    ''' </summary>
    Public _VG_CASHLOGY_SocketTCPClient As Cls_SocketTCPClient = Nothing
    ''' <summary>
    ''' Loaded with CInt from CASHLOGY_SocketTCPClient_TimeOutResponse, with no range check.
    ''' </summary>
    Public _VG_CASHLOGY_SocketTCPClient_TimeOutResponse As Integer = 5
    Public _VG_CASHLOGY_GetTotalInserted As Boolean = True
    '------------------------------------------------------END CASHLOGY
    Public _VG_LINKBUTTON_State As Boolean = False
    ''' <summary>
    ''' The four link texts V1 to V4 are stored as read, in numeric order, after the CBool state
    ''' flag.
    ''' </summary>
    Public _VG_LINKBUTTON_V1 As String = ""
    Public _VG_LINKBUTTON_V2 As String = ""
    Public _VG_LINKBUTTON_V3 As String = ""
    Public _VG_LINKBUTTON_V4 As String = ""
    ''' <summary>
    ''' Loaded with CInt from RISTO_OraNuovoGiorno. There is no range check, so any integer text
    ''' loads.
    ''' </summary>
    Public _VG_RISTO_OraNuovoGiorno As Integer = 6
    Public _VG_LIBREG_ChiusuraFiscaleAuto As Boolean = False
    Public _VG_FIDELITY_LISTINO_State As Boolean = False
    ''' <summary>
    ''' The price list text, default L5, is stored exactly as read from FIDELITY_LISTINO_Value,
    ''' letter case included.
    ''' </summary>
    Public _VG_FIDELITY_LISTINO_Value As String = "L5"
    Public _VG_MONDADORI_STATE As String = "NO"
    Public _VG_MONDADORI_FORNITORE As String = String.Empty
    Public _VG_MONDADORI_MARCA As String = String.Empty
    '--------------------------------------------------------------------------
    '---------------------------------------------------------------BEGIN CALLANIA
    Public _VG_CALLANIA_State As Boolean = False
    ''' <summary>
    ''' The provider name and the database connection text are stored as read. The connection text
    ''' is neither decoded nor prefixed with _VG_mainRoot.
    ''' </summary>
    Public _VG_CALLANIA_NomeProvider As String = ""
    Public _VG_CALLANIA_PelralinDBConnection As String = ""
    ''' <summary>
    ''' The file stores this amount in hundredths and the loader divides by 100, so this 250
    ''' corresponds to 25000 in the file.
    ''' </summary>
    Public _VG_CALLANIA_FidoMassimoCartaVip As Double = 250
    Public _VG_CALLANIA_CodiceArticoloCarta As String = ""
    '---------------------------------------------------------------END CALLANIA
    Public _VG_SCONTRINO_RichiediPasswordPerRapporti As Boolean = False
    Public _VG_FIDELITY_PALESTRA_Attiva As Boolean = False
    Public _VG_LYBRO_Attiva As Boolean = False
    ''' <summary>
    ''' The five item codes are read as plain text in declaration order, right after the CBool
    ''' enable flag of their block.
    ''' </summary>
    Public _VG_LYBRO_CodiceArticoloIva00 As String = ""
    Public _VG_LYBRO_CodiceArticoloIva00Art74 As String = ""
    Public _VG_LYBRO_CodiceArticoloIva04 As String = ""
    Public _VG_LYBRO_CodiceArticoloIva10 As String = ""
    Public _VG_LYBRO_CodiceArticoloIva22 As String = ""
    Public _VG_LOTTI_SCADENZE_Attiva As Boolean = False
    Public _VG_LIBREG_AttesaPercorsoLibero As Integer = 5
    Public _VG_LOGOUT_BloccaUscita As Boolean = False
    Public _VG_BLOCCA_CAMBIO_UMR_ORDINI As String = "NO"
    Public _VG_REGISTRATORI_OLIVETTI_ComandoAlternativoAperturaCassetto As String = ""
    Public _VG_REGISTRATORI_EPSONFPMATE_DisabilitaPulituraCartellaOutput As Boolean = False
    Public _VG_STORICO_INVENTARI As String = "NO"
    Public _VG_STORICO_SPOSTAMENTI As String = "NO"
    Public _VG_ADHOC_EXP_ORDINI As String = "NO"
    ''' <summary>
    ''' The state, folder and delay are loaded as CBool, text and CInt. The folder default ends with
    ''' a separator; the loaded text replaces it as written, with nothing added.
    ''' </summary>
    Public _VG_CASHMATIC_state As Boolean = False
    Public _VG_CASHMATIC_path As String = "C:\Cashmatic\"
    Public _VG_CASHMATIC_delayBeforeRead As Integer = 2 'secondi
    Public _VG_FATTURAZIONE_BUONI_PASTO_FREE As String = "NO"
    Public _VG_TOUCH_CREA_ANA_PRODOTTI As String = "NO"
    ''' <summary>
    ''' Loaded with CInt, so the XML value must fit in an Int32. The default is one million.
    ''' </summary>
    Public _VG_NEW_ORDINI_TOPN_RICERCA As Integer = 1000000
    ''' <summary>
    ''' Created once when the module's fields are initialized. The loader never touches it, so
    ''' reloading the settings keeps the same font instance.
    ''' </summary>
    Public _VG_FONT_ROW_RICERCA_NEW_ORDINI As New Drawing.Font("Tahoma", 10) 'righe evidenziate nelle ricerche articoli (A207 usa lo stesso carattere)
    Public _VG_GLORYCash_FldDb As String = String.Empty
    Public _VG_PROMOZIONI_State As Boolean = False
    Public _VG_TASTO_OMAGGIO_State As Boolean = False
    Public _VG_SIT_ARTICOLI_EVIDENZIA_LIVELLO As String = String.Empty
    ''' <summary>
    ''' Loaded with CInt from PROMOZIONI_Mode. Values other than 0 and 1 load without any check.
    ''' </summary>
    Public _VG_PROMOZIONI_Mode As Integer = 0 '0 normale(barcode), 1 personalizzata
    Public _VG_CALCOLO_AUT_PREZZO_COMPOSTI As String = "NO"
    Public _VG_TRACCIA_INGRESSI_OPERATORI As String = "NO"
    Public _VG_EXP_CORRISPETTIVI As String = "NO"
    Public _VG_EDIT_ATTESTATI As String = "NO"
    Public _VG_MISTERUP_state As Boolean = False
    ''' <summary>
    ''' The port is kept as text, matching its String declaration. The state flag before it is
    ''' converted with CBool.
    ''' </summary>
    Public _VG_MISTERUP_port As String = String.Empty
    '-------------------------------CASHKEEPER
    Public _VG_CashKeeper_Enable As Boolean = False 'abilitazione classe
    Public _VG_CashKeeper_TracePath As String = "C:\Users\Utente\Desktop\CashKeeperTrace.txt" 'path del file della trace messaggi
    Public _VG_CashKeeper_HostIP As String = "" 'ip address macchina
    ''' <summary>
    ''' The front-office port, back-office port and seed are converted with CInt. All are read
    ''' before the instance is created, so a bad value means the object is not created.
    ''' </summary>
    Public _VG_CashKeeper_HostPort As Integer = 8001 'porta FrontOffice
    Public _VG_CashKeeper_BackOfficePort As Integer = 8002 'porta BackOffice
    Public _VG_CashKeeper_SecuritySeed As Integer = 100001 'Seed: 2 characters, '00' - '99' r: Random number: 0 - 65535
    Public _VG_CashKeeper_ConnectionTypeBackOffice As Boolean = False 'FALSE per FrontOffice, TRUE per BackOffice
    Public _VG_CashKeeper_CountryCode As String = "EUR" 'EUR
    ''' <summary>
    ''' Created by InizializzaVariabiliGlobali only when _VG_CashKeeper_Enable is True. Because it
    ''' is WithEvents, assigning a new instance moves event handling to it.
    ''' </summary>
    Public WithEvents _ClassCashKeeper As CKeeperLibV2.CKeeper = Nothing
    '-------------------------------CASHGUARD
    Public _VG_CashGuard_Enable As Boolean = False 'abilitazione classe
    Public _VG_CashGuard_TracePath As String = "C:\Users\Utente\Desktop\CashGuardTrace.txt" 'path del file della trace messaggi
    ''' <summary>
    ''' The serial port, IP address and IP port are all text. Only the connection type is converted,
    ''' with CInt.
    ''' </summary>
    Public _VG_CashGuard_ComPort As String = "COM2" 'porta seriale
    Public _VG_CashGuard_IpAddress As String = ""
    Public _VG_CashGuard_IpPort As String = ""
    Public _VG_CashGuard_ConnectionType As Integer = 0 '0 seriale , 1 tcp-ip
    ''' <summary>
    ''' Never created by this module, and none of the _ClassCashGuard_ fields below are read from
    ''' the configuration.
    ''' </summary>
    Public WithEvents _ClassCashGuard As cgactivexapi.clsCashGuard = Nothing
    ''' <summary>
    ''' The loader reads none of these state fields. They keep their declared values until other
    ''' code changes them.
    ''' </summary>
    Public _ClassCashGuard_IDEvento As Short = 0
    Public _ClassCashGuard_Instanziato As Boolean = False
    Public _ClassCashGuard_Loggato As Boolean = False
    Public _ClassCashGuard_Connesso As Boolean = False
    ''' <summary>
    ''' The Boolean literal converts to the text "False", so this field starts non-empty.
    ''' </summary>
    Public _ClassCashGuard_LoggatoCodice As String = False
    Public _ClassCashGuard_IDtransazione As Short = 1
    '-------------------------------VNEAutomaticCash
    Public _VG_VNEAutomaticCash_Enable As Boolean = False
    Public _VG_VNEAutomaticCash_URL As String = "http://192.168.1.159/selfcashapi" 'portPorta selfCashApi
    ''' <summary>
    ''' The timeout and polling interval are Integers loaded with CInt. The note count of this block
    ''' is read from VNEAutomaticCash_NoteNumber at a separate point, much later in the load.
    ''' </summary>
    Public _VG_VNEAutomaticCash_Timeout As Integer = 10000
    Public _VG_VNEAutomaticCash_PollingInterval As Integer = 2500
    Public _VG_VNEAutomaticCash_ViewDebug As Boolean = True
    '------------------------------------------------------------------------------
    Public _VG_MULTIAZ_MANUALEXP_ORDINI As String = "NO"
    Public _VG_SCONTRINO_ImpostaRiordinoDaGriglia As Boolean = False
    Public _VG_SCONTRINO_chiusureFiscaliCentralizzate As Boolean = False
    Public _VG_REGISTRATORI_CUSTOM_AdjustFlusso As Integer = 0
    ''' <summary>
    ''' Read from SCONTRINO_ViewOnlyI2zeroForEdiOnGrid, whose name does not follow the field name.
    ''' It is stored as text.
    ''' </summary>
    Public _VG_SCONTRINO_VIEWONLYI2ZERO_ON_GRID_RICERCA As String = "NO"
    Public _VG_descrizioneOrdineSuScontrino As Boolean = False
    Public _VG_REGISTRATORI_intestazionePersonalizzataSNF As Boolean = False
    Public _VG_REGISTRATORI_consentiPiùMisFis As Boolean = False
    ''' <summary>
    ''' Both RCH flags default to True and are read with CBool right after the
    ''' REGISTRATORI_consentiPiùMisFis key.
    ''' </summary>
    Public _VG_REGISTRATORI_RCH_MULTISERVIZIO_CMDNumerazioneFatture As Boolean = True
    Public _VG_REGISTRATORI_RCH_MULTISERVIZIO_StampaNumeroFattura As Boolean = True
    Public _VG_SCONTRINO_StampaResiduoBP As Boolean = True
    Public _VG_RISTO_RichiestaNumeroCoperti As Boolean = True
    Public _VG_RISTO_Comande_ColoriInvertiti As Boolean = False
    Public _VG_RISTO_RichiestaQuantitaImmediata As Boolean = False
    '----------------------------------------------------------------------------------
    Public _VG_RISTO_VisualizzaPannelloProssimaUscita As Boolean = False
    Public _VG_REPORT_MULTIAZ_LIGHT As String = "NO"
    Public _VG_CAUSALI_ON_DEMAND As String = "NO"
    Public _VG_GENERA_EAN_AUTO_ENABLED As String = "NO"
    ''' <summary>
    ''' Default 8. Read with CInt from GENERA_EAN_AUTO_LENGHT, spelled as in the field name.
    ''' </summary>
    Public _VG_GENERA_EAN_AUTO_LENGHT As Integer = 8
    Public _VG_GESTIONE_CASSETTO_GIORNALIERO As Boolean = False
    Public _VG_SCONTRINO_CodiceCategoriaProtetta As String = ""
    Public _VG_MULTIAZ_ORDINIINTERNI_EVADI_ALL_ROWS As String = "NO"
    Public _VG_TOUCHTABACCHI_Attivo As Boolean = False
    Public _VG_GMVENDING_DEVICE_IP As String = "192.168.1.191"
    Public _VG_GMVENDING_DEVICE_IP_2 As String = ""
    ''' <summary>
    ''' Loaded with CInt from GMVENDING_DEVICE_DELAY_ms, with no range check.
    ''' </summary>
    Public _VG_GMVENDING_DEVICE_DELAY_ms As Integer = 500
    Public _VG_GMVENDING_DEVICE_EnableDebug As Boolean = False
    Public _VG_MULTIAZ_GIAC_IN_DATA As String = "NO"
    Public _VG_GLORYCashEVO_FastMode As Boolean = False
    Public _VG_SCONTRINO_RESTTICKET_Attiva As Boolean = False
    Public _VG_SCONTRINO_RESTTICKET_CodiceArticolo As String = ""
    '------------------------------------------------------------------------------------------------------
    Public _VG_SMARTEDI_DWL_listaDettagliata As String = "NO"
    Public _VG_REGISTRATORI_EPSONFPMATE_AbilitaJavaPOS As Boolean = False
    Public _VG_REGISTRATORI_XONXOFF_streamToFile_State As Boolean = False
    Public _VG_REGISTRATORI_XONXOFF_streamToFile_Path As String = "C:\"
    Public _VG_REGISTRATORI_MICRELEC_fileName As String = "Scontrino.txt"
    Public _VG_FT_DIFFERITA_raggruppaCorpo As String = "NO"
    ''' <summary>
    ''' The four stream paths are read at two points. Path is read with the state flag and the file
    ''' name; Path2 to Path4 are read after FT_DIFFERITA_raggruppaCorpo.
    ''' </summary>
    Public _VG_REGISTRATORI_XONXOFF_streamToFile_Path2 As String = "C:\"
    Public _VG_REGISTRATORI_XONXOFF_streamToFile_Path3 As String = "C:\"
    Public _VG_REGISTRATORI_XONXOFF_streamToFile_Path4 As String = "C:\"
    Public _VG_ARTICOLI_ALTRO_Attiva As Boolean = False
    ''' <summary>
    ''' This flag and the two texts after it come from mixed-case elements such as
    ''' SITARTICOLI_import_from_file_enabled. XPath matching is case-sensitive, so the XML must use
    ''' that spelling.
    ''' </summary>
    Public _VG_SITARTICOLI_IMPORT_FROM_FILE_ENABLED As Boolean = False
    Public _VG_SITARTICOLI_IMPORT_FROM_FILE_TYPE_SEPARATOR As String = String.Empty
    Public _VG_SITARTICOLI_IMPORT_FROM_FILE_PATH As String = String.Empty
    ''' <summary>
    ''' Read with CBool from CHIUSURE_FISCALI_send_mail, whose ending differs in case from the field
    ''' name.
    ''' </summary>
    Public _VG_CHIUSURE_FISCALI_SEND_MAIL As Boolean = False
    Public _VG_REGISTRATORI_EPSONFPMATE_XbeforeZ As Boolean = False
    Public _VG_SCONTRINO_APRI_CASSETTO_REG As Boolean = True
    Public _VG_SCONTRINO_NASCONDI_USCITA As Boolean = False
    Public _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA As Boolean = False
    '------------------------------------------------------------------------------------------------------
    'touch custom font sizes - START
    Public _VG_TOUCH_FONT01_NAME As String = "Arial"
    ''' <summary>
    ''' The string literals on these size fields convert to Integer at initialization. The loader
    ''' then replaces them with CInt of the configuration text.
    ''' </summary>
    Public _VG_TOUCH_FONT01_SIZE As Integer = "14"
    Public _VG_TOUCH_FONT02_NAME As String = "Times New Roman"
    Public _VG_TOUCH_FONT02_SIZE As Integer = "30"
    Public _VG_TOUCH_FONT03_NAME As String = "Comic Sans MS"
    Public _VG_TOUCH_FONT03_SIZE As Integer = "40"
    'touch custom font sizes - END
    Public _VG_RISTO_SpostaTavoloSPLIT As Boolean = False
    Public _VG_SCONTRINO_UsaOperatoreIniziale As Boolean = False
    Public _VG_SCONTRINO_ArticoloPastoUnico As String = ""
    Public _VG_ANAGRAFICA_CONTROLLO_PRZACQ As Boolean = False
    Public _VG_NEW_ORDINI_INVIO_MAIL As Boolean = False
    Public _VG_MULTIAZ_GEN_DATI As Boolean = False
    Public _VG_MULTIAZ_GEN_DATI_CODFORNITORE As String = String.Empty
    Public _VG_MULTIAZ_GEN_DATI_PREFIXCODE As String = String.Empty
    Public _VG_ZALVONOR_MODE_Enable As Boolean = False
    ''' <summary>
    ''' Read much later than the mode flag above, right after FT_DIFFERITA_FAST, so a load that
    ''' stops between the two can update one flag and not the other.
    ''' </summary>
    Public _VG_ZALVONOR_MODE_Export_Sell_Enable As Boolean = False
    Public _VG_SCONTRINO_ImpostaDescrizioneDaGriglia As Boolean = False
    Public _VG_SCONTRINO_MsgProdRimossoSuComanda As String = ""
    Public _VG_CHIUSURE_Custom_Enable As Boolean = False
    Public _VG_DOCUMENTI_GRUPPO_ESCLUSO As String = String.Empty
    Public _VG_SCONTRINO_NumGestionaleEnabled As Boolean = False
    Public _VG_DOCUMENTISTICA_ProdottiNONEsentiSuAttestatiEnabled As Boolean = False
    ''' <summary>
    ''' The map expansion and text border type are both loaded with CInt, one right after the other,
    ''' with no range check.
    ''' </summary>
    Public _VG_RISTO_EspandiMappa As Integer = 0
    Public _VG_TOUCH_tipoBordoTesto As Integer = 2
    Public _VG_STORICO_SPOSTAMENTI_TIPOOGGETTO As String = String.Empty
    Public _VG_STORICO_SPOSTAMENTI_OGGETTOPARTENZA As String = String.Empty
    Public _VG_VNEAutomaticCash_NoteNumber As Integer = 2
    Public _VG_SCONTRINO_ImpostaRestoObbligatorio As Boolean = False
    Public _VG_REGISTRATORI_OLIVETTI_InibisciCMDPagamentoContantiSeZero As Boolean = False
    Public _VG_SCONTRINO_CompensazioneScontoCliente5C As Boolean = False
    Public _VG_REGISTRATORI_DITRON_NuovaGestioneBP As Boolean = False
    Public _VG_REGISTRATORI_VisualizzaTotaleComplessivo As Boolean = True
    ''' <summary>
    ''' Read from Leggi_BC_Bilance, and the rounding flag from Leggi_BC_Bilance_Arrotonda. Neither
    ''' element follows its field name.
    ''' </summary>
    Public _VG_leggi_bilance As Boolean = False
    Public _VG_leggi_bilance_arrotonda As Boolean = False
    Public _VG_Leggi_BC_Bilance_ModeQTA As Boolean = False
    ''' <summary>
    ''' The decimal count is loaded with CInt and not range-checked. It defaults to 2.
    ''' </summary>
    Public _VG_Leggi_BC_Bilance_ModeQTA_Decimali As Integer = 2
    Public _VG_Leggi_BC_Bilance_ModePRZ_QTA1 As Boolean = False
    Public _VG_EXPORT_ARTICOLI_BILANCIA_State As Boolean = False
    ''' <summary>
    ''' The export and batch file paths are replaced by the raw XML text. The defaults apply only
    ''' before the load.
    ''' </summary>
    Public _VG_EXPORT_ARTICOLI_BILANCIA_ExportPath As String = "C:\Winshop\4PLU-SEQ.DAT"
    Public _VG_EXPORT_ARTICOLI_BILANCIA_BatPath As String = "C:\Winshop\INVIO.BAT"
    Public _VG_CASSETTO_OPERATORE_Enabled As Boolean = False
    ''' <summary>
    ''' Created once with the module's fields; reloading the settings does not replace it.
    ''' </summary>
    Public _VG_CASSETTO_OPERATORE As New CassettoOperatore
    ''' <summary>
    ''' The two CASSETTO_OPERATORE flags are read with CBool right after the enable flag, in
    ''' declaration order.
    ''' </summary>
    Public _VG_CASSETTO_OPERATORE_ConteggioObbligatorio As Boolean = False
    Public _VG_CASSETTO_OPERATORE_ChiusuraPosticipata As Boolean = False
    Public _VG_SCONTRINO_NascondiCorpoProspetto As Boolean = False
    ''' <summary>
    ''' Loaded with CInt from ShopRelax_Mode, with no check against a list of modes.
    ''' </summary>
    Public _VG_ShopRelax_Mode As Integer = 0
    Public _VG_PREFX_0000000_FIDELITY_Attiva As Boolean = False
    Public _VG_RISTO_Comande_ColoriInvertiti_TITOLO As Boolean = True
    Public _VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto As Boolean = False
    ''' <summary>
    ''' Defaults to 2. Read with CInt right after the closing-permission flag.
    ''' </summary>
    Public _VG_SCONTRINO_UsaOperatoreInizialeMode As Integer = 2
    ''' <summary>
    ''' The literal 0 converts to False.
    ''' </summary>
    Public _VG_RISTO_VisualizzaOperatoreDorbeno As Boolean = 0
    Public _VG_REGISTRATORI_customItalRetailCompatibility As Boolean = False
    Public _VG_GLORYCashEVO_ConsentiResi As Boolean = False
    Public _VG_GLORYCashEVO_InibisciAnnullaSuErogazione As Boolean = False
    ''' <summary>
    ''' IP 3 and 4 are read well after IP and IP 2, and each of the four has a remote counterpart
    ''' read near the end of the load.
    ''' </summary>
    Public _VG_GMVENDING_DEVICE_IP_3 As String = ""
    Public _VG_GMVENDING_DEVICE_IP_4 As String = ""
    Public _VG_NEW_ORDINI_ABILITA_VENDITA As Boolean = False
    Public _VG_GLORYCashEVO_InibisciAnnullaSempre As Boolean = False
    Public _VG_GLORYCashEVO_InibisciChiusuraConInvio As Boolean = False
    ''' <summary>
    ''' Text stored as read from KICKSTART_MODE; no content stops the load.
    ''' </summary>
    Public _VG_KICKSTART_MODE As String = ""
    Public _VG_RISTO_Comande_StampaSempreSuTutte As Boolean = False
    Public _VG_RISTO_Comande_RistampaSempreCoperto As Boolean = False
    Public _VG_DOCUMENTI_Segue_numerazione_AnnoImpostato As Boolean = False
    Public _VG_EDICOLA_Reset_Ean_Enabled As Boolean = False
    Public _VG_EDICOLA_Reset_Ean_N_mesi As Integer = 0
    Public _VG_SatisPay_CodPagamento As String = ""
    Public _VG_RISTO_Comande_StampaSempreSuPortaStampante As String = ""
    Public _VG_SCONTRINO_ModificaSegnoSuVenditaLibera As Boolean = False
    ''' <summary>
    ''' Byte read with CByte from SMARTEDI_ENABLED_TYPE, so values outside 0 to 255 stop the load.
    ''' </summary>
    Public _VG_SMARTEDI_ENABLED_TYPE As Byte = 0
    Public _VG_RISTO_Textures As Boolean = True
    Public _VG_SCONTRINO_ComandaPersonalizzata As Integer = 0
    ''' <summary>
    ''' The bearer text is stored as read, with no decoding. The production and staging addresses
    ''' are both loaded whatever the value of the Production flag.
    ''' </summary>
    Public _VG_SatisPay_SecurityBearer As String = ""
    Public _VG_SatisPay_Production As Boolean = False
    Public _VG_SatisPay_Url As String = "https://authservices.satispay.com/"
    Public _VG_SatisPay_UrlStaging As String = "https://staging.authservices.satispay.com/"
    Public _VG_REGISTRATORI_KUBEF_40114010 As Boolean = False
    Public _VG_SelfPay_Enable As Boolean = False
    Public _VG_SCONTRINO_StampaMessaggioContoEliminato As Boolean = True
    ''' <summary>
    ''' Stored as text, so leading zeros in the XML value survive; the loaded code is used exactly
    ''' as written.
    ''' </summary>
    Public _VG_SCONTRINO_codicePagamentoContanti As String = "1001"
    Public _VG_SCONTRINO_StampaProspettoSuReport As Boolean = False
    ''' <summary>
    ''' The extension text defaults to Out and is stored as read, letter case included.
    ''' </summary>
    Public _VG_REGISTRATORI_EPSONFPMATE_EstensioneFileOutput As String = "Out"
    Public _VG_VeriFone_State As Boolean = False
    ''' <summary>
    ''' The payment code is text read right after the CBool state flag.
    ''' </summary>
    Public _VG_VeriFone_CodPagamento As String = "1UR99A0114"
    Public _VG_VeriFone_ConnessioneSeriale As Boolean = False
    Public _VG_VeriFone_ConnessioneSeriale_Porta As String = "COM2"
    Public _VG_VeriFone_ConnessioneSeriale_OtherPars As String = "09600N81" '9600bps,N=NoParity,8data,1stopbit
    Public _VG_VeriFone_ConnessioneEthernet_IP As String = "192.168.1.150"
    ''' <summary>
    ''' The Ethernet port, timeout and Ticket2Ecr are the block's Integer values, converted with
    ''' CInt. The serial port and its parameters remain text.
    ''' </summary>
    Public _VG_VeriFone_ConnessioneEthernet_Porta As Integer = 1010
    Public _VG_VeriFone_SecondiTimeout As Integer = 120
    ''' <summary>
    ''' Stored as text, which keeps leading zeros such as those in the default.
    ''' </summary>
    Public _VG_VeriFone_TerminalId As String = "00000000"
    Public _VG_VeriFone_Ticket2Ecr As Integer = 1
    Public _VG_ModalityPagamenti_NoAdE_Enabled As Boolean = True
    Public _VG_TASTO_DUPLICASCONTRINO_State As Byte = 0 'inabilitato=0
    Public _VG_REGISTRATORI_OLIVETTI_ComandoAggiuntivoSuFiscalClose As String = ""
    Public _VG_WEBUPDATE_Enabled As Boolean = False
    '------------------------------------------------------------------------------
    Public _VG_CashDro_Enabled As Boolean = False 'abilitazione
    Public _VG_CashDro_IpAddress As String = "192.168.1.90" 'ip address macchina
    Public _VG_CashDro_TracePath As String = "C:\CashDroTrace.txt" 'path del file della trace messaggi
    ''' <summary>
    ''' The address, trace path, user and password are all text, read in declaration order after the
    ''' CBool enable flag.
    ''' </summary>
    Public _VG_CashDro_UID As String = "" 'username collegamento
    Public _VG_CashDro_PWD As String = "" 'password collegamento
    '-----------------------------------------------------------------------------
    Public _VG_ShopRelax_imponiPortaStampanteDesc As String = ""
    ''' <summary>
    ''' Byte read with CByte from SCONTRINO_ModalitaTastierinoQta. Its default of 0 holds until the
    ''' load.
    ''' </summary>
    Public _VG_SCONTRINO_ModalitaTastierinoQta As Byte = 0 'disabilitato
    Public _VG_SELRILIA_ACCONTO_SALDO_SU_FATTURA As Boolean = False
    ''' <summary>
    ''' This field and the skip flag after it are read late in the load, right after
    ''' SCONTRINO_ModalitaTastierinoQta, not with the rest of their block.
    ''' </summary>
    Public _VG_SafePay_millisecondiPollingEmissione As Integer = 500
    Public _VG_SafePay_skipControlloEmissione As Boolean = True
    ''' <summary>
    ''' The four remote addresses are read one at a time near the end of the load, in the order 1,
    ''' 2, 3, 4, all as text.
    ''' </summary>
    Public _VG_GMVENDING_DEVICE_IP_REMOTE As String = "192.168.1.191"
    Public _VG_GMVENDING_DEVICE_IP_2_REMOTE As String = ""
    Public _VG_GMVENDING_DEVICE_IP_3_REMOTE As String = ""
    Public _VG_GMVENDING_DEVICE_IP_4_REMOTE As String = ""
    ''' <summary>
    ''' Not read from the configuration; Nothing until assigned.
    ''' </summary>
    Public _VG_VENDING_MACHINES_LISTA As listsOFVendingMachine = Nothing
    Public _VG_MULTIAZ_GEST_DOC_PERIFERICI As Boolean = False
    Public _VG_FT_DIFFERITA_FAST As Boolean = False
    Public _VG_REGISTRATORI_FatturaCortesiaDupliceCopia As Boolean = False
    Public _VG_REGISTRATORI_RT_Mode As Boolean = True
    Public _VG_GLORYCashEVO_TypeDescription As String = ""
    ''' <summary>
    ''' Both aligners are Integers loaded with CInt. Their defaults are 30 and 14.
    ''' </summary>
    Public _VG_REGISTRATORI_allineatoreSecondarioStampaFatturaLarga As Integer = 30
    Public _VG_REGISTRATORI_allineatoreSecondarioStampaFatturaStretta As Integer = 14
    Public _VG_REGISTRATORI_DITRON_disabilitaRidimensionamento30 As Boolean = False
    Public _VG_REGISTRATORI_OLIVETTI_disabilitaComandoTaglierina115 As Boolean = False
    Public _VG_MAIL_SOLLECITI_enabled As Boolean = False
    Public _VG_MAIL_SOLLECITI_Oggetto As String = String.Empty
    Public _VG_MAIL_SOLLECITI_Body As String = String.Empty
    Public _VG_MAIL_SOLLECITI_pwd As String = String.Empty
    Public _VG_MAIL_SOLLECITI_usr As String = String.Empty
    Public _VG_MAIL_SOLLECITI_smtp As String = String.Empty
    ''' <summary>
    ''' The mail port, like the user, password and server, is stored as text. No conversion applies
    ''' to any field of this group except the enable flag.
    ''' </summary>
    Public _VG_MAIL_SOLLECITI_port As String = String.Empty
    Public _VG_MAIL_SOLLECITI_Spett As String = String.Empty
    Public _VG_GESTIONE_PAGATO_DOC_enabled As Boolean = False
    Public _VG_REGISTRATORI_CustomDll_DebugPath As String = ""
    Public _VG_LSRV_TemporarySlave As Boolean = False
    ''' <summary>
    ''' Loaded with CInt from Documenti_SMALL_Type, which is the last key the load reads.
    ''' </summary>
    Public _VG_Documenti_SMALL_Type As Integer = 0 '0-NO 1-RIEPILOGO 2-DETTAGLIATO
    '--------------
    Public _VG_ADE_dictOfRegex As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Declared without New or an initializer, so the list is Nothing until other code assigns one.
    ''' </summary>
    Public _VG_Esercenti_LISTA As List(Of Esercente)
    Public _VG_ADE_stop As Boolean = False
    Public _VG_ADE_serviceEnabled As Boolean = False
    ''' <summary>
    ''' Declared as Byte, the same underlying type as enumServiceTypeADE. The enum's members cover 1
    ''' and 2 but not the default 0.
    ''' </summary>
    Public _VG_ADE_serviceType As Byte = 0 '0=predefinito,1=ACG,2=MGA
    ''' <summary>
    ''' Values of _VG_ADE_serviceType other than 0 (no service): 1 sends through PEC, 2 through
    ''' hosting (see A216_Ade_Impostazioni).
    ''' </summary>
    Public Enum enumServiceTypeADE As Byte
        Service_Exe = 1
        Service_Hosting = 2
    End Enum
    Public _VG_ADE_forzaControlloPIVA As Boolean = False
    Public _VG_ADE_ggResponseSdIPrivati As Integer = 0
    Public _VG_ADE_ggResponseSdIPA As Integer = 0 '0=disabilitato
    ''' <summary>
    ''' Both generation flags default to True and are never reloaded by InizializzaVariabiliGlobali.
    ''' </summary>
    Public _VG_ADE_generaFisicamenteFileXML As Boolean = True 'TRUE=fattura elettronica, FALSE=Cortesia
    Public _VG_ADE_generaFisicamenteFilePDF As Boolean = True 'TRUE=fattura elettronica, FALSE=Cortesia
    Public _VG_ADE_generaXMLIndentato As Boolean = False
    Public _VG_ADE_xsiFileXMLEnabled As Boolean = False
    Public _VG_ADE_xsiprefixSchemaFileXML As String = String.Empty
    Public _VG_ADE_xsiUriSchemaFileXML As String = String.Empty
    Public _VG_ADE_dsFileXMLEnabled As Boolean = False 'da 1.2.06
    Public _VG_ADE_dsprefixSchemaFileXML As String = String.Empty 'da 1.2.06
    Public _VG_ADE_dsUriSchemaFileXML As String = String.Empty 'da 1.2.06
    Public _VG_ADE_servicePostazioneEnabled As Boolean = False 'da 1.2.06
    Public _VG_ADE_linkHosting As String = String.Empty 'da 1.2.06
    Public _VG_ADE_ForzaPagamento As Boolean = True '0=mostra elenco mods.pagamento,1=forza cmd x documenti e popola datigestionali il pagamento
    Public _VG_ADE_dictOfSpecialXmlChrs As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Starts empty, and the loader does not set it.
    ''' </summary>
    Public _VG_ADE_NumDocAttuale As String = String.Empty 'inizializaza la numerazione da inserire nella tesdoc
    Public _VG_ADE_CodProdottoEnabled As Boolean = False
    Public _VG_ADE_CodProdottoOnDescrizioneEnabled As Boolean = False
    Public _VG_ADE_CodiceTipoCodProdottoOnXml As String = String.Empty
    '--------------
    Public _VG_IXVEREN_DEVICE_IP As String = "192.168.49.1"
    Public _VG_IXVEREN_DEVICE_PORT As String = "9000"
    Public _VG_IXVEREN_DEVICE_IP_REMOTE As String = ""
    ''' <summary>
    ''' The timeout is the only Integer of this device block; the reprogram flag after it is read
    ''' with CBool.
    ''' </summary>
    Public _VG_IXVEREN_DEVICE_TIMEOUT_sec As Integer = 30
    Public _VG_IXVEREN_DEVICE_Riprogramma As Boolean = False

    ''' <summary>
    ''' Loads every setting from the XML file at pathFileConfigurazione into the module fields, in
    ''' the fixed order below. _VG_mainRoot must be set before the call, because three paths are
    ''' built on it. Most element names are the field name without _VG_, but several differ
    ''' (INVIO_COMANDE_Automatico, ORDINI_blocca_umr, Leggi_BC_Bilance,
    ''' CALCOLO_AUT_PREZZOACQ_COMPOSTI, and _VG_REPORT_MULTIAZ_LIGHT, which keeps the prefix).
    ''' Search the file by the XPath, not by the field name. A "//" path matches an element of that
    ''' name at any depth in the file. Calling the method again reloads every field.
    ''' </summary>
    Public Sub InizializzaVariabiliGlobali(ByVal pathFileConfigurazione As String)
        ' Nothing resets _VG_inizializzazioneAvvenuta before the reads begin. After one successful
        ' load, a later failed reload leaves it True while some fields already hold new values.
        Try
            ' Stored before parsing, so _VG_MENU_ModalitaConfigurazione_SET targets this same file
            ' even if the load below fails.
            _VG_fileConfigurazione = pathFileConfigurazione

            ' carica variabili xml
            Dim xml As New SostitutoHandlerXml(pathFileConfigurazione)

            ' Everything from here to End With works as one unit. The first key that fails to read
            ' or convert stops the load. Fields read before it keep their new values, fields after
            ' it keep what they held, and _VG_inizializzazioneAvvenuta stays False. Exceptions
            ' from the SostitutoHandlerXml constructor above are not caught here: they reach the
            ' outer Catch and are rethrown without the key name.
            Try
                '-IMPOSTAZIONI-BASE----------------------------------------------------------

                With xml
                    ' Plain string concatenation with _VG_mainRoot; no separator is added. If
                    ' _VG_mainRoot is still empty, the result is just the XML value. The same
                    ' applies to the image and language roots.
                    _VG_errRoot = _VG_mainRoot & .GetValue("//errRoot/text()") '\ERRORI
                    ' CInt parses with the current culture's number format and rounds fractional
                    ' text to the nearest integer, halves going to even, instead of rejecting it.
                    ' Empty or non-numeric text throws and stops the load. This applies to every
                    ' CInt read below.
                    _VG_errMode = CInt(.GetValue("//errMode/text()"))
                    ' If this CInt fails, the Catch message shows attivazione/serialeMode.
                    ' "//attivazione/serialeMode/text()" has 32 characters, and Mid from position
                    ' 3 for 23 characters keeps that nested name.
                    _VG_serialeMode = CInt(.GetValue("//attivazione/serialeMode/text()"))
                    _VG_imageRoot = _VG_mainRoot & .GetValue("//imageRoot/text()") 'IMG\
                    ' Read before linguaRoot and stored as raw text. Nothing here checks that the
                    ' text names an existing language.
                    _VG_lingua = .GetValue("//lingua/text()")
                    ' This assignment and the one to _VG_lingua are the values in place when
                    ' Localizzazione.CaricoDizionarioLocalizzazione runs next.
                    _VG_linguaRoot = _VG_mainRoot & .GetValue("//linguaRoot/text()") 'LINGUA\
                    ' Called after _VG_lingua and _VG_linguaRoot have been assigned. If it throws,
                    ' the load stops and the error message names the last key queried.
                    Localizzazione.CaricoDizionarioLocalizzazione()

                    ' CBool on text accepts "True" or "False" in any letter case, or a number (0
                    ' gives False, any other number True). Empty text or any other word throws and
                    ' stops the load. This applies to every CBool read below.
                    _VG_GENERAL_SingleInstanceControl = CBool(.GetValue("//GENERAL_SingleInstanceControl/text()"))
                    _VG_GENERAL_BarcodeOnFiscal = CBool(.GetValue("//GENERAL_BarcodeOnFiscal/text()"))
                    _VG_GENERAL_FatturaSuEPSON_TM_P60 = CBool(.GetValue("//GENERAL_FatturaSuEPSON_TM_P60/text()"))

                    ' CDec parses with the current culture's decimal separator, so decimal values
                    ' in the file must use the separator of the machine's regional settings. Empty
                    ' or non-numeric text throws and stops the load.
                    _VG_SCALING_titoloHeight = CDec(.GetValue("//SCALING_titoloHeight/text()")) 'titoli delle taskbar e pannelli nella call form
                    _VG_SCALING_bordoWidth = CDec(.GetValue("//SCALING_bordoWidth/text()"))
                    _VG_SCALING_bordoHeight = CDec(.GetValue("//SCALING_bordoHeight/text()"))
                    _VG_SCALING_titoloHeightFTW = CDec(.GetValue("//SCALING_titoloHeightFTW/text()"))
                    _VG_SCALING_bordoWidthFTW = CDec(.GetValue("//SCALING_bordoWidthFTW/text()"))
                    _VG_SCALING_bordoHeightFTW = CDec(.GetValue("//SCALING_bordoHeightFTW/text()"))
                    ' CDec accepts a negative or fractional offset, so both directions load.
                    _VG_SCALING_offsetFonts = CDec(.GetValue("//SCALING_offsetFonts/text()"))
                    ' The only Boolean among the SCALING keys, read after the six Decimal sizes.
                    _VG_SCALING_antisbordo = CBool(.GetValue("//SCALING_antisbordo/text()"))

                    _VG_ASPETTO_coloriSistema = CBool(.GetValue("//ASPETTO_coloriSistema/text()"))
                    _VG_ASPETTO_effettoVetro = CBool(.GetValue("//ASPETTO_effettoVetro/text()"))
                    _VG_PRECISIONEPREZZI_Attivo = CBool(.GetValue("//PRECISIONEPREZZI_Attivo/text()"))

                    '------------------------------------------------------------------------------
                    _VG_NEUROTEC_stato = CBool(.GetValue("//neurotecAttivo/text()"))
                    ' Unlike errRoot, imageRoot and linguaRoot, these two paths are not prefixed
                    ' with _VG_mainRoot, so relative text stays relative.
                    _VG_NEUROTEC_DBPath = .GetValue("//neurotecDBPath/text()")
                    _VG_NEUROTEC_DBFile = .GetValue("//neurotecDBFile/text()")
                    '----------------------------------------BEGIN SafePay
                    '------------------------------------------------------------------------------
                    _VG_SafePay_state = CBool(.GetValue("//SafePay_state/text()"))
                    _VG_SafePay_pro = .GetValue("//SafePay_pro/text()")
                    _VG_SafePay_cha = .GetValue("//SafePay_cha/text()")
                    ' The address stays text, so a value such as 01 keeps its leading zero.
                    _VG_SafePay_addr = .GetValue("//SafePay_addr/text()")
                    ' This value and the other text values of this block are stored without
                    ' conversion, so non-numeric text loads without error. The CInt, CBool and
                    ' CByte reads that follow must hold valid numbers or words.
                    _VG_SafePay_port = .GetValue("//SafePay_port/text()")
                    _VG_SafePay_reentrant = .GetValue("//SafePay_reentrant/text()")
                    _VG_SafePay_version = .GetValue("//SafePay_version/text()")
                    _VG_SafePay_logging_level = .GetValue("//SafePay_logging_level/text()")
                    ' The log file path is taken as written, without _VG_mainRoot in front.
                    _VG_SafePay_logging_logfile = .GetValue("//SafePay_logging_logfile/text()")
                    _VG_SafePay_collegamento_web = .GetValue("//SafePay_collegamento_web/text()")
                    _VG_SafePay_web_browser = .GetValue("//SafePay_web_browser/text()")
                    ' The first converted value of this block after its state flag. A non-numeric
                    ' wait stops the load after the preceding text keys of the block have already
                    ' been updated.
                    _VG_SafePay_secondiAttesaEmissione = CInt(.GetValue("//SafePay_secondiAttesaEmissione/text()"))
                    _VG_SafePay_timerAggiornamentoDeposito = CInt(.GetValue("//SafePay_timerAggiornamentoDeposito/text()"))
                    _VG_SafePay_disableRestoresRest = CBool(.GetValue("//SafePay_disableRestoresRest/text()"))
                    ' CByte accepts only 0 to 255. A negative or larger value throws
                    ' OverflowException and stops the load. This applies to every CByte read in
                    ' this method.
                    _VG_SafePay_exchangeMode = CByte(.GetValue("//SafePay_exchangeMode/text()"))
                    ' The last key of this block's first sequence. The message flag, the polling
                    ' interval and the skip flag are read much later.
                    _VG_SafePay_utimaVenditaSecondiPermanenza = CInt(.GetValue("//SafePay_utimaVenditaSecondiPermanenza/text()"))
                    '----------------------------------------END SafePay
                    _VG_SCALAREPLUSTESORETTO = CDec(.GetValue("//SCALAREPLUSTESORETTO/text()"))
                    '------------------------------------------------------------------------------
                    _VG_HIDCARDREADER_ATTIVO = CBool(.GetValue("//HIDCARDREADER_ATTIVO/text()"))
                    _VG_HIDCARDREADER_TIMESCAN = CInt(.GetValue("//HIDCARDREADER_TIMESCAN/text()"))
                    _VG_HIDCARDREADER_MODE = CInt(.GetValue("//HIDCARDREADER_MODE/text()"))
                    ' Read as raw text first, and the decode on the next line only overwrites it
                    ' when the reader is active and the key is long. Each load therefore starts
                    ' from the file's text, never from a value decoded earlier. If Guardian.Decode
                    ' throws, the inner Catch names HIDCARDREADER_KEY, the last key queried.
                    _VG_HIDCARDREADER_KEY = .GetValue("//HIDCARDREADER_KEY/text()")
                    ' A key of 12 characters or fewer, such as the 12-character default, is used
                    ' as written. Only a longer value, with the reader active, goes through
                    ' Guardian.Decode.
                    If _VG_HIDCARDREADER_ATTIVO = True And _VG_HIDCARDREADER_KEY.Length > 12 Then _VG_HIDCARDREADER_KEY = Guardian.Decode(_VG_HIDCARDREADER_KEY)
                    '------------------------------------------------------------------------------
                    _VG_AZZURRAREADER_ATTIVO = CBool(.GetValue("//AZZURRAREADER_ATTIVO/text()"))
                    ' TIMESCAN is the only value of this reader converted with CInt. The two texts
                    ' after it cannot stop the load.
                    _VG_AZZURRAREADER_TIMESCAN = CInt(.GetValue("//AZZURRAREADER_TIMESCAN/text()"))
                    _VG_AZZURRAREADER_PREFISSO = .GetValue("//AZZURRAREADER_PREFISSO/text()")
                    _VG_AZZURRAREADER_CODA = .GetValue("//AZZURRAREADER_CODA/text()")
                    '------------------------------------------------------------------------------
                    _VG_FIDELITY_STAMPA_SOLO_SE_UTILIZZATA = CBool(.GetValue("//FIDELITY_STAMPA_SOLO_SE_UTILIZZATA/text()"))
                    '------------------------------------------------------------------------------
                    _VG_MAPPA_TAVOLIPERMANENTI = CBool(.GetValue("//MAPPA_TAVOLIPERMANENTI/text()"))
                    '------------------------------------------------------------------------------
                    _VG_GESTIONE_COPERTI_Attivo = CBool(.GetValue("//GESTIONE_COPERTI_Attivo/text()"))
                    _VG_GESTIONE_COPERTI_CodiceArticolo = .GetValue("//GESTIONE_COPERTI_CodiceArticolo/text()")
                    '------------------------------------------------------------------------------
                    _VG_RICEVUTA_SU_TM86FII_Attiva = CBool(.GetValue("//RICEVUTA_SU_TM86FII_Attiva/text()"))
                    '------------------------------------------------------------------------------
                    _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva = CBool(.GetValue("//TASTIERINONUMERICO_VirgolaMobile_Attiva/text()"))
                    '------------------------------------------------------------------------------
                    _VG_CALDEVIA_FIDELITY_Attiva = CBool(.GetValue("//CALDEVIA_FIDELITY_Attiva/text()"))
                    '------------------------------------------------------------------------------
                    _VG_VALLEMEX_FIDELITY_Attiva = CBool(.GetValue("//VALLEMEX_FIDELITY_Attiva/text()"))
                    '------------------------------------------------------------------------------
                    _VG_TASTIERINOPWD_LastChar = CBool(.GetValue("//TASTIERINOPWD_LastChar/text()"))
                    _VG_TASTIERINOPWD_SeeAll = CBool(.GetValue("//TASTIERINOPWD_SeeAll/text()"))
                    '------------------------------------------------------------------------------
                    _VG_ASPORTO_TempoStampaComanda = CInt(.GetValue("//ASPORTO_TempoStampaComanda/text()"))
                    '------------------------------------------------------------------------------
                    _VG_SCONTRINO_RigaMultipla = .GetValue("//SCONTRINO_RigaMultipla/text()")
                    '------------------------------------------------------------------------------
                    _VG_SCONTRINO_TastieraRicercaArticolo = CBool(.GetValue("//SCONTRINO_TastieraRicercaArticolo/text()"))
                    '------------------------------------------------------------------------------
                    _VG_numeroOrdineSuScontrino = CBool(.GetValue("//numeroOrdineSuScontrino/text()"))
                    '----------------------------------------------------------------------
                    _VG_Importo_massimo = CDec(.GetValue("//LIMITE_IMPORTO_SCONTRINO/text()"))
                    ' Read from LIMITE_IMPORTO_SCONTRINO_NEG; the declared default is -1000, below
                    ' zero.
                    _VG_Importo_minimo = CDec(.GetValue("//LIMITE_IMPORTO_SCONTRINO_NEG/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_DisabilitaGestioneUscita = CBool(.GetValue("//SCONTRINO_DisabilitaGestioneUscita/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_VariazioneDefaultPercentuale = CBool(.GetValue("//SCONTRINO_VariazioneDefaultPercentuale/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_RicercaClienteSemprePerDenominazione = CBool(.GetValue("//SCONTRINO_RicercaClienteSemprePerDenominazione/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_TipologiaPagamentoObbligatoria = CBool(.GetValue("//SCONTRINO_TipologiaPagamentoObbligatoria/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_OperatoreSuScontrinoFiscale = CBool(.GetValue("//SCONTRINO_OperatoreSuScontrinoFiscale/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_AltezzaRiga = CInt(.GetValue("//SCONTRINO_AltezzaRiga/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_HoleInTouchScreen = CBool(.GetValue("//SCONTRINO_HoleInTouchScreen/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_MaxFreeSell = CDec(.GetValue("//SCONTRINO_MaxFreeSell/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_HideGiacenza = CBool(.GetValue("//SCONTRINO_HideGiacenza/text()"))
                    '----------------------------------------------------------------------
                    _VG_descrizioneContoSuScontrino = CBool(.GetValue("//descrizioneContoSuScontrino/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_onDemandMode = CInt(.GetValue("//SCONTRINO_onDemandMode/text()"))
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_TOUCHdoppiaAltezza = CBool(.GetValue("//SCONTRINO_TOUCHdoppiaAltezza/text()"))
                    '----------------------------------------------------------------------
                    _VG_MENU_ModalitaConfigurazione = CByte(.GetValue("//MENU_ModalitaConfigurazione/text()"))
                    _VG_MENU_CodiceArticolo = .GetValue("//MENU_CodiceArticolo/text()")
                    '----------------------------------------------------------------------
                    _VG_vendita_traceArticoliNonPresenti = CBool(.GetValue("//vendita_traceArticoliNonPresenti/text()"))
                    ' This is the fallback that _VG_vendita_variazioneArticoliEsenti_DINAMICO uses
                    ' for a blank customer code. A reload changes what that function returns for
                    ' such calls.
                    _VG_vendita_variazioneArticoliEsenti = CBool(.GetValue("//vendita_variazioneArticoliEsenti/text()"))
                    '----------------------------------------------------------------------
                    _VG_scartaConfezioni_livelloGiacenzaPerScarto = CDec(.GetValue("//scartaConfezioni_livelloGiacenzaPerScarto/text()"))
                    _VG_scartaConfezioni_confezioniDaScartare = CDec(.GetValue("//scartaConfezioni_confezioniDaScartare/text()"))
                    '----------------------------------------------------------------------
                    _VG_accesso_defaultUID = .GetValue("//accesso_defaultUID/text()")
                    ' The password is taken as written, with no decoding step, unlike the HID
                    ' reader key.
                    _VG_accesso_defaultPWD = .GetValue("//accesso_defaultPWD/text()")
                    '---------------------------------------------------------------------------
                    _VG_denominazioneClienteGenerico = .GetValue("//denominazioneClienteGenerico/text()")
                    '---------------------------------------------------------------------------
                    _VG_documentoDefault = CInt(.GetValue("//documentoDefault/text()"))
                    '---------------------------------------------------------------------------
                    _VG_invio_comande = CBool(.GetValue("//INVIO_COMANDE_Automatico/text()"))
                    '----------------------------------------------------------------------
                    _VG_percorso_file_excel = .GetValue("//logista/export/@path")
                    ' Both values come from attributes, @path and @nomefile, of the same export
                    ' element, not from text nodes.
                    _VG_file_excel = .GetValue("//logista/export/@nomefile")
                    ' Read from Esporta_ordine_Logista_su_excel. Its capitalisation differs from
                    ' the field name, and XPath matching is case-sensitive.
                    _VG_esporta_ordine_logista_su_excel = CBool(.GetValue("//Esporta_ordine_Logista_su_excel/text()"))
                    '----------------------------------------------------------------------
                    _VG_poste_codiceCliente = .GetValue("//poste_codiceCliente/text()")
                    ' cellulare, fax and mailvaloribollati are generic element names matched at
                    ' any depth, so an element with one of these names anywhere in the file is the
                    ' one read.
                    _VG_poste_cell = .GetValue("//cellulare/text()")
                    _VG_poste_fax = .GetValue("//fax/text()")
                    _VG_poste_mail = .GetValue("//mailvaloribollati/text()")
                    '----------------------------------------------------------------------------
                    _VG_CLEAR_FIDELITY_VISIBLE = CBool(.GetValue("//clearFidelityVisible/text()"))
                    '----------------------------------------------------------------------------
                    _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ = CBool(.GetValue("//NewFormMultiAzOrdiniInterni/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_tracciaProdottiAnnullati = CBool(.GetValue("//SCONTRINO_tracciaProdottiAnnullati/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_tornaAlSubtotaleInSecondi = CInt(.GetValue("//SCONTRINO_tornaAlSubtotaleInSecondi/text()"))
                    '----------------------------------------------------------------------------
                    _VG_I20_ripristina_bolla = CBool(.GetValue("//I20_ripristina_bolla/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_ListiniDinamici_ATTIVA = CBool(.GetValue("//SCONTRINO_ListiniDinamici_ATTIVA/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_ListiniDinamici_Asporto = CByte(.GetValue("//SCONTRINO_ListiniDinamici_Asporto/text()"))
                    ' M1 to M8 are read in numeric order. A bad M4 leaves M1 to M3 updated and M4
                    ' to M8 holding their previous values.
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM1 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM1/text()"))
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM2 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM2/text()"))
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM3 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM3/text()"))
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM4 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM4/text()"))
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM5 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM5/text()"))
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM6 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM6/text()"))
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM7 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM7/text()"))
                    _VG_SCONTRINO_ListiniDinamici_RistoranteM8 = CByte(.GetValue("//SCONTRINO_ListiniDinamici_RistoranteM8/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_EvidenziaNumeroComande = CBool(.GetValue("//SCONTRINO_EvidenziaNumeroComande/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_ImpostaPrezzoDaGriglia = CInt(.GetValue("//SCONTRINO_ImpostaPrezzoDaGriglia/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_OperatoreInChiusuraMode = CByte(.GetValue("//SCONTRINO_OperatoreInChiusuraMode/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_ListinoPermanente = CBool(.GetValue("//SCONTRINO_ListinoPermanente/text()"))
                    '----------------------------------------------------------------------------
                    _VG_LOGOUT_AUTOMATICO = CInt(.GetValue("//LOGOUT_AUTOMATICO/text()"))
                    '----------------------------------------------------------------------------
                    _VG_CAMBIO_TURNO_AUTOMATICO = .GetValue("//CAMBIOTURNO_AUTOMATICO/text()")
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_MsgSuTotaleZero = CBool(.GetValue("//SCONTRINO_MsgSuTotaleZero/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_AUTOGRILLmode = CBool(.GetValue("//SCONTRINO_AUTOGRILLmode/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SCONTRINO_InibisciStampaVariantiPreconto = CBool(.GetValue("//SCONTRINO_InibisciStampaVariantiPreconto/text()"))
                    '----------------------------------------------------------------------------
                    _VG_SITARTICOLI_SCALAGIACBASI = CBool(.GetValue("//SITARTICOLI_SCALAGIACBASI/text()"))
                    '----------------------------------------------------------------------------
                    _VG_ATG_GESTIONE = CBool(.GetValue("//ATG_Gestione/text()"))
                    '----------------------------------------------------------------------------
                    _VG_MIFAREFORMECARDREADER_PORTA = CInt(.GetValue("//MIFAREFORMECARDREADER_PORTA/text()"))
                    ' The scan time default of 500 is replaced by the CInt of the XML text.
                    _VG_MIFAREFORMECARDREADER_TIMESCAN = CInt(.GetValue("//MIFAREFORMECARDREADER_TIMESCAN/text()"))
                    '----------------------------------------------------------------------------
                    _VG_STAMPAETICHETTE_CodFornitore = CBool(.GetValue("//STAMPAETICHETTE_CodFornitore/text()"))
                    _VG_STAMPAETICHETTE_Prezzo = CBool(.GetValue("//STAMPAETICHETTE_Prezzo/text()"))
                    '----------------------------------------------------------------------------
                    _VG_VISOREMESSAGGI_InibisciTastiera = CBool(.GetValue("//VISOREMESSAGGI_InibisciTastiera/text()"))
                    '----------------------------------------------------------------------------

                    _VG_SCONTRINO_SodexoMode = CBool(.GetValue("//SCONTRINO_SodexoMode/text()"))
                    ' Stored as text, not converted with CBool, even though the field before it is
                    ' a Boolean flag.
                    _VG_SCONTRINO_SodexoMode_VenditaImmediata = .GetValue("//SCONTRINO_SodexoMode_VenditaImmediata/text()")
                    '----------------------------------------------------------------------------
                    _VG_NEW_ORDINI_Enable_CalcoloReverseAgio = .GetValue("//NEW_ORDINI_Enable_CalcoloReverseAgio/text()")
                    '----------------------------------------------------------------------------
                    _VG_NEW_ORDINI_IE_PIVA_EMITTENTE = .GetValue("//NEW_ORDINI_IE_PivaEmittente/text()")
                    '----------------------------------------------------------------------------
                    _VG_NEW_ORDINI_Address_Send_New_Product = .GetValue("//NEW_ORDINI_Address_Send_New_Product/text()")
                    '----------------------------------------------------------------------------
                    _VG_NEW_ORDINI_I_ORDINI_OLD = .GetValue("//NEW_ORDINI_I_Ordini_Old_visible/text()")
                    '----------------------------------------------------------------------------
                    _VG_LIBREG_VARSuScontrinoFiscale = CBool(.GetValue("//LIBREG_VARSuScontrinoFiscale/text()"))
                    '----------------------------------------------------------------------------
                    _VG_EGE_OffsetSelezione = CInt(.GetValue("//EGE_OffsetSelezione/text()"))
                    '----------------------------------------------------------------------------
                    '----------------------------------------------------------------------------
                    _VG_SELRILIA_CategoriaAssociata = .GetValue("//SELRILIA_CategoriaAssociata/text()")
                    ' The ten codes are read as text in the order OMB, TEN, CAB, PAR, GAM1, GAM2,
                    ' GAM3, ACC, CON, PCK.
                    _VG_SELRILIA_OMB_CodiceAssociato = .GetValue("//SELRILIA_OMB_CodiceAssociato/text()")
                    _VG_SELRILIA_TEN_CodiceAssociato = .GetValue("//SELRILIA_TEN_CodiceAssociato/text()")
                    _VG_SELRILIA_CAB_CodiceAssociato = .GetValue("//SELRILIA_CAB_CodiceAssociato/text()")
                    _VG_SELRILIA_PAR_CodiceAssociato = .GetValue("//SELRILIA_PAR_CodiceAssociato/text()")
                    _VG_SELRILIA_GAM1_CodiceAssociato = .GetValue("//SELRILIA_GAM1_CodiceAssociato/text()")
                    _VG_SELRILIA_GAM2_CodiceAssociato = .GetValue("//SELRILIA_GAM2_CodiceAssociato/text()")
                    _VG_SELRILIA_GAM3_CodiceAssociato = .GetValue("//SELRILIA_GAM3_CodiceAssociato/text()")
                    _VG_SELRILIA_ACC_CodiceAssociato = .GetValue("//SELRILIA_ACC_CodiceAssociato/text()")
                    _VG_SELRILIA_CON_CodiceAssociato = .GetValue("//SELRILIA_CON_CodiceAssociato/text()")
                    _VG_SELRILIA_PCK_CodiceAssociato = .GetValue("//SELRILIA_PCK_CodiceAssociato/text()")
                    _VG_SELRILIA_nomeBagno = .GetValue("//SELRILIA_nomeBagno/text()")
                    _VG_SELRILIA_comune = .GetValue("//SELRILIA_comune/text()")
                    _VG_SELRILIA_provincia = .GetValue("//SELRILIA_provincia/text()")
                    _VG_SELRILIA_bagnino = .GetValue("//SELRILIA_bagnino/text()")
                    _VG_SELRILIA_telefono = .GetValue("//SELRILIA_telefono/text()")
                    _VG_SELRILIA_stampanteRiepilogo = .GetValue("//SELRILIA_stampanteRiepilogo/text()")
                    ' The listener flag and interval are the first converted values of this block.
                    ' Every key before them is text, so their content cannot stop the load.
                    _VG_SELRILIA_WEB_Listener_State = CBool(.GetValue("//SELRILIA_WEB_Listener_State/text()"))
                    _VG_SELRILIA_WEB_Listener_Interval = CInt(.GetValue("//SELRILIA_WEB_Listener_Interval/text()"))
                    _VG_SELRILIA_PAR_email = .GetValue("//SELRILIA_PAR_email/text()")
                    ' The password is stored as read, with no decoding.
                    _VG_SELRILIA_PAR_password = .GetValue("//SELRILIA_PAR_password/text()")
                    _VG_SELRILIA_PAR_company_id = .GetValue("//SELRILIA_PAR_company_id/text()")
                    _VG_SELRILIA_URL_request_dal_al_GET = .GetValue("//SELRILIA_URL_request_dal_al_GET/text()")
                    _VG_SELRILIA_IDClienteWEBInquiry = .GetValue("//SELRILIA_IDClienteWEBInquiry/text()")
                    _VG_SELRILIA_URL_request_dal_al_POST = .GetValue("//SELRILIA_URL_request_dal_al_POST/text()")
                    _VG_SELRILIA_pathFileTEMP = .GetValue("//SELRILIA_pathFileTEMP/text()")
                    _VG_SELRILIA_URL_request_booking_POST = .GetValue("//SELRILIA_URL_request_booking_POST/text()")
                    _VG_SELRILIA_URL_request_payment_POST = .GetValue("//SELRILIA_URL_request_payment_POST/text()")
                    ' Converted with CInt between the URL texts and the map captions; the rest of
                    ' the block is text, apart from the listener state and interval and the flag
                    ' read after the captions.
                    _VG_SELRILIA_OPZIONI = CInt(.GetValue("//SELRILIA_OPZIONI/text()"))
                    _VG_SELRILIA_MAP1_text = .GetValue("//SELRILIA_MAP1_text/text()")
                    _VG_SELRILIA_MAP2_text = .GetValue("//SELRILIA_MAP2_text/text()")
                    _VG_SELRILIA_MAP3_text = .GetValue("//SELRILIA_MAP3_text/text()")
                    _VG_SELRILIA_MAP4_text = .GetValue("//SELRILIA_MAP4_text/text()")
                    '----------------------------------------------------------------------------
                    _VG_SELRILIA_NascondiPulsante = CBool(.GetValue("//SELRILIA_NascondiPulsante/text()"))
                    '----------------------------------------------------------------------------
                    '----------------------------------------------------------------------------
                    _VG_EXCELSIOR_State = CBool(.GetValue("//EXCELSIOR_State/text()"))
                    ' The category text is read between the state flag and the first price.
                    _VG_EXCELSIOR_CategoriaAssociata = .GetValue("//EXCELSIOR_CategoriaAssociata/text()")
                    ' Prices and codes are read in pairs, price first. A bad CA3 price leaves CA1
                    ' and CA2 updated and CA3 to CA5 as they were.
                    _VG_EXCELSIOR_CA1_Prezzo = CDec(.GetValue("//EXCELSIOR_CA1_Prezzo/text()"))
                    _VG_EXCELSIOR_CA1_CodiceAssociato = .GetValue("//EXCELSIOR_CA1_CodiceAssociato/text()")
                    _VG_EXCELSIOR_CA2_Prezzo = CDec(.GetValue("//EXCELSIOR_CA2_Prezzo/text()"))
                    _VG_EXCELSIOR_CA2_CodiceAssociato = .GetValue("//EXCELSIOR_CA2_CodiceAssociato/text()")
                    _VG_EXCELSIOR_CA3_Prezzo = CDec(.GetValue("//EXCELSIOR_CA3_Prezzo/text()"))
                    _VG_EXCELSIOR_CA3_CodiceAssociato = .GetValue("//EXCELSIOR_CA3_CodiceAssociato/text()")
                    _VG_EXCELSIOR_CA4_Prezzo = CDec(.GetValue("//EXCELSIOR_CA4_Prezzo/text()"))
                    _VG_EXCELSIOR_CA4_CodiceAssociato = .GetValue("//EXCELSIOR_CA4_CodiceAssociato/text()")
                    _VG_EXCELSIOR_CA5_Prezzo = CDec(.GetValue("//EXCELSIOR_CA5_Prezzo/text()"))
                    _VG_EXCELSIOR_CA5_CodiceAssociato = .GetValue("//EXCELSIOR_CA5_CodiceAssociato/text()")
                    '----------------------------------------------------------------------------
                    _VG_LabelSystem_PrinterName = .GetValue("//LabelSystem_PrinterName/text()")
                    _VG_LabelSystem_PrinterFormat = .GetValue("//LabelSystem_PrinterFormat/text()")
                    '----------------------------------------------------------------------
                    '-------------------------------BEGIN CASHLOGY
                    '----------------------------------------------------------------------
                    _VG_CASHLOGY_state = CBool(.GetValue("//CASHLOGY_state/text()"))
                    ' The server address is text, and the port is converted on the next line.
                    _VG_CASHLOGY_serverIP = .GetValue("//CASHLOGY_serverIP/text()")
                    ' CInt does no range check, so a port above 65535 still loads.
                    _VG_CASHLOGY_serverPort = CInt(.GetValue("//CASHLOGY_serverPort/text()"))
                    _VG_CASHLOGY_ConnectorPath = .GetValue("//CASHLOGY_ConnectorPath/text()")
                    ' The screen positions are plain Integers with no bound. The defaults of 17000
                    ' and 1500 are replaced.
                    _VG_CASHLOGY_FLAG_secondScreenPosX = CInt(.GetValue("//CASHLOGY_FLAG_secondScreenPosX/text()"))
                    _VG_CASHLOGY_FLAG_secondScreenPosY = CInt(.GetValue("//CASHLOGY_FLAG_secondScreenPosY/text()"))
                    _VG_CASHLOGY_WARNING_MESSAGES = CBool(.GetValue("//CASHLOGY_WARNING_MESSAGES/text()"))
                    _VG_CASHLOGY_SocketAlwaysOn = CBool(.GetValue("//CASHLOGY_SocketAlwaysOn/text()"))
                    _VG_CASHLOGY_SocketTCPClient_TimeOutResponse = CInt(.GetValue("//CASHLOGY_SocketTCPClient_TimeOutResponse/text()"))
                    _VG_CASHLOGY_GetTotalInserted = CBool(.GetValue("//CASHLOGY_GetTotalInserted/text()"))
                    '-------------------------------END CASHLOGY
                    '----------------------------------------------------------------------
                    _VG_LINKBUTTON_State = CBool(.GetValue("//LINKBUTTON_State/text()"))
                    ' The four texts V1 to V4 are stored as read, in order.
                    _VG_LINKBUTTON_V1 = .GetValue("//LINKBUTTON_V1/text()")
                    _VG_LINKBUTTON_V2 = .GetValue("//LINKBUTTON_V2/text()")
                    _VG_LINKBUTTON_V3 = .GetValue("//LINKBUTTON_V3/text()")
                    _VG_LINKBUTTON_V4 = .GetValue("//LINKBUTTON_V4/text()")
                    '----------------------------------------------------------------------
                    _VG_RISTO_OraNuovoGiorno = CInt(.GetValue("//RISTO_OraNuovoGiorno/text()"))
                    '----------------------------------------------------------------------
                    _VG_LIBREG_ChiusuraFiscaleAuto = CBool(.GetValue("//LIBREG_ChiusuraFiscaleAuto/text()"))
                    '----------------------------------------------------------------------
                    _VG_FIDELITY_LISTINO_State = CBool(.GetValue("//FIDELITY_LISTINO_State/text()"))
                    _VG_FIDELITY_LISTINO_Value = .GetValue("//FIDELITY_LISTINO_Value/text()")
                    '----------------------------------------------------------------------
                    _VG_MONDADORI_STATE = .GetValue("//MondadoriEnabled/text()")
                    _VG_MONDADORI_FORNITORE = .GetValue("//MondadoriCodFornitore/text()")
                    _VG_MONDADORI_MARCA = .GetValue("//MondadoriCodMarca/text()")
                    '--------------------BEGIN CALLANIA-----------------------------------
                    _VG_CALLANIA_State = CBool(.GetValue("//CALLANIA_State/text()"))
                    ' The provider name and connection text are stored as read, neither decoded
                    ' nor prefixed.
                    _VG_CALLANIA_NomeProvider = .GetValue("//CALLANIA_NomeProvider/text()")
                    _VG_CALLANIA_PelralinDBConnection = .GetValue("//CALLANIA_PelralinDBConnection/text()")
                    ' The file holds this amount in hundredths: 25000 in the XML gives 250, the
                    ' declared default. The Decimal quotient is stored in a Double field.
                    _VG_CALLANIA_FidoMassimoCartaVip = CDec(.GetValue("//CALLANIA_FidoMassimoCartaVip/text()")) / 100
                    _VG_CALLANIA_CodiceArticoloCarta = .GetValue("//CALLANIA_CodiceArticoloCarta/text()")
                    '--------------------END CALLANIA-----------------------------------
                    _VG_SCONTRINO_RichiediPasswordPerRapporti = CBool(.GetValue("//SCONTRINO_RichiediPasswordPerRapporti/text()"))
                    '----------------------------------------------------------------------
                    _VG_FIDELITY_PALESTRA_Attiva = CBool(.GetValue("//FIDELITY_PALESTRA_Attiva/text()"))
                    '----------------------------------------------------------------------
                    _VG_LYBRO_Attiva = CBool(.GetValue("//LYBRO_Attiva/text()"))
                    ' The five codes are read as text in the order 00, 00Art74, 04, 10, 22.
                    _VG_LYBRO_CodiceArticoloIva00 = .GetValue("//LYBRO_CodiceArticoloIva00/text()")
                    _VG_LYBRO_CodiceArticoloIva00Art74 = .GetValue("//LYBRO_CodiceArticoloIva00Art74/text()")
                    _VG_LYBRO_CodiceArticoloIva04 = .GetValue("//LYBRO_CodiceArticoloIva04/text()")
                    _VG_LYBRO_CodiceArticoloIva10 = .GetValue("//LYBRO_CodiceArticoloIva10/text()")
                    _VG_LYBRO_CodiceArticoloIva22 = .GetValue("//LYBRO_CodiceArticoloIva22/text()")
                    '----------------------------------------------------------------------
                    _VG_LOTTI_SCADENZE_Attiva = CBool(.GetValue("//LOTTI_SCADENZE_Attiva/text()"))
                    '----------------------------------------------------------------------
                    _VG_LIBREG_AttesaPercorsoLibero = CInt(.GetValue("//LIBREG_AttesaPercorsoLibero/text()"))
                    '----------------------------------------------------------------------
                    _VG_LOGOUT_BloccaUscita = CBool(.GetValue("//LOGOUT_BloccaUscita/text()"))
                    '----------------------------------------------------------------------
                    _VG_BLOCCA_CAMBIO_UMR_ORDINI = .GetValue("//ORDINI_blocca_umr/text()")
                    '----------------------------------------------------------------------
                    _VG_REGISTRATORI_OLIVETTI_ComandoAlternativoAperturaCassetto = .GetValue("//REGISTRATORI_OLIVETTI_ComandoAlternativoAperturaCassetto/text()")
                    '----------------------------------------------------------------------
                    _VG_REGISTRATORI_EPSONFPMATE_DisabilitaPulituraCartellaOutput = CBool(.GetValue("//REGISTRATORI_EPSONFPMATE_DisabilitaPulituraCartellaOutput/text()"))
                    '----------------------------------------------------------------------
                    _VG_STORICO_INVENTARI = .GetValue("//STORICO_INVENTARI/text()")
                    '----------------------------------------------------------------------
                    _VG_STORICO_SPOSTAMENTI = .GetValue("//STORICO_SPOSTAMENTI/text()")
                    '----------------------------------------------------------------------
                    _VG_ADHOC_EXP_ORDINI = .GetValue("//ADHOC_EXP_ORDINI/text()")
                    '----------------------------------------------------------------------
                    _VG_CASHMATIC_state = CBool(.GetValue("//CASHMATIC_state/text()"))
                    ' The folder text is taken as written, and the delay is converted next with
                    ' CInt.
                    _VG_CASHMATIC_path = .GetValue("//CASHMATIC_path/text()")
                    _VG_CASHMATIC_delayBeforeRead = CInt(.GetValue("//CASHMATIC_delayBeforeRead/text()"))
                    '----------------------------------------------------------------------
                    _VG_FATTURAZIONE_BUONI_PASTO_FREE = .GetValue("//FATTURAZIONE_BUONI_PASTO_FREE/text()")
                    '----------------------------------------------------------------------
                    _VG_TOUCH_CREA_ANA_PRODOTTI = .GetValue("//TOUCH_CREA_ANA_PRODOTTI/text()")
                    '----------------------------------------------------------------------
                    _VG_NEW_ORDINI_TOPN_RICERCA = CInt(.GetValue("//NEW_ORDINI_TOPN_RICERCA/text()"))
                    '----------------------------------------------------------------------
                    _VG_GLORYCash_FldDb = .GetValue("//GLORYCash_FldDb/text()")
                    '----------------------------------------------------------------------
                    _VG_PROMOZIONI_State = CBool(.GetValue("//PROMOZIONI_State/text()"))
                    '----------------------------------------------------------------------
                    _VG_TASTO_OMAGGIO_State = CBool(.GetValue("//TASTO_OMAGGIO_State/text()"))
                    '----------------------------------------------------------------------
                    _VG_SIT_ARTICOLI_EVIDENZIA_LIVELLO = .GetValue("//SIT_ARTICOLI_EVIDENZIA_LIVELLO/text()")
                    '----------------------------------------------------------------------
                    _VG_PROMOZIONI_Mode = CInt(.GetValue("//PROMOZIONI_Mode/text()"))
                    '----------------------------------------------------------------------
                    _VG_CALCOLO_AUT_PREZZO_COMPOSTI = .GetValue("//CALCOLO_AUT_PREZZOACQ_COMPOSTI/text()")
                    '----------------------------------------------------------------------
                    _VG_TRACCIA_INGRESSI_OPERATORI = .GetValue("//TRACCIA_INGRESSI_OPERATORI/text()")
                    '-----------------------------------------------------------------------------
                    _VG_EXP_CORRISPETTIVI = .GetValue("//EXP_CORRISPETTIVI/text()")
                    ' Both flags are text, so any content loads without conversion.
                    _VG_EDIT_ATTESTATI = .GetValue("//EDIT_ATTESTATI/text()")
                    '----------------------------------------------------------------------
                    _VG_MISTERUP_state = CBool(.GetValue("//MISTERUP_state/text()"))
                    ' The port is kept as text, as in its declaration.
                    _VG_MISTERUP_port = .GetValue("//MISTERUP_port/text()")
                    '--------------------------------------------------------------------------------
                    _VG_MULTIAZ_MANUALEXP_ORDINI = .GetValue("//MULTIAZ_MANUALEXP_ORDINI/text()")
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_ImpostaRiordinoDaGriglia = CBool(.GetValue("//SCONTRINO_ImpostaRiordinoDaGriglia/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_chiusureFiscaliCentralizzate = CBool(.GetValue("//SCONTRINO_chiusureFiscaliCentralizzate/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_CUSTOM_AdjustFlusso = CInt(.GetValue("//REGISTRATORI_CUSTOM_AdjustFlusso/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_VIEWONLYI2ZERO_ON_GRID_RICERCA = .GetValue("//SCONTRINO_ViewOnlyI2zeroForEdiOnGrid/text()")
                    '--------------------------------------------------------------------------------
                    _VG_descrizioneOrdineSuScontrino = CBool(.GetValue("//descrizioneOrdineSuScontrino/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_intestazionePersonalizzataSNF = CBool(.GetValue("//REGISTRATORI_intestazionePersonalizzataSNF/text()"))
                    ' The element name contains ù, so the file's encoding must preserve that
                    ' character or the key is not found.
                    _VG_REGISTRATORI_consentiPiùMisFis = CBool(.GetValue("//REGISTRATORI_consentiPiùMisFis/text()"))
                    ' Both flags default to True and are read with CBool right after the ù key.
                    _VG_REGISTRATORI_RCH_MULTISERVIZIO_CMDNumerazioneFatture = CBool(.GetValue("//REGISTRATORI_RCH_MULTISERVIZIO_CMDNumerazioneFatture/text()"))
                    _VG_REGISTRATORI_RCH_MULTISERVIZIO_StampaNumeroFattura = CBool(.GetValue("//REGISTRATORI_RCH_MULTISERVIZIO_StampaNumeroFattura/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_StampaResiduoBP = CBool(.GetValue("//SCONTRINO_StampaResiduoBP/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_RichiestaNumeroCoperti = CBool(.GetValue("//RISTO_RichiestaNumeroCoperti/text()"))
                    _VG_RISTO_Comande_ColoriInvertiti = CBool(.GetValue("//RISTO_Comande_ColoriInvertiti/text()"))
                    _VG_RISTO_RichiestaQuantitaImmediata = CBool(.GetValue("//RISTO_RichiestaQuantitaImmediata/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_VisualizzaPannelloProssimaUscita = CBool(.GetValue("//RISTO_VisualizzaPannelloProssimaUscita/text()"))

                    '-----------------------------------------------BEGIN GLORY CASH EVO
                    _VG_GLORYCashEVO_state = CBool(.GetValue("//GLORYCashEVO_state/text()"))
                    _VG_GLORYCashEVO_WebServiceURL = .GetValue("//GLORYCashEVO_WebServiceURL/text()")
                    _VG_GLORYCashEVO_ApplicationMode = .GetValue("//GLORYCashEVO_ApplicationMode/text()")
                    ' CInt is used, so text above 2147483647 throws OverflowException and stops
                    ' the load.
                    _VG_GLORYCashEVO_TimeoutChangeOperationAsync = CInt(.GetValue("//GLORYCashEVO_TimeoutChangeOperationAsync/text()"))
                    _VG_GLORYCashEVO_minimumByteAvailable = CInt(.GetValue("//GLORYCashEVO_minimumByteAvailable/text()"))
                    _VG_GLORYCashEVO_TracePath = .GetValue("//GLORYCashEVO_TracePath/text()")
                    _VG_GLORYCashEVO_TraceCMD = CBool(.GetValue("//GLORYCashEVO_TraceCMD/text()"))
                    _VG_GLORYCashEVO_debugMode = CBool(.GetValue("//GLORYCashEVO_debugMode/text()"))
                    _VG_GLORYCashEVO_PrinterName = .GetValue("//GLORYCashEVO_PrinterName/text()")
                    _VG_GLORYCashEVO_PrinterFontName = .GetValue("//GLORYCashEVO_PrinterFontName/text()")
                    ' The font size, style and row count are Integers. The style is not checked
                    ' against any enumeration here.
                    _VG_GLORYCashEVO_PrinterFontSize = CInt(.GetValue("//GLORYCashEVO_PrinterFontSize/text()"))
                    _VG_GLORYCashEVO_PrinterFontStyle = CInt(.GetValue("//GLORYCashEVO_PrinterFontStyle/text()"))
                    _VG_GLORYCashEVO_PrinterRowMax = CInt(.GetValue("//GLORYCashEVO_PrinterRowMax/text()"))
                    ' The header and tail texts replace the space-padded defaults.
                    _VG_GLORYCashEVO_PrinterIntestazione = .GetValue("//GLORYCashEVO_PrinterIntestazione/text()")
                    _VG_GLORYCashEVO_PrinterCoda = .GetValue("//GLORYCashEVO_PrinterCoda/text()")
                    _VG_GLORYCashEVO_COLLECT_LISTFILE_NAME = .GetValue("//GLORYCashEVO_COLLECT_LISTFILE_NAME/text()")
                    '-----------------------------------------------END GLORY CASH EVO
                    _VG_REPORT_MULTIAZ_LIGHT = .GetValue("//_VG_REPORT_MULTIAZ_LIGHT/text()")
                    '--------------------------------------------------------------------------------
                    _VG_CAUSALI_ON_DEMAND = .GetValue("//CAUSALI_ON_DEMAND/text()")
                    '--------------------------------------------------------------------------------
                    _VG_GENERA_EAN_AUTO_ENABLED = .GetValue("//GENERA_EAN_AUTO/text()")
                    ' The flag above is text and is stored without conversion; this length is
                    ' converted and must be numeric.
                    _VG_GENERA_EAN_AUTO_LENGHT = CInt(.GetValue("//GENERA_EAN_AUTO_LENGHT/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_CashKeeper_Enable = CBool(.GetValue("//CashKeeper_Enable/text()"))
                    _VG_CashKeeper_TracePath = .GetValue("//CashKeeper_TracePath/text()")
                    _VG_CashKeeper_HostIP = .GetValue("//CashKeeper_HostIP/text()")
                    _VG_CashKeeper_HostPort = CInt(.GetValue("//CashKeeper_HostPort/text()"))
                    _VG_CashKeeper_BackOfficePort = CInt(.GetValue("//CashKeeper_BackOfficePort/text()"))
                    _VG_CashKeeper_SecuritySeed = CInt(.GetValue("//CashKeeper_SecuritySeed/text()"))
                    _VG_CashKeeper_ConnectionTypeBackOffice = CBool(.GetValue("//CashKeeper_ConnectionTypeBackOffice/text()"))
                    ' The last key of this block. If the CKeeper constructor on the next line
                    ' throws, the Catch message names CashKeeper_CountryCode, the last key
                    ' queried.
                    _VG_CashKeeper_CountryCode = .GetValue("//CashKeeper_CountryCode/text()")
                    ' Runs after all the keys of this block have been read, so a bad key above
                    ' never creates the instance. When the flag is off, _ClassCashKeeper keeps its
                    ' previous value, which is Nothing on the first load. Because the field is
                    ' WithEvents, event handlers move to the new instance on this assignment, and
                    ' a reload with the flag on replaces the instance.
                    If _VG_CashKeeper_Enable Then _ClassCashKeeper = New CKeeperLibV2.CKeeperClass()
                    '--------------------------------------------------------------------------------
                    _VG_GESTIONE_CASSETTO_GIORNALIERO = CBool(.GetValue("//GESTIONE_CASSETTO_GIORNALIERO/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_CodiceCategoriaProtetta = .GetValue("//SCONTRINO_CodiceCategoriaProtetta/text()")
                    '--------------------------------------------------------------------------------
                    _VG_MULTIAZ_ORDINIINTERNI_EVADI_ALL_ROWS = .GetValue("//MULTIAZ_OrdiniInterni_EvadiAllRows/text()")
                    '--------------------------------------------------------------------------------
                    _VG_TOUCHTABACCHI_Attivo = CBool(.GetValue("//TOUCHTABACCHI_Attivo/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_GMVENDING_DEVICE_IP = .GetValue("//GMVENDING_DEVICE_IP/text()")
                    _VG_GMVENDING_DEVICE_IP_2 = .GetValue("//GMVENDING_DEVICE_IP_2/text()")
                    ' The delay is converted with CInt between the second address text and the
                    ' debug flag.
                    _VG_GMVENDING_DEVICE_DELAY_ms = CInt(.GetValue("//GMVENDING_DEVICE_DELAY_ms/text()"))
                    _VG_GMVENDING_DEVICE_EnableDebug = CBool(.GetValue("//GMVENDING_DEVICE_EnableDebug/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_MULTIAZ_GIAC_IN_DATA = .GetValue("//MULTIAZ_GIAC_IN_DATA/text()")
                    '--------------------------------------------------------------------------------
                    _VG_GLORYCashEVO_FastMode = CBool(.GetValue("//GLORYCashEVO_FastMode/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_RESTTICKET_Attiva = CBool(.GetValue("//SCONTRINO_RESTTICKET_Attiva/text()"))
                    _VG_SCONTRINO_RESTTICKET_CodiceArticolo = .GetValue("//SCONTRINO_RESTTICKET_CodiceArticolo/text()")
                    '--------------------------------------------------------------------------------
                    _VG_SMARTEDI_DWL_listaDettagliata = .GetValue("//SMARTEDI_DWL_listaDettagliata/text()")
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_EPSONFPMATE_AbilitaJavaPOS = CBool(.GetValue("//REGISTRATORI_EPSONFPMATE_AbilitaJavaPOS/text()"))
                    _VG_REGISTRATORI_XONXOFF_streamToFile_State = CBool(.GetValue("//REGISTRATORI_XONXOFF_streamToFile_State/text()"))
                    ' This path text is read between the state flag and the file name; Path2 to
                    ' Path4 come later.
                    _VG_REGISTRATORI_XONXOFF_streamToFile_Path = .GetValue("//REGISTRATORI_XONXOFF_streamToFile_Path/text()")
                    _VG_REGISTRATORI_MICRELEC_fileName = .GetValue("//REGISTRATORI_MICRELEC_fileName/text()")
                    '--------------------------------------------------------------------------------
                    _VG_FT_DIFFERITA_raggruppaCorpo = .GetValue("//FT_DIFFERITA_raggruppaCorpo/text()")
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_XONXOFF_streamToFile_Path2 = .GetValue("//REGISTRATORI_XONXOFF_streamToFile_Path2/text()")
                    ' Path2 to Path4 replace their defaults with the raw text. Nothing here checks
                    ' that they end with a separator.
                    _VG_REGISTRATORI_XONXOFF_streamToFile_Path3 = .GetValue("//REGISTRATORI_XONXOFF_streamToFile_Path3/text()")
                    _VG_REGISTRATORI_XONXOFF_streamToFile_Path4 = .GetValue("//REGISTRATORI_XONXOFF_streamToFile_Path4/text()")
                    '--------------------------------------------------------------------------------
                    _VG_ARTICOLI_ALTRO_Attiva = CBool(.GetValue("//ARTICOLI_ALTRO_Attiva/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SITARTICOLI_IMPORT_FROM_FILE_ENABLED = CBool(.GetValue("//SITARTICOLI_import_from_file_enabled/text()"))
                    ' The separator and path texts are stored as read. They come from mixed-case
                    ' element names, and XPath matching is case-sensitive.
                    _VG_SITARTICOLI_IMPORT_FROM_FILE_TYPE_SEPARATOR = .GetValue("//SITARTICOLI_import_from_file_typeSeparator/text()")
                    _VG_SITARTICOLI_IMPORT_FROM_FILE_PATH = .GetValue("//SITARTICOLI_import_from_file_path/text()")
                    '--------------------------------------------------------------------------------
                    _VG_CHIUSURE_FISCALI_SEND_MAIL = CBool(.GetValue("//CHIUSURE_FISCALI_send_mail/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_EPSONFPMATE_XbeforeZ = CBool(.GetValue("//REGISTRATORI_EPSONFPMATE_XbeforeZ/text()"))
                    '----------------------------------------------------------------------
                    '-------------------------------BEGIN CASHGUARD
                    '----------------------------------------------------------------------
                    _VG_CashGuard_Enable = CBool(.GetValue("//CashGuard_Enable/text()"))
                    ' Only the settings are read. Unlike the block that creates an object after
                    ' CashKeeper_CountryCode, this block creates nothing, so _ClassCashGuard stays
                    ' as it was.
                    _VG_CashGuard_TracePath = .GetValue("//CashGuard_TracePath/text()")
                    _VG_CashGuard_ComPort = .GetValue("//CashGuard_ComPort/text()")
                    _VG_CashGuard_IpAddress = .GetValue("//CashGuard_IpAddress/text()")
                    _VG_CashGuard_IpPort = .GetValue("//CashGuard_IpPort/text()")
                    ' Converted with CInt. The declaration comment names 0 and 1, but any integer
                    ' loads.
                    _VG_CashGuard_ConnectionType = CInt(.GetValue("//CashGuard_ConnectionType/text()"))
                    '-------------------------------END CASHGUARD
                    '----------------------------------------------------------------------
                    '-------------------------------BEGIN VNEAutomaticCash
                    '----------------------------------------------------------------------
                    _VG_VNEAutomaticCash_Enable = CBool(.GetValue("//VNEAutomaticCash_Enable/text()"))
                    _VG_VNEAutomaticCash_URL = .GetValue("//VNEAutomaticCash_URL/text()")
                    ' The timeout and polling interval are converted with CInt one after the
                    ' other.
                    _VG_VNEAutomaticCash_Timeout = CInt(.GetValue("//VNEAutomaticCash_Timeout/text()"))
                    _VG_VNEAutomaticCash_PollingInterval = CInt(.GetValue("//VNEAutomaticCash_PollingInterval/text()"))
                    _VG_VNEAutomaticCash_ViewDebug = CBool(.GetValue("//VNEAutomaticCash_ViewDebug/text()"))
                    '-------------------------------END VNEAutomaticCash
                    '----------------------------------------------------------------------
                    _VG_SCONTRINO_APRI_CASSETTO_REG = CBool(.GetValue("//SCONTRINO_APRI_CASSETTO_REG/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_NASCONDI_USCITA = CBool(.GetValue("//SCONTRINO_NASCONDI_USCITA/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA = CBool(.GetValue("//SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_TOUCH_FONT01_NAME = .GetValue("//TOUCH_FONT01_NAME/text()")
                    ' Each size is converted with CInt, so empty text stops the load even when the
                    ' matching font name is present.
                    _VG_TOUCH_FONT01_SIZE = CInt(.GetValue("//TOUCH_FONT01_SIZE/text()"))
                    _VG_TOUCH_FONT02_NAME = .GetValue("//TOUCH_FONT02_NAME/text()")
                    _VG_TOUCH_FONT02_SIZE = CInt(.GetValue("//TOUCH_FONT02_SIZE/text()"))
                    _VG_TOUCH_FONT03_NAME = .GetValue("//TOUCH_FONT03_NAME/text()")
                    _VG_TOUCH_FONT03_SIZE = CInt(.GetValue("//TOUCH_FONT03_SIZE/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_SpostaTavoloSPLIT = CBool(.GetValue("//RISTO_SpostaTavoloSPLIT/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_UsaOperatoreIniziale = CBool(.GetValue("//SCONTRINO_UsaOperatoreIniziale/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_ANAGRAFICA_CONTROLLO_PRZACQ = CBool(.GetValue("//ANAGRAFICA_CONTROLLO_PRZACQ/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_NEW_ORDINI_INVIO_MAIL = CBool(.GetValue("//NEW_ORDINI_INVIO_MAIL/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_MULTIAZ_GEN_DATI = CBool(.GetValue("//MULTIAZ_GEN_DATI/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_MULTIAZ_GEN_DATI_CODFORNITORE = .GetValue("//MULTIAZ_GEN_DATI_CODFORNITORE/text()")
                    '--------------------------------------------------------------------------------
                    _VG_MULTIAZ_GEN_DATI_PREFIXCODE = .GetValue("//MULTIAZ_GEN_DATI_PREFIXCODE/text()")
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_ArticoloPastoUnico = .GetValue("//SCONTRINO_ArticoloPastoUnico/text()")
                    '--------------------------------------------------------------------------------
                    _VG_ZALVONOR_MODE_Enable = CBool(.GetValue("//ZALVONOR_MODE_Enable/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_ImpostaDescrizioneDaGriglia = CBool(.GetValue("//SCONTRINO_ImpostaDescrizioneDaGriglia/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_MsgProdRimossoSuComanda = .GetValue("//SCONTRINO_MsgProdRimossoSuComanda/text()")
                    _VG_CHIUSURE_Custom_Enable = CBool(.GetValue("//CHIUSURE_Custom_Enable/text()"))
                    _VG_DOCUMENTI_GRUPPO_ESCLUSO = .GetValue("//DOCUMENTI_GRUPPO_ESCLUSO/text()")
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_NumGestionaleEnabled = CBool(.GetValue("//SCONTRINO_NumGestionaleEnabled/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_DOCUMENTISTICA_ProdottiNONEsentiSuAttestatiEnabled = CBool(.GetValue("//DOCUMENTISTICA_ProdottiNONEsentiSuAttestatiEnabled/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_EspandiMappa = CInt(.GetValue("//RISTO_EspandiMappa/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_TOUCH_tipoBordoTesto = CInt(.GetValue("//TOUCH_tipoBordoTesto/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_STORICO_SPOSTAMENTI_TIPOOGGETTO = .GetValue("//STORICO_SPOSTAMENTI_TIPOOGGETTO/text()")
                    _VG_STORICO_SPOSTAMENTI_OGGETTOPARTENZA = .GetValue("//STORICO_SPOSTAMENTI_OGGETTOPARTENZA/text()")
                    '--------------------------------------------------------------------------------
                    _VG_VNEAutomaticCash_NoteNumber = CInt(.GetValue("//VNEAutomaticCash_NoteNumber/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_ImpostaRestoObbligatorio = CBool(.GetValue("//SCONTRINO_ImpostaRestoObbligatorio/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_OLIVETTI_InibisciCMDPagamentoContantiSeZero = CBool(.GetValue("//REGISTRATORI_OLIVETTI_InibisciCMDPagamentoContantiSeZero/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_CompensazioneScontoCliente5C = CBool(.GetValue("//SCONTRINO_CompensazioneScontoCliente5C/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_DITRON_NuovaGestioneBP = CBool(.GetValue("//REGISTRATORI_DITRON_NuovaGestioneBP/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_VisualizzaTotaleComplessivo = CBool(.GetValue("//REGISTRATORI_VisualizzaTotaleComplessivo/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_leggi_bilance = CBool(.GetValue("//Leggi_BC_Bilance/text()"))
                    ' Read from Leggi_BC_Bilance_Arrotonda, right after Leggi_BC_Bilance.
                    _VG_leggi_bilance_arrotonda = CBool(.GetValue("//Leggi_BC_Bilance_Arrotonda/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_Leggi_BC_Bilance_ModeQTA = CBool(.GetValue("//Leggi_BC_Bilance_ModeQTA/text()"))
                    ' The decimal count is converted with CInt, with no range check.
                    _VG_Leggi_BC_Bilance_ModeQTA_Decimali = CInt(.GetValue("//Leggi_BC_Bilance_ModeQTA_Decimali/text()"))
                    _VG_Leggi_BC_Bilance_ModePRZ_QTA1 = CBool(.GetValue("//Leggi_BC_Bilance_ModePRZ_QTA1/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_EXPORT_ARTICOLI_BILANCIA_State = CBool(.GetValue("//EXPORT_ARTICOLI_BILANCIA_State/text()"))
                    ' The export and batch file paths are stored as written.
                    _VG_EXPORT_ARTICOLI_BILANCIA_ExportPath = .GetValue("//EXPORT_ARTICOLI_BILANCIA_ExportPath/text()")
                    _VG_EXPORT_ARTICOLI_BILANCIA_BatPath = .GetValue("//EXPORT_ARTICOLI_BILANCIA_BatPath/text()")
                    '--------------------------------------------------------------------------------
                    _VG_CASSETTO_OPERATORE_Enabled = CBool(.GetValue("//CASSETTO_OPERATORE_Enabled/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_CASSETTO_OPERATORE_ConteggioObbligatorio = CBool(.GetValue("//CASSETTO_OPERATORE_ConteggioObbligatorio/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_CASSETTO_OPERATORE_ChiusuraPosticipata = CBool(.GetValue("//CASSETTO_OPERATORE_ChiusuraPosticipata/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_NascondiCorpoProspetto = CBool(.GetValue("//SCONTRINO_NascondiCorpoProspetto/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_ShopRelax_Mode = CInt(.GetValue("//ShopRelax_Mode/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_PREFX_0000000_FIDELITY_Attiva = CBool(.GetValue("//PREFX_0000000_FIDELITY_Attiva/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_Comande_ColoriInvertiti_TITOLO = CBool(.GetValue("//RISTO_Comande_ColoriInvertiti_TITOLO/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto = CBool(.GetValue("//SCONTRINO_Postazione_abilitata_PermessoChiusuraConto/text()"))
                    ' The mode is converted with CInt right after the permission flag.
                    _VG_SCONTRINO_UsaOperatoreInizialeMode = CInt(.GetValue("//SCONTRINO_UsaOperatoreInizialeMode/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_VisualizzaOperatoreDorbeno = CBool(.GetValue("//RISTO_VisualizzaOperatoreDorbeno/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_customItalRetailCompatibility = CBool(.GetValue("//REGISTRATORI_customItalRetailCompatibility/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_GLORYCashEVO_ConsentiResi = CBool(.GetValue("//GLORYCashEVO_ConsentiResi/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_GLORYCashEVO_InibisciAnnullaSuErogazione = CBool(.GetValue("//GLORYCashEVO_InibisciAnnullaSuErogazione/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_GMVENDING_DEVICE_IP_3 = .GetValue("//GMVENDING_DEVICE_IP_3/text()")
                    _VG_GMVENDING_DEVICE_IP_4 = .GetValue("//GMVENDING_DEVICE_IP_4/text()")
                    '--------------------------------------------------------------------------------
                    _VG_GLORYCashEVO_InibisciAnnullaSempre = CBool(.GetValue("//GLORYCashEVO_InibisciAnnullaSempre/text()"))
                    ' Read from NEW_ORDINI_AbilitaVendita, whose spelling differs from the field
                    ' name, between two unrelated flags.
                    _VG_NEW_ORDINI_ABILITA_VENDITA = CBool(.GetValue("//NEW_ORDINI_AbilitaVendita/text()"))
                    _VG_GLORYCashEVO_InibisciChiusuraConInvio = CBool(.GetValue("//GLORYCashEVO_InibisciChiusuraConInvio/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_KICKSTART_MODE = .GetValue("//KICKSTART_MODE/text()")
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_Comande_StampaSempreSuTutte = CBool(.GetValue("//RISTO_Comande_StampaSempreSuTutte/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SafePayTimMsg = CBool(.GetValue("//SafePayTimMsg/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_Comande_RistampaSempreCoperto = CBool(.GetValue("//RISTO_Comande_RistampaSempreCoperto/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_DOCUMENTI_Segue_numerazione_AnnoImpostato = CBool(.GetValue("//DOCUMENTI_Segue_numerazione_AnnoImpostato/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_EDICOLA_Reset_Ean_Enabled = CBool(.GetValue("//EDICOLA_Reset_Ean_Enabled/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_EDICOLA_Reset_Ean_N_mesi = CInt(.GetValue("//EDICOLA_Reset_Ean_N_mesi/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SatisPay_CodPagamento = .GetValue("//SatisPay_CodPagamento/text()")
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_Comande_StampaSempreSuPortaStampante = .GetValue("//RISTO_Comande_StampaSempreSuPortaStampante/text()")
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_ModificaSegnoSuVenditaLibera = CBool(.GetValue("//SCONTRINO_ModificaSegnoSuVenditaLibera/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SMARTEDI_ENABLED_TYPE = CByte(.GetValue("//SMARTEDI_ENABLED_TYPE/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_RISTO_Textures = CBool(.GetValue("//RISTO_Textures/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_ComandaPersonalizzata = CInt(.GetValue("//SCONTRINO_ComandaPersonalizzata/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SatisPay_SecurityBearer = .GetValue("//SatisPay_SecurityBearer/text()")
                    ' The Production flag is read between the bearer text and the two addresses.
                    ' Both addresses are loaded whatever its value.
                    _VG_SatisPay_Production = CBool(.GetValue("//SatisPay_Production/text()"))
                    _VG_SatisPay_Url = .GetValue("//SatisPay_Url/text()")
                    _VG_SatisPay_UrlStaging = .GetValue("//SatisPay_UrlStaging/text()")
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_KUBEF_40114010 = CBool(.GetValue("//REGISTRATORI_KUBEF_40114010/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SelfPay_Enable = CBool(.GetValue("//SelfPay_Enable/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_StampaMessaggioContoEliminato = CBool(.GetValue("//SCONTRINO_StampaMessaggioContoEliminato/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_codicePagamentoContanti = .GetValue("//SCONTRINO_codicePagamentoContanti/text()")
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_StampaProspettoSuReport = CBool(.GetValue("//SCONTRINO_StampaProspettoSuReport/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_EPSONFPMATE_EstensioneFileOutput = .GetValue("//REGISTRATORI_EPSONFPMATE_EstensioneFileOutput/text()")
                    '----------------------------------------------------------------------
                    '-------------------------------BEGIN VeriFone
                    '----------------------------------------------------------------------
                    _VG_VeriFone_State = CBool(.GetValue("//VeriFone_State/text()"))
                    _VG_VeriFone_CodPagamento = .GetValue("//VeriFone_CodPagamento/text()")
                    '--------------------------------------------------------------------------------
                    _VG_VeriFone_ConnessioneSeriale = CBool(.GetValue("//VeriFone_ConnessioneSeriale/text()"))
                    ' The port and parameters are text. Only the Ethernet port, timeout and
                    ' Ticket2Ecr are converted.
                    _VG_VeriFone_ConnessioneSeriale_Porta = .GetValue("//VeriFone_ConnessioneSeriale_Porta/text()")
                    _VG_VeriFone_ConnessioneSeriale_OtherPars = .GetValue("//VeriFone_ConnessioneSeriale_OtherPars/text()")
                    '--------------------------------------------------------------------------------
                    _VG_VeriFone_ConnessioneEthernet_IP = .GetValue("//VeriFone_ConnessioneEthernet_IP/text()")
                    _VG_VeriFone_ConnessioneEthernet_Porta = CInt(.GetValue("//VeriFone_ConnessioneEthernet_Porta/text()"))
                    _VG_VeriFone_SecondiTimeout = CInt(.GetValue("//VeriFone_SecondiTimeout/text()"))
                    _VG_VeriFone_TerminalId = .GetValue("//VeriFone_TerminalId/text()")
                    _VG_VeriFone_Ticket2Ecr = CInt(.GetValue("//VeriFone_Ticket2Ecr/text()"))
                    '-------------------------------END VeriFone
                    '----------------------------------------------------------------------
                    _VG_ModalityPagamenti_NoAdE_Enabled = CBool(.GetValue("//ModalityPagamenti_NoAdE_Enabled/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_TASTO_DUPLICASCONTRINO_State = CByte(.GetValue("//TASTO_DUPLICASCONTRINO_State/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_REGISTRATORI_OLIVETTI_ComandoAggiuntivoSuFiscalClose = .GetValue("//REGISTRATORI_OLIVETTI_ComandoAggiuntivoSuFiscalClose/text()")
                    '--------------------------------------------------------------------------------
                    _VG_WEBUPDATE_Enabled = CBool(.GetValue("//WEBUPDATE_Enabled/text()"))
                    '-------------------------------BEGIN CashDro
                    '----------------------------------------------------------------------
                    _VG_CashDro_Enabled = CBool(.GetValue("//CashDro_Enabled/text()"))
                    _VG_CashDro_IpAddress = .GetValue("//CashDro_IpAddress/text()")
                    _VG_CashDro_TracePath = .GetValue("//CashDro_TracePath/text()")
                    _VG_CashDro_UID = .GetValue("//CashDro_UID/text()")
                    ' The password is stored as read, with no decoding.
                    _VG_CashDro_PWD = .GetValue("//CashDro_PWD/text()")
                    '-------------------------------END CashDro
                    '----------------------------------------------------------------------
                    _VG_ShopRelax_imponiPortaStampanteDesc = .GetValue("//ShopRelax_imponiPortaStampanteDesc/text()")
                    '--------------------------------------------------------------------------------
                    _VG_SELRILIA_ACCONTO_SALDO_SU_FATTURA = CBool(.GetValue("//SELRILIA_ACCONTO_SALDO_SU_FATTURA/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SCONTRINO_ModalitaTastierinoQta = CByte(.GetValue("//SCONTRINO_ModalitaTastierinoQta/text()"))
                    '--------------------------------------------------------------------------------
                    _VG_SafePay_millisecondiPollingEmissione = CInt(.GetValue("//SafePay_millisecondiPollingEmissione/text()"))
                    ' Read with CBool right after the polling interval, far from the rest of its
                    ' block.
                    _VG_SafePay_skipControlloEmissione = CBool(.GetValue("//SafePay_skipControlloEmissione/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_GMVENDING_DEVICE_IP_REMOTE = .GetValue("//GMVENDING_DEVICE_IP_REMOTE/text()")
                    '---------------------------------------------------------------------------------------
                    _VG_GMVENDING_DEVICE_IP_2_REMOTE = .GetValue("//GMVENDING_DEVICE_IP_2_REMOTE/text()")
                    '---------------------------------------------------------------------------------------
                    _VG_GMVENDING_DEVICE_IP_3_REMOTE = .GetValue("//GMVENDING_DEVICE_IP_3_REMOTE/text()")
                    '---------------------------------------------------------------------------------------
                    _VG_GMVENDING_DEVICE_IP_4_REMOTE = .GetValue("//GMVENDING_DEVICE_IP_4_REMOTE/text()")
                    '---------------------------------------------------------------------------------------
                    _VG_MULTIAZ_GEST_DOC_PERIFERICI = CBool(.GetValue("//MULTIAZ_GEST_DOC_PERIFERICI/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_FT_DIFFERITA_FAST = CBool(.GetValue("//FT_DIFFERITA_FAST/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_ZALVONOR_MODE_Export_Sell_Enable = CBool(.GetValue("//ZALVONOR_MODE_Export_Sell_Enable/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_REGISTRATORI_FatturaCortesiaDupliceCopia = CBool(.GetValue("//REGISTRATORI_FatturaCortesiaDupliceCopia/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_REGISTRATORI_RT_Mode = CBool(.GetValue("//REGISTRATORI_RT_Mode/text()"))
                    ' The TypeDescription text is read apart from the rest of its block.
                    _VG_GLORYCashEVO_TypeDescription = .GetValue("//GLORYCashEVO_TypeDescription/text()")
                    ' Both aligners are converted with CInt, with no range check.
                    _VG_REGISTRATORI_allineatoreSecondarioStampaFatturaLarga = CInt(.GetValue("//REGISTRATORI_allineatoreSecondarioStampaFatturaLarga/text()"))
                    _VG_REGISTRATORI_allineatoreSecondarioStampaFatturaStretta = CInt(.GetValue("//REGISTRATORI_allineatoreSecondarioStampaFatturaStretta/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_REGISTRATORI_DITRON_disabilitaRidimensionamento30 = CBool(.GetValue("//REGISTRATORI_DITRON_disabilitaRidimensionamento30/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_REGISTRATORI_OLIVETTI_disabilitaComandoTaglierina115 = CBool(.GetValue("//REGISTRATORI_OLIVETTI_disabilitaComandoTaglierina115/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_MAIL_SOLLECITI_enabled = CBool(.GetValue("//MAIL_SOLLECITI_enabled/text()"))
                    _VG_MAIL_SOLLECITI_Oggetto = .GetValue("//MAIL_SOLLECITI_Oggetto/text()")
                    _VG_MAIL_SOLLECITI_Body = .GetValue("//MAIL_SOLLECITI_Body/text()")
                    ' The password is stored as read, with no decoding.
                    _VG_MAIL_SOLLECITI_pwd = .GetValue("//MAIL_SOLLECITI_pwd/text()")
                    _VG_MAIL_SOLLECITI_usr = .GetValue("//MAIL_SOLLECITI_usr/text()")
                    _VG_MAIL_SOLLECITI_smtp = .GetValue("//MAIL_SOLLECITI_smtp/text()")
                    ' The port is stored as text, unlike the Integer ports read elsewhere in this
                    ' method.
                    _VG_MAIL_SOLLECITI_port = .GetValue("//MAIL_SOLLECITI_port/text()")
                    _VG_MAIL_SOLLECITI_Spett = .GetValue("//MAIL_SOLLECITI_Spett/text()")
                    '---------------------------------------------------------------------------------------
                    _VG_GESTIONE_PAGATO_DOC_enabled = CBool(.GetValue("//GESTIONE_PAGATO_DOC_enabled/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_REGISTRATORI_CustomDll_DebugPath = .GetValue("//REGISTRATORI_CustomDll_DebugPath/text()")
                    '---------------------------------------------------------------------------------------
                    _VG_IXVEREN_DEVICE_IP = .GetValue("//IXVEREN_DEVICE_IP/text()")
                    ' This port is stored as text without conversion, unlike the ports read with
                    ' CInt elsewhere in this method.
                    _VG_IXVEREN_DEVICE_PORT = .GetValue("//IXVEREN_DEVICE_PORT/text()")
                    _VG_IXVEREN_DEVICE_IP_REMOTE = .GetValue("//IXVEREN_DEVICE_IP_REMOTE/text()")
                    _VG_IXVEREN_DEVICE_TIMEOUT_sec = CInt(.GetValue("//IXVEREN_DEVICE_TIMEOUT_sec/text()"))
                    ' The last Boolean read. Only Documenti_SMALL_Type follows, so a failure there
                    ' keeps every earlier field updated while _VG_inizializzazioneAvvenuta is not
                    ' set.
                    _VG_IXVEREN_DEVICE_Riprogramma = CBool(.GetValue("//IXVEREN_DEVICE_Riprogramma/text()"))
                    '---------------------------------------------------------------------------------------
                    _VG_Documenti_SMALL_Type = CInt(.GetValue("//Documenti_SMALL_Type/text()"))

                End With

                ' Set only after every key has been read and converted. Any exception in the block
                ' leaves it False, so True always means a complete load.
                _VG_inizializzazioneAvvenuta = True
            Catch ex As Exception
                ' Rebuilds the failing key name from the last XPath queried by dropping its first
                ' 2 and last 7 characters. For example, "//errMode/text()" is 16 characters long,
                ' and Mid from position 3 for 16 - 9 = 7 characters gives "errMode", which is
                ' shown as <errMode>. The original exception message follows after a blank line.
                Throw New Exception("Chiave XML mancante o errata" & vbCrLf & vbCrLf & _
                "<" & Mid(xml._lastQueryXPath, 3, Len(xml._lastQueryXPath) - 9) & ">" & vbCrLf & vbCrLf & _
                ex.Message)
            End Try

        Catch ex As Exception : Throw ex
        End Try
    End Sub

End Module
