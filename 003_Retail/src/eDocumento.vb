' Builds an electronic invoice in memory, turns it into XML and records that XML in the database,
' either for a new document or by reloading a saved document to regenerate it. The caller fills
' the write-only properties, then calls generaIntestazione and generaCorpo, which fill _eDoc from
' _Cedente, _Cessionario, _DatiGenerali and the two DataTables. salvaXmlOnDb (or AgiornaXmlOnDb
' for a regenerated document) serializes _eDoc through generaDocXml and stores it. The send
' progressive is shared state: generaIntestazione, _pathComplete_ and salvaXmlOnDb all use the
' same _Progressivo, and the first of these to run without one draws it from the database. The
' Shared members take the document code and do not use the instance.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Globalization

''' <summary>
''' Scrive il documento elettronico (FatturaPA 1.2, classi AdE) che eDocumentoLoader rilegge.
''' Uso: New(False, "") per un documento nuovo (il progressivo d'invio lo dà il database), oppure
''' New(True, progressivo) con rigeneraFlussoXmlFromDb per rigenerare un documento salvato; poi
''' _Cedente_, _Cessionario_, _formatoTrasmissione_, _DatiGenerali_, _righeCorpo_,
''' _righeAliquoteIva_, _pathFile_; generaIntestazione, generaCorpo; _codiceDocumentoBELNEZA e
''' salvaXmlOnDb (o AgiornaXmlOnDb). I membri Shared lavorano sul database e sul file a documento
''' già registrato (confermaLogFile, generaFileXml, eliminaDocumento, deleteLogFile).
''' Le righe arrivano con le colonne di ADE_FT_ORDINARIA_DETTAGLIO_LINEE e
''' ADE_FT_ORDINARIA_DATI_RIEPILOGO, come eDocumentoLoader le restituisce.
''' </summary>
Public Class eDocumento
    Implements IDisposable

    ''' <summary>
    ''' Namespace of the invoice root element, bound to the "p" prefix in the constructor so the
    ''' serialized XML carries that prefix.
    ''' </summary>
    Private Const NS_FATTURAPA As String = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"

    ''' <summary>
    ''' Created once per instance in the constructor and reused by both generaDocXml and
    ''' rigeneraFlussoXmlFromDb.
    ''' </summary>
    Private _serializer As XmlSerializer = Nothing
    Private _nameSpace As XmlSerializerNamespaces = Nothing
    Private _eDoc As AdE.FatturaElettronicaType = Nothing
    Private _rigenerazione As Boolean = False
    ''' <summary>
    ''' Empty until the constructor sets it in regeneration, or until Progressivo() fills it on
    ''' first use; every later use in the instance keeps the same value.
    ''' </summary>
    Private _Progressivo As String = String.Empty
    ''' <summary>
    ''' Reset at the start of each salvaXmlOnDb call and filled only when the procedure returns an
    ''' identifier.
    ''' </summary>
    Private _idDBInfoFile As String = String.Empty

    Private _Cedente As Esercente = Nothing
    Private _Cessionario As _Strutture.Cliente
    ''' <summary>
    ''' Only the trimmed, case-insensitive value "B2G" changes anything (see formato), so this
    ''' default gives FPR12.
    ''' </summary>
    Private _formatoTrasmissione As String = "B2B"
    Private _DatiGenerali As _Strutture.ADE_EDocumentoDatiGenerali
    Private _righeCorpo As DataTable = Nothing
    Private _righeAliquoteIva As DataTable = Nothing
    Private _datiOrdineAcquisto As Dictionary(Of String, String) = Nothing
    Private _dataScadenzaEnabled As Boolean = False
    Private _dataScadenzaPagamento As String = String.Empty
    Private _pathFile As String = String.Empty

    ''' <summary>Codice del documento (DOCUMENTI) a cui il file si lega in salvaXmlOnDb.</summary>
    Public _codiceDocumentoBELNEZA As String = String.Empty
    ''' <summary>Fattura differita: le righe portano i DDT (colonne NUMERODDT, DATADDT) in DatiDDT.</summary>
    Public _isDifferita As Boolean = False

#Region "Proprietà"
    Public WriteOnly Property _Cedente_() As Esercente
        Set(ByVal value As Esercente)
            _Cedente = value
        End Set
    End Property
    Public WriteOnly Property _Cessionario_() As _Strutture.Cliente
        Set(ByVal value As _Strutture.Cliente)
            _Cessionario = value
        End Set
    End Property
    ''' <summary>"B2G" verso la pubblica amministrazione (FPA12), altrimenti FPR12.</summary>
    Public WriteOnly Property _formatoTrasmissione_() As String
        Set(ByVal value As String)
            _formatoTrasmissione = value
        End Set
    End Property
    Public WriteOnly Property _DatiGenerali_() As _Strutture.ADE_EDocumentoDatiGenerali
        Set(ByVal value As _Strutture.ADE_EDocumentoDatiGenerali)
            _DatiGenerali = value
        End Set
    End Property
    Public WriteOnly Property _righeCorpo_() As DataTable
        Set(ByVal value As DataTable)
            _righeCorpo = value
        End Set
    End Property
    Public WriteOnly Property _righeAliquoteIva_() As DataTable
        Set(ByVal value As DataTable)
            _righeAliquoteIva = value
        End Set
    End Property
    ''' <summary>Chiavi ORDINE, CUP, CIG (come eDocumentoLoader.DatiOrdineAcquisto).</summary>
    Public WriteOnly Property _datiOrdineAcquisto_() As Dictionary(Of String, String)
        Set(ByVal value As Dictionary(Of String, String))
            _datiOrdineAcquisto = value
        End Set
    End Property
    Public WriteOnly Property _dataScadenzaEnabled_() As Boolean
        Set(ByVal value As Boolean)
            _dataScadenzaEnabled = value
        End Set
    End Property
    ''' <summary>Data di scadenza del pagamento già nel formato aaaa-mm-gg (ADE_FormattaData).</summary>
    Public WriteOnly Property _dataScadenzaPagamento_() As String
        Set(ByVal value As String)
            _dataScadenzaPagamento = value
        End Set
    End Property
    ''' <summary>Cartella radice dei file dell'esercente (_FE_PathFile).</summary>
    Public WriteOnly Property _pathFile_() As String
        Set(ByVal value As String)
            _pathFile = value.Trim
        End Set
    End Property

    ''' <summary>
    ''' Percorsi completi "Xml" e "Pdf" del documento: la cartella dell'esercente suddivisa come
    ''' _FE_cmbCartelle (EsercenteFilesOnDisk) per la data del documento, e il nome
    ''' IT&lt;partita iva&gt;_&lt;progressivo&gt;.xml (.pdf). Crea la cartella se manca.
    ''' </summary>
    Public ReadOnly Property _pathComplete_() As Dictionary(Of String, String)
        Get
            Dim result As New Dictionary(Of String, String)
            Try
                ' Reading this property before generaIntestazione draws the progressive here, and
                ' generaIntestazione then reuses it instead of drawing a second one.
                If _Progressivo = String.Empty Then _Progressivo = Progressivo()
                Dim cartella As String
                ' The folder layout (type, day split, document date) is delegated to
                ' EsercenteFilesOnDisk; this class only supplies its inputs.
                Using files As New EsercenteFilesOnDisk
                    files._tipologia_ = _Cedente._FE_cmbCartelle
                    files._inputPath_ = _pathFile
                    files._dividiXgg_ = _Cedente._FE_DividiPathXgg
                    files._data_ = _DatiGenerali.Data
                    ' Eight-digit year, month, day form of the same document date passed as
                    ' _data_.
                    files._dataStr_ = Format(_DatiGenerali.Data, "yyyyMMdd")
                    cartella = files.path()
                End Using
                ' The folder is created here, so a caller can write both files straight away.
                If Not Directory.Exists(cartella) Then Directory.CreateDirectory(cartella)
                ' Both paths share one base name from nomeFile(), differing only in the extension.
                result.Add("Xml", cartella & nomeFile() & ".xml")
                result.Add("Pdf", cartella & nomeFile() & ".pdf")
            Catch ex As Exception
                ' On failure the dictionary is returned with only the entries added before the
                ' error, possibly none, so callers must check for the "Xml" and "Pdf" keys.
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            End Try
            Return result
        End Get
    End Property

    ''' <summary>UNIVOCO della riga del file nel database, dato da salvaXmlOnDb.</summary>
    Public ReadOnly Property _idDBInfoFile_() As String
        Get
            Return _idDBInfoFile
        End Get
    End Property

    ''' <summary>Il documento in memoria (Nothing finché non è generato o rigenerato).</summary>
    Public ReadOnly Property _eDoc_() As AdE.FatturaElettronicaType
        Get
            Return _eDoc
        End Get
    End Property
#End Region

    ''' <param name="rigenerazione">True quando si rigenera un documento già salvato.</param>
    ''' <param name="progressivoInvio">Il progressivo d'invio del documento da rigenerare.</param>
    Public Sub New(ByVal rigenerazione As Boolean, ByVal progressivoInvio As String)
        Try
            ' The serializer is built for the root type only; the namespace list below is passed
            ' on every Serialize call.
            _serializer = New XmlSerializer(GetType(AdE.FatturaElettronicaType))
            _nameSpace = New XmlSerializerNamespaces
            _nameSpace.Add("p", NS_FATTURAPA)
            _nameSpace.Add("ds", "http://www.w3.org/2000/09/xmldsig#")
            _nameSpace.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
            _rigenerazione = rigenerazione
            ' Outside regeneration the argument is ignored and the progressive is drawn later from
            ' the database.
            If rigenerazione Then _Progressivo = progressivoInvio.Trim
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Generazione"

    ''' <summary>
    ''' FatturaElettronicaHeader: trasmissione, cedente, rappresentante fiscale, cessionario,
    ''' terzo intermediario. In rigenerazione sostituisce solo l'intestazione del documento letto.
    ''' </summary>
    Public Function generaIntestazione(ByRef errGestito As String) As Boolean
        Try
            ' Each guard below returns False with a readable message in errGestito before any part
            ' of the header is built.
            If IsNothing(_Cedente) Then
                errGestito = "Esercente non impostato"
                Return False
            End If
            ' XXXX is the value this code treats as "regime not chosen".
            If _Cedente._DA_regimeFiscale = AdE.RegimeFiscaleType.XXXX Then
                errGestito = "Regime fiscale dell'esercente non impostato"
                Return False
            End If
            If _Progressivo = String.Empty Then _Progressivo = Progressivo()
            ' Progressivo() returns empty on any database error, so a second empty check is how
            ' that failure surfaces here.
            If _Progressivo = String.Empty Then
                errGestito = "Errore nella generazione del progressivo Invio"
                Return False
            End If

            ' In regeneration _eDoc already holds the document read by rigeneraFlussoXmlFromDb, so
            ' only the header is rebuilt and the loaded body stays unless generaCorpo is called
            ' too.
            If IsNothing(_eDoc) Then _eDoc = New AdE.FatturaElettronicaType
            ' The version attribute and FormatoTrasmissione are both taken from formato(), so they
            ' always agree.
            _eDoc.versione = formato()
            ' The header is always replaced with a new object, never merged with one read from the
            ' database.
            _eDoc.FatturaElettronicaHeader = New AdE.FatturaElettronicaHeaderType

            With _eDoc.FatturaElettronicaHeader
                'DATI TRASMISSIONE
                .DatiTrasmissione = New AdE.DatiTrasmissioneType
                With .DatiTrasmissione
                    ' Country and code fall back to the _DA_ fields independently, so a
                    ' trasmittente can combine an _FE_ country with a _DA_ code.
                    .IdTrasmittente = idFiscale(IIf(testo(_Cedente._FE_paeseAssegnante) = String.Empty, _Cedente._DA_paeseAssegnante, _Cedente._FE_paeseAssegnante), IIf(testo(_Cedente._FE_codice) = String.Empty, _Cedente._DA_codice, _Cedente._FE_codice))
                    .ProgressivoInvio = _Progressivo
                    .FormatoTrasmissione = formato()
                    Dim destinatario As String = testo(_Cessionario.ADE_CodiceDestinatario).ToUpper
                    ' A customer without a recipient code gets a fixed default code chosen by the
                    ' transmission format.
                    If destinatario = String.Empty Then destinatario = IIf(formato() = AdE.FormatoTrasmissioneType.FPA12, "999999", "0000000")
                    .CodiceDestinatario = destinatario
                    ' The contacts block is created only when at least one of phone or mail is
                    ' present, so no empty element is serialized.
                    If testo(_Cedente._FE_telefono) <> String.Empty OrElse testo(_Cedente._FE_mail) <> String.Empty Then
                        .ContattiTrasmittente = New AdE.ContattiTrasmittenteType
                        If testo(_Cedente._FE_telefono) <> String.Empty Then .ContattiTrasmittente.Telefono = testo(_Cedente._FE_telefono)
                        If testo(_Cedente._FE_mail) <> String.Empty Then .ContattiTrasmittente.Email = testo(_Cedente._FE_mail)
                    End If
                    ' La PEC del cliente: eDocumentoLoader.Cessionario la rilegge nel campo fax.
                    If destinatario = "0000000" AndAlso testo(_Cessionario.fax).Contains("@") Then .PECDestinatario = testo(_Cessionario.fax)
                End With

                'CEDENTE PRESTATORE
                .CedentePrestatore = New AdE.CedentePrestatoreType
                With .CedentePrestatore
                    .DatiAnagrafici = New AdE.DatiAnagraficiCedenteType
                    ' The cedente's VAT id always comes from the _DA_ fields, unlike the
                    ' trasmittente above, which prefers the _FE_ ones.
                    .DatiAnagrafici.IdFiscaleIVA = idFiscale(_Cedente._DA_paeseAssegnante, _Cedente._DA_codice)
                    If testo(_Cedente._DA_cFiscale) <> String.Empty Then .DatiAnagrafici.CodiceFiscale = testo(_Cedente._DA_cFiscale)
                    .DatiAnagrafici.Anagrafica = anagrafica(_Cedente._personaGiuridica, _Cedente._DA_denominazione, _Cedente._DA_nome, _Cedente._DA_cognome, _Cedente._DA_titolo, _Cedente._DA_eoriCode)
                    .DatiAnagrafici.RegimeFiscale = _Cedente._DA_regimeFiscale
                    .Sede = indirizzo(_Cedente._DA_indirizzo, _Cedente._DA_numCivico, _Cedente._DA_cap, _Cedente._DA_comune, _Cedente._DA_prov, _Cedente._DA_nazione)
                    If _Cedente._SO_enabled Then .StabileOrganizzazione = indirizzo(_Cedente._SO_indirizzo, _Cedente._SO_numCivico, _Cedente._SO_cap, _Cedente._SO_comune, _Cedente._SO_prov, _Cedente._SO_nazione)
                    If _Cedente._REA_enabled Then
                        .IscrizioneREA = New AdE.IscrizioneREAType
                        .IscrizioneREA.Ufficio = testo(_Cedente._REA_ufficioCode)
                        .IscrizioneREA.NumeroREA = testo(_Cedente._REA_numero)
                        If testo(_Cedente._REA_capSociale) <> String.Empty Then
                            ' Share capital is written with exactly two decimals, for example
                            ' "10000" becomes "10000.00".
                            .IscrizioneREA.CapitaleSociale = importo(_Cedente._REA_capSociale, 2, 2)
                            .IscrizioneREA.CapitaleSocialeSpecified = True
                        End If
                        ' XX is treated as "not chosen", so SocioUnico is left out and its
                        ' Specified flag stays False.
                        If _Cedente._REA_socioUnico <> AdE.SocioUnicoType.XX Then
                            .IscrizioneREA.SocioUnico = _Cedente._REA_socioUnico
                            .IscrizioneREA.SocioUnicoSpecified = True
                        End If
                        ' When REA is enabled, StatoLiquidazione is always written; an unset value
                        ' (XX) is sent as LN.
                        .IscrizioneREA.StatoLiquidazione = IIf(_Cedente._REA_statoLiquidazione = AdE.StatoLiquidazioneType.XX, AdE.StatoLiquidazioneType.LN, _Cedente._REA_statoLiquidazione)
                    End If
                    ' Same rule as the transmission contacts: the block appears only if phone, fax
                    ' or mail is filled.
                    If testo(_Cedente._DA_telefono) <> String.Empty OrElse testo(_Cedente._DA_fax) <> String.Empty OrElse testo(_Cedente._DA_mail) <> String.Empty Then
                        .Contatti = New AdE.ContattiType
                        If testo(_Cedente._DA_telefono) <> String.Empty Then .Contatti.Telefono = testo(_Cedente._DA_telefono)
                        If testo(_Cedente._DA_fax) <> String.Empty Then .Contatti.Fax = testo(_Cedente._DA_fax)
                        If testo(_Cedente._DA_mail) <> String.Empty Then .Contatti.Email = testo(_Cedente._DA_mail)
                    End If
                End With

                'RAPPRESENTANTE FISCALE DEL CEDENTE
                If _Cedente._RF_enabled Then
                    .RappresentanteFiscale = New AdE.RappresentanteFiscaleType
                    .RappresentanteFiscale.DatiAnagrafici = New AdE.DatiAnagraficiRappresentanteType
                    .RappresentanteFiscale.DatiAnagrafici.IdFiscaleIVA = idFiscale(_Cedente._RF_paeseAssegnante, _Cedente._RF_codice)
                    If testo(_Cedente._RF_cFiscale) <> String.Empty Then .RappresentanteFiscale.DatiAnagrafici.CodiceFiscale = testo(_Cedente._RF_cFiscale)
                    .RappresentanteFiscale.DatiAnagrafici.Anagrafica = anagrafica(_Cedente._RF_personaGiuridica, _Cedente._RF_denominazione, _Cedente._RF_nome, _Cedente._RF_cognome, _Cedente._RF_titolo, _Cedente._RF_eoriCode)
                End If

                'CESSIONARIO COMMITTENTE
                .CessionarioCommittente = New AdE.CessionarioCommittenteType
                With .CessionarioCommittente
                    .DatiAnagrafici = New AdE.DatiAnagraficiCessionarioType
                    ' The VAT id is written only when the customer has a partita IVA; an empty
                    ' country defaults to "IT".
                    If testo(_Cessionario.piva) <> String.Empty Then .DatiAnagrafici.IdFiscaleIVA = idFiscale(IIf(testo(_Cessionario.ADE_PaeseAssegnante) = String.Empty, "IT", _Cessionario.ADE_PaeseAssegnante), _Cessionario.piva)
                    If testo(_Cessionario.codfisc) <> String.Empty Then .DatiAnagrafici.CodiceFiscale = testo(_Cessionario.codfisc).ToUpper
                    ' The header built so far stays on _eDoc when this returns False, so the
                    ' caller must not go on to serialize after a False result.
                    If IsNothing(.DatiAnagrafici.IdFiscaleIVA) AndAlso IsNothing(.DatiAnagrafici.CodiceFiscale) Then
                        errGestito = "Il cliente non ha né partita IVA né codice fiscale"
                        Return False
                    End If
                    ' The customer is treated as a company when it is not a natural person or has
                    ' no surname; anagrafica still falls back to Nome/Cognome if the denomination
                    ' is empty.
                    .DatiAnagrafici.Anagrafica = anagrafica(Not _Cessionario.ADE_PersonaFisica OrElse testo(_Cessionario.cognome) = String.Empty, _Cessionario.denominazione, _Cessionario.nome, _Cessionario.cognome, String.Empty, String.Empty)
                    ' An empty nation defaults to "IT", which also allows indirizzo to write the
                    ' province.
                    .Sede = indirizzo(_Cessionario.via, _Cessionario.ADE_NumeroCivico, _Cessionario.cap, _Cessionario.nomecomune, _Cessionario.prov, IIf(testo(_Cessionario.ADE_Nazione) = String.Empty, "IT", _Cessionario.ADE_Nazione))
                    If _Cessionario.ADE_SpecificaStabileOrganizzazione Then .StabileOrganizzazione = indirizzo(_Cessionario.ADE_STAORG_Via, _Cessionario.ADE_STAORG_NumeroCivico, _Cessionario.ADE_STAORG_CAP, _Cessionario.ADE_STAORG_NomeComune, _Cessionario.ADE_STAORG_Provincia, _Cessionario.ADE_STAORG_Nazione)
                    If _Cessionario.ADE_SpecificaRappresentanteFiscale Then
                        .RappresentanteFiscale = New AdE.RappresentanteFiscaleCessionarioType
                        .RappresentanteFiscale.IdFiscaleIVA = idFiscale(_Cessionario.ADE_RAPFIS_Nazione, _Cessionario.ADE_RAPFIS_IdCodice)
                        If testo(_Cessionario.ADE_RAPFIS_Denominazione) <> String.Empty Then
                            ' Items and ItemsElementName are parallel arrays, so each value needs
                            ' a matching element name at the same index.
                            .RappresentanteFiscale.Items = New String() {testo(_Cessionario.ADE_RAPFIS_Denominazione)}
                            .RappresentanteFiscale.ItemsElementName = New AdE.ItemsChoiceType1() {AdE.ItemsChoiceType1.Denominazione}
                        Else
                            .RappresentanteFiscale.Items = New String() {testo(_Cessionario.ADE_RAPFIS_Nome), testo(_Cessionario.ADE_RAPFIS_Cognome)}
                            .RappresentanteFiscale.ItemsElementName = New AdE.ItemsChoiceType1() {AdE.ItemsChoiceType1.Nome, AdE.ItemsChoiceType1.Cognome}
                        End If
                    End If
                End With

                'TERZO INTERMEDIARIO O SOGGETTO EMITTENTE
                If _Cedente._SE_enabled Then
                    .TerzoIntermediarioOSoggettoEmittente = New AdE.TerzoIntermediarioSoggettoEmittenteType
                    .TerzoIntermediarioOSoggettoEmittente.DatiAnagrafici = New AdE.DatiAnagraficiTerzoIntermediarioType
                    .TerzoIntermediarioOSoggettoEmittente.DatiAnagrafici.IdFiscaleIVA = idFiscale(_Cedente._SE_paeseAssegnante, _Cedente._SE_codice)
                    If testo(_Cedente._SE_cFiscale) <> String.Empty Then .TerzoIntermediarioOSoggettoEmittente.DatiAnagrafici.CodiceFiscale = testo(_Cedente._SE_cFiscale)
                    .TerzoIntermediarioOSoggettoEmittente.DatiAnagrafici.Anagrafica = anagrafica(_Cedente._SE_personaGiuridica, _Cedente._SE_denominazione, _Cedente._SE_nome, _Cedente._SE_cognome, _Cedente._SE_titolo, _Cedente._SE_eoriCode)
                End If
                ' The emitting subject is written only when it is enabled and a type other than XX
                ' is chosen.
                If _Cedente._SEM_enabled AndAlso _Cedente._SEM_tipoSoggetto <> AdE.SoggettoEmittenteType.XX Then
                    .SoggettoEmittente = _Cedente._SEM_tipoSoggetto
                    .SoggettoEmittenteSpecified = True
                End If
            End With

            ' Reaching here means every guard passed; any unexpected exception above returns False
            ' without a message in errGestito.
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' FatturaElettronicaBody: dati generali (tipo, data, numero con il sezionale dell'esercente,
    ''' totale, causale, ordine d'acquisto, DDT della differita), linee, riepiloghi IVA, pagamento.
    ''' </summary>
    Public Function generaCorpo(ByRef errGestito As String) As Boolean
        Try
            ' The body can be generated before the header, because _eDoc is created here when
            ' missing.
            If IsNothing(_eDoc) Then _eDoc = New AdE.FatturaElettronicaType
            ' Both the line table and the VAT summary table must hold at least one row, or nothing
            ' is built.
            If IsNothing(_righeCorpo) OrElse _righeCorpo.Rows.Count = 0 Then
                errGestito = "Il documento non ha righe"
                Return False
            End If
            If IsNothing(_righeAliquoteIva) OrElse _righeAliquoteIva.Rows.Count = 0 Then
                errGestito = "Il documento non ha il riepilogo IVA"
                Return False
            End If

            Dim corpo As New AdE.FatturaElettronicaBodyType
            corpo.DatiGenerali = New AdE.DatiGeneraliType
            corpo.DatiGenerali.DatiGeneraliDocumento = New AdE.DatiGeneraliDocumentoType
            With corpo.DatiGenerali.DatiGeneraliDocumento
                ' An unknown type name makes tipoDocumento throw, and the Catch below turns that
                ' into errGestito.
                .TipoDocumento = tipoDocumento(testo(_DatiGenerali.TipoDocumento))
                ' An empty currency defaults to "EUR".
                .Divisa = IIf(testo(_DatiGenerali.Divisa) = String.Empty, "EUR", testo(_DatiGenerali.Divisa))
                ' Only the date part is kept, so any time of day on _DatiGenerali.Data is dropped.
                .Data = _DatiGenerali.Data.Date
                Dim numero As String = testo(_DatiGenerali.Numero)
                If numero = String.Empty Then
                    errGestito = "Numero documento non impostato"
                    Return False
                End If
                ' The sezionale is put before the number when _FE_TipoSezionale is True and after
                ' it otherwise: number "15" with sezionale "A" gives "A15" or "15A".
                .Numero = IIf(_Cedente._FE_TipoSezionale, testo(_Cedente._FE_sezionale) & numero, numero & testo(_Cedente._FE_sezionale))
                If testo(_DatiGenerali.ImportoTotaleDocumento) <> String.Empty Then
                    .ImportoTotaleDocumento = importo(_DatiGenerali.ImportoTotaleDocumento, 2, 2)
                    .ImportoTotaleDocumentoSpecified = True
                End If
                ' A rounding that is empty or equal to zero is left out of the XML.
                If testo(_DatiGenerali.Arrotondamento) <> String.Empty AndAlso decimale(_DatiGenerali.Arrotondamento) <> 0 Then
                    .Arrotondamento = importo(_DatiGenerali.Arrotondamento, 2, 8)
                    .ArrotondamentoSpecified = True
                End If
                ' Causale is sent as a single element cut to 200 characters.
                If testo(_DatiGenerali.Causale) <> String.Empty Then .Causale = New String() {Left(testo(_DatiGenerali.Causale), 200)}
            End With

            'DATI ORDINE ACQUISTO
            If Not IsNothing(_datiOrdineAcquisto) AndAlso _datiOrdineAcquisto.ContainsKey("ORDINE") AndAlso testo(_datiOrdineAcquisto("ORDINE")) <> String.Empty Then
                Dim ordine As New AdE.DatiDocumentiCorrelatiType
                ordine.IdDocumento = testo(_datiOrdineAcquisto("ORDINE"))
                If _datiOrdineAcquisto.ContainsKey("CUP") AndAlso testo(_datiOrdineAcquisto("CUP")) <> String.Empty Then ordine.CodiceCUP = testo(_datiOrdineAcquisto("CUP"))
                If _datiOrdineAcquisto.ContainsKey("CIG") AndAlso testo(_datiOrdineAcquisto("CIG")) <> String.Empty Then ordine.CodiceCIG = testo(_datiOrdineAcquisto("CIG"))
                corpo.DatiGenerali.DatiOrdineAcquisto = New List(Of AdE.DatiDocumentiCorrelatiType) From {ordine}
            End If

            'DETTAGLIO LINEE
            corpo.DatiBeniServizi = New AdE.DatiBeniServiziType
            corpo.DatiBeniServizi.DettaglioLinee = New List(Of AdE.DettaglioLineeType)
            Dim ddt As New List(Of AdE.DatiDDTType)
            ' The counter advances on every row, so when NUMEROLINEA is missing the lines are
            ' numbered 1, 2, 3 in table order.
            Dim numeroLinea As Integer = 0
            For Each r As DataRow In _righeCorpo.Rows
                numeroLinea += 1
                Dim linea As New AdE.DettaglioLineeType
                With linea
                    .NumeroLinea = If(colonna(r, "NUMEROLINEA") = String.Empty, numeroLinea, CInt(decimale(colonna(r, "NUMEROLINEA"))))
                    Dim tipoCessione As String = colonna(r, "TIPOCESSIONE").ToUpper
                    ' The upper-cased text must match an enum name exactly; an empty or unknown
                    ' value leaves the field out instead of failing.
                    If [Enum].IsDefined(GetType(AdE.TipoCessionePrestazioneType), tipoCessione) Then
                        .TipoCessionePrestazione = [Enum].Parse(GetType(AdE.TipoCessionePrestazioneType), tipoCessione)
                        .TipoCessionePrestazioneSpecified = True
                    End If
                    If colonna(r, "CODICETIPO") <> String.Empty AndAlso colonna(r, "CODICEVALORE") <> String.Empty Then
                        .CodiceArticolo = New List(Of AdE.CodiceArticoloType) From {New AdE.CodiceArticoloType With {.CodiceTipo = colonna(r, "CODICETIPO"), .CodiceValore = colonna(r, "CODICEVALORE")}}
                    End If
                    ' An empty description is sent as "." and any description is cut to 1000
                    ' characters.
                    .Descrizione = Left(IIf(colonna(r, "DESCRIZIONE") = String.Empty, ".", colonna(r, "DESCRIZIONE")), 1000)
                    If colonna(r, "QUANTITA") <> String.Empty Then
                        ' Quantities keep two to eight decimals, for example "3" gives "3.00" and
                        ' "1,125" gives "1.125".
                        .Quantita = importo(colonna(r, "QUANTITA"), 2, 8)
                        .QuantitaSpecified = True
                    End If
                    If colonna(r, "UNITAMISURA") <> String.Empty Then .UnitaMisura = colonna(r, "UNITAMISURA")
                    If colonna(r, "DATAINIZIO") <> String.Empty Then
                        ' CDate parses with the current culture, so the column must hold a date in
                        ' a form that culture accepts.
                        .DataInizioPeriodo = CDate(colonna(r, "DATAINIZIO"))
                        .DataInizioPeriodoSpecified = True
                    End If
                    If colonna(r, "DATAFINE") <> String.Empty Then
                        .DataFinePeriodo = CDate(colonna(r, "DATAFINE"))
                        .DataFinePeriodoSpecified = True
                    End If
                    ' PREZZOUNITARIO is required: a missing column gives an empty string, decimale
                    ' throws, and the Catch reports the error through errGestito.
                    .PrezzoUnitario = importo(colonna(r, "PREZZOUNITARIO"), 2, 8)
                    ' VALSCMAG: percentuale con segno, "-" sconto e "+" maggiorazione.
                    Dim variazione As String = colonna(r, "VALSCMAG").Replace("%", String.Empty)
                    ' A "-10%" value becomes "-10", which gives Tipo SC with Percentuale "10.00";
                    ' "+5,5" gives MG with "5.50"; zero adds nothing.
                    If variazione <> String.Empty AndAlso decimale(variazione) <> 0 Then
                        Dim sm As New AdE.ScontoMaggiorazioneType
                        sm.Tipo = IIf(decimale(variazione) < 0, AdE.TipoScontoMaggiorazioneType.SC, AdE.TipoScontoMaggiorazioneType.MG)
                        ' The absolute value is turned back into invariant text so importo can
                        ' parse and format it again.
                        sm.Percentuale = importo(Math.Abs(decimale(variazione)).ToString(CultureInfo.InvariantCulture), 2, 2)
                        sm.PercentualeSpecified = True
                        .ScontoMaggiorazione = New List(Of AdE.ScontoMaggiorazioneType) From {sm}
                    End If
                    ' The line total is taken as given from the row; it is not recomputed from
                    ' price, quantity or discount.
                    .PrezzoTotale = importo(colonna(r, "PREZZOTOTALE"), 2, 8)
                    ' The percent sign is stripped, so "22%" becomes "22.00"; this column is
                    ' required like PREZZOUNITARIO.
                    .AliquotaIVA = importo(colonna(r, "ALIQIVA").Replace("%", String.Empty), 2, 2)
                    If colonna(r, "NATURA_IVA") <> String.Empty Then
                        ' Natura is parsed without a check, so a value that is not an enum name
                        ' throws and ends generaCorpo with an error message.
                        .Natura = [Enum].Parse(GetType(AdE.NaturaType), colonna(r, "NATURA_IVA"))
                        .NaturaSpecified = True
                    End If
                End With
                corpo.DatiBeniServizi.DettaglioLinee.Add(linea)

                ' Fattura differita: ogni riga dice il DDT da cui viene.
                If _isDifferita AndAlso colonna(r, "NUMERODDT") <> String.Empty Then
                    Dim numeroDDT As String = colonna(r, "NUMERODDT")
                    ' Once NUMERODDT is present, DATADDT must be present and parseable too, or
                    ' CDate throws.
                    Dim dataDDT As Date = CDate(colonna(r, "DATADDT"))
                    ' DDTs are grouped by number and date together, so two rows of the same DDT
                    ' share one entry.
                    Dim d As AdE.DatiDDTType = ddt.Find(Function(x) x.NumeroDDT = numeroDDT AndAlso x.DataDDT = dataDDT)
                    If IsNothing(d) Then
                        d = New AdE.DatiDDTType With {.NumeroDDT = numeroDDT, .DataDDT = dataDDT, .RiferimentoNumeroLinea = New String() {}}
                        ddt.Add(d)
                    End If
                    ' The reference array is rebuilt on every addition: rows 1 and 2 of the same
                    ' DDT give RiferimentoNumeroLinea {"1", "2"}.
                    Dim linee As New List(Of String)(d.RiferimentoNumeroLinea)
                    linee.Add(linea.NumeroLinea.ToString)
                    d.RiferimentoNumeroLinea = linee.ToArray
                End If
            Next
            ' DatiDDT is set only when at least one DDT was collected, so immediate invoices carry
            ' no empty element.
            If ddt.Count > 0 Then corpo.DatiGenerali.DatiDDT = ddt

            'DATI RIEPILOGO
            corpo.DatiBeniServizi.DatiRiepilogo = New List(Of AdE.DatiRiepilogoType)
            For Each r As DataRow In _righeAliquoteIva.Rows
                Dim riepilogo As New AdE.DatiRiepilogoType
                With riepilogo
                    ' The summary table names its rate column ALIQUOTAIVA, not ALIQIVA as in the
                    ' line table.
                    .AliquotaIVA = importo(colonna(r, "ALIQUOTAIVA").Replace("%", String.Empty), 2, 2)
                    If colonna(r, "NATURA_IVA") <> String.Empty Then
                        .Natura = [Enum].Parse(GetType(AdE.NaturaType), colonna(r, "NATURA_IVA"))
                        .NaturaSpecified = True
                    End If
                    If colonna(r, "ARROTONDAMENTO") <> String.Empty AndAlso decimale(colonna(r, "ARROTONDAMENTO")) <> 0 Then
                        .Arrotondamento = importo(colonna(r, "ARROTONDAMENTO"), 2, 8)
                        .ArrotondamentoSpecified = True
                    End If
                    ' Taxable amount and tax are required and always written with exactly two
                    ' decimals.
                    .ImponibileImporto = importo(colonna(r, "IMPONIBILEIMPORTO"), 2, 2)
                    .Imposta = importo(colonna(r, "IMPOSTA"), 2, 2)
                    ' X è la voce "nessuna esigibilità" delle liste: non si scrive.
                    Dim esigibilita As String = colonna(r, "ESIGIBILITA").ToUpper
                    ' The upper-cased value must also match an enum name exactly; anything else
                    ' leaves EsigibilitaIVA out.
                    If esigibilita <> String.Empty AndAlso esigibilita <> "X" AndAlso [Enum].IsDefined(GetType(AdE.EsigibilitaIVAType), esigibilita) Then
                        .EsigibilitaIVA = [Enum].Parse(GetType(AdE.EsigibilitaIVAType), esigibilita)
                        .EsigibilitaIVASpecified = True
                    End If
                    ' The normative reference is cut to 100 characters.
                    If colonna(r, "RIF_NORMATIVO") <> String.Empty Then .RiferimentoNormativo = Left(colonna(r, "RIF_NORMATIVO"), 100)
                End With
                corpo.DatiBeniServizi.DatiRiepilogo.Add(riepilogo)
            Next

            'DATI PAGAMENTO
            Dim pagamento As New AdE.DatiPagamentoType
            ' Payment terms and mode come from the customer record, not from the document data.
            pagamento.CondizioniPagamento = _Cessionario.ADE_CodeCondizionePagamento
            Dim dettaglio As New AdE.DettaglioPagamentoType
            With dettaglio
                .ModalitaPagamento = _Cessionario.ADE_CodeModalitaPagamento
                ' The due date is written as given, so it must already be in the XML date form; it
                ' is skipped when the flag is off or the text is empty.
                If _dataScadenzaEnabled AndAlso testo(_dataScadenzaPagamento) <> String.Empty Then
                    .DataScadenzaPagamento = testo(_dataScadenzaPagamento)
                    .DataScadenzaPagamentoSpecified = True
                End If
                ' An empty payment amount falls back to the document total; if both are empty,
                ' decimale throws and generaCorpo fails.
                .ImportoPagamento = importo(IIf(testo(_DatiGenerali.ImportoPagamento) = String.Empty, _DatiGenerali.ImportoTotaleDocumento, _DatiGenerali.ImportoPagamento), 2, 2)
                ' Spaces are removed and letters upper-cased, so "it60 x054" becomes "IT60X054".
                If testo(_Cedente._DA_Iban) <> String.Empty Then .IBAN = testo(_Cedente._DA_Iban).Replace(" ", String.Empty).ToUpper
            End With
            pagamento.DettaglioPagamento = New List(Of AdE.DettaglioPagamentoType) From {dettaglio}
            corpo.DatiPagamento = New List(Of AdE.DatiPagamentoType) From {pagamento}

            ' Any body already on _eDoc, including one read in regeneration, is replaced by this
            ' single body.
            _eDoc.FatturaElettronicaBody = New List(Of AdE.FatturaElettronicaBodyType) From {corpo}
            Return True
        Catch ex As Exception
            errGestito = "Errore nei dati del documento: " & ex.Message
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>Il testo XML del documento in memoria (UTF-8, con dichiarazione).</summary>
    Public Function generaDocXml(ByRef docXml As String) As Boolean
        Try
            Using ms As New MemoryStream
                ' UTF8Encoding(False) writes no byte order mark, while the XML declaration is
                ' still kept.
                Dim xws As New XmlWriterSettings With {.OmitXmlDeclaration = False, .Indent = True, .Encoding = New UTF8Encoding(False)}
                Using writer As XmlWriter = XmlWriter.Create(ms, xws)
                    ' The prefix list set in the constructor is passed here, so the output uses p,
                    ' ds and xsi as declared.
                    _serializer.Serialize(writer, _eDoc, _nameSpace)
                End Using
                ' The bytes are read only after the inner Using has closed the writer, which
                ' flushes it; reading inside that block could return incomplete XML.
                docXml = New UTF8Encoding(False).GetString(ms.ToArray)
            End Using
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Legge nel documento in memoria l'XML salvato, per rigenerarlo (A214).
    ''' </summary>
    Public Function rigeneraFlussoXmlFromDb(ByVal docXml As String) As Boolean
        Try
            Using sr As New StringReader(docXml)
                ' The text must have the root element and namespace the serializer expects, or
                ' Deserialize throws.
                _eDoc = CType(_serializer.Deserialize(sr), AdE.FatturaElettronicaType)
            End Using
            Return Not IsNothing(_eDoc)
        Catch ex As Exception
            ' On failure the document is cleared, so a later generate or save cannot work on a
            ' stale or partial document.
            _eDoc = Nothing
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

#End Region

#Region "Database"

    ''' <summary>
    ''' Genera l'XML (in docXml) e registra il file del documento _codiceDocumentoBELNEZA; la riga
    ''' resta da confermare (confermaLogFile) e il suo UNIVOCO va in _idDBInfoFile_.
    ''' </summary>
    Public Function salvaXmlOnDb(ByRef docXml As String) As Boolean
        Try
            ' Cleared first so that any failure below leaves _idDBInfoFile_ empty.
            _idDBInfoFile = String.Empty
            ' The XML is built before the connection opens; a serialization failure never touches
            ' the database.
            If Not generaDocXml(docXml) Then Return False
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                Dim par(7) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@codDoc", _codiceDocumentoBELNEZA, SqlDbType.NChar, 16)
                par(1) = GestioneDB.GetPar__IN("@codEsercente", _Cedente._codice, SqlDbType.NChar, 16)
                par(2) = GestioneDB.GetPar__IN("@codCliente", testo(_Cessionario.codice), SqlDbType.NChar, 16)
                par(3) = GestioneDB.GetPar__IN("@progressivoInvio", _Progressivo, SqlDbType.NVarChar, 10)
                ' The file name uses _Progressivo, so generaIntestazione (or _pathComplete_) must
                ' have set it before this call.
                par(4) = GestioneDB.GetPar__IN("@nomeFile", nomeFile() & ".xml", SqlDbType.NVarChar, 100)
                par(5) = GestioneDB.GetPar__IN("@docXML", docXml, SqlDbType.NVarChar, -1)
                par(6) = GestioneDB.GetPar__IN("@isDifferita", _isDifferita, SqlDbType.Bit)
                ' The procedure's output identifier of the new file row is the only sign of
                ' success used here.
                par(7) = GestioneDB.GetPar_OUT("@univoco", String.Empty, SqlDbType.NChar, 16)
                ' The name follows the scheme of SP_ADE_SELECT_INFO_FILE_BY_CODDOC / _BY_UNIVOCO.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_INSERT_INFO_FILE", par)
                If Not IsDBNull(par(7).Value) AndAlso Not IsNothing(par(7).Value) Then _idDBInfoFile = CStr(par(7).Value).Trim
            End Using
            ' True only when an identifier came back, even if the procedure ran without an
            ' exception.
            Return _idDBInfoFile <> String.Empty
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Genera l'XML rigenerato (in docXml) e lo risalva sulla riga univoco; con azzeraInvii la
    ''' riga torna da inviare.
    ''' </summary>
    Public Function AgiornaXmlOnDb(ByRef docXml As String, ByVal univoco As String, ByVal azzeraInvii As Boolean, ByVal serviceType As Integer, ByVal nomeFile As String) As Boolean
        Try
            ' The XML is regenerated from _eDoc as it is now, so any header or body rebuilt before
            ' this call is what gets saved.
            If Not generaDocXml(docXml) Then Return False
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                Dim par(4) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@univoco", univoco, SqlDbType.NChar, 16)
                par(1) = GestioneDB.GetPar__IN("@docXML", docXml, SqlDbType.NVarChar, -1)
                par(2) = GestioneDB.GetPar__IN("@azzeraInvii", azzeraInvii, SqlDbType.Bit)
                par(3) = GestioneDB.GetPar__IN("@serviceType", serviceType, SqlDbType.TinyInt)
                ' Here nomeFile is the parameter, which hides the private nomeFile() function
                ' inside this method.
                par(4) = GestioneDB.GetPar__IN("@nomeFile", nomeFile, SqlDbType.NVarChar, 100)
                ' The name follows the scheme of SP_ADE_SELECT_INFO_FILE_BY_CODDOC / _BY_UNIVOCO.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_UPDATE_INFO_FILE_BY_UNIVOCO", par)
            End Using
            ' The result reports only that the procedure ran without an exception; no count of
            ' updated rows is checked.
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Conferma la riga del file registrata da salvaXmlOnDb per il documento, con una propria
    ''' transazione. errCode: 1 confermato, -1 codice documento vuoto, -2 riga non univoca o
    ''' mancante, -3 errore della procedura, -4 numero già nello storico ADE (dalla procedura).
    ''' </summary>
    Public Shared Sub confermaLogFile(ByVal codDoc As String, ByVal idDBInfoFile As String, ByRef errCode As Integer, ByVal sendBccToCliente As Boolean)
        Try
            ' An empty code returns -1 without opening a connection.
            If IsNothing(codDoc) OrElse codDoc.Trim = String.Empty Then
                errCode = -1
                Exit Sub
            End If
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                Dim par(3) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@codDoc", codDoc, SqlDbType.NChar, 16)
                ' A missing file identifier is sent as an empty string.
                par(1) = GestioneDB.GetPar__IN("@univoco", IIf(IsNothing(idDBInfoFile), String.Empty, idDBInfoFile), SqlDbType.NChar, 16)
                par(2) = GestioneDB.GetPar__IN("@sendBccToCliente", sendBccToCliente, SqlDbType.Bit)
                par(3) = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int)
                ' The name follows the scheme of SP_ADE_SELECT_INFO_FILE_BY_CODDOC / _BY_UNIVOCO.
                Dim trans As SqlClient.SqlTransaction = cn.BeginTransaction
                Try
                    GestioneDB.EseguiSPInTransazione(cn, trans, "SP_ADE_CONFERMA_INFO_FILE", par)
                    ' A null output is counted as a procedure error (-3).
                    errCode = If(IsDBNull(par(3).Value), -3, CInt(par(3).Value))
                    ' Only code 1 commits; every other code rolls back whatever the procedure did.
                    If errCode = 1 Then trans.Commit() Else trans.Rollback()
                Catch
                    ' Rollback and rethrow; the outer Catch then sets errCode to -3.
                    trans.Rollback()
                    Throw
                End Try
            End Using
        Catch ex As Exception
            errCode = -3
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    ''' <summary>Scrive il file XML (UTF-8 senza BOM) nel percorso completo, creandone la cartella.</summary>
    Public Shared Function generaFileXml(ByVal docXml As String, ByVal pathXml As String) As Boolean
        Try
            ' A bare file name gives an empty folder, so no folder is created and the file goes to
            ' the current directory.
            Dim cartella As String = Path.GetDirectoryName(pathXml)
            If cartella <> String.Empty AndAlso Not Directory.Exists(cartella) Then Directory.CreateDirectory(cartella)
            ' The existing file is overwritten, and the encoding writes no byte order mark,
            ' matching generaDocXml.
            Using sw As New StreamWriter(pathXml, False, New UTF8Encoding(False))
                sw.Write(docXml)
            End Using
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Elimina il documento (eliminazioneLogica: lo marca eliminato, con la causale; altrimenti lo
    ''' cancella, come dopo una stampa fallita). Ritorna 1 se eliminato.
    ''' </summary>
    Public Shared Function eliminaDocumento(ByVal codDoc As String, ByVal tipoDoc As Byte, ByVal longClick As Boolean, ByVal codCausale As String, ByVal codCliente As String, ByVal eliminazioneLogica As Boolean) As Integer
        Try
            ' An empty code returns 0 without reaching the database; -1 is kept for exceptions.
            If IsNothing(codDoc) OrElse codDoc.Trim = String.Empty Then Return 0
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                Dim par(7) As SqlClient.SqlParameter
                par(0) = GestioneDB.GetPar__IN("@codDocumento", codDoc, SqlDbType.NChar, 16)
                par(1) = GestioneDB.GetPar__IN("@tipoDoc", tipoDoc, SqlDbType.TinyInt)
                par(2) = GestioneDB.GetPar__IN("@longClick", longClick, SqlDbType.Bit)
                par(3) = GestioneDB.GetPar__IN("@codCausale", IIf(IsNothing(codCausale), String.Empty, codCausale), SqlDbType.NChar, 16)
                par(4) = GestioneDB.GetPar__IN("@codCliente", IIf(IsNothing(codCliente), String.Empty, codCliente), SqlDbType.NChar, 16)
                par(5) = GestioneDB.GetPar__IN("@eliminazioneLogica", eliminazioneLogica, SqlDbType.Bit)
                par(6) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
                par(7) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int)
                ' The name follows the scheme of SP_NEWDOCUMENTI_DELETE_RIGA_DOCUMENTO.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_DELETE_DOCUMENTO", par)
                ' A null output is read as 0, meaning not deleted.
                Return If(IsDBNull(par(7).Value), 0, CInt(par(7).Value))
            End Using
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return -1
        End Try
    End Function

    ''' <summary>Marca eliminate le Info del file del documento (la riga resta, a traccia dell'emissione).</summary>
    Public Shared Function deleteLogFile(ByVal codDoc As String) As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                Dim par(0) As SqlClient.SqlParameter
                ' Unlike the other Shared members, an empty code is passed on to the procedure
                ' unchecked.
                par(0) = GestioneDB.GetPar__IN("@codDoc", codDoc, SqlDbType.NChar, 16)
                ' The name follows the scheme of SP_ADE_SELECT_INFO_FILE_BY_CODDOC / _BY_UNIVOCO.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_DELETE_INFO_FILE_BY_CODDOC", par)
            End Using
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>Progressivo d'invio di cinque caratteri (zeri a sinistra), dal database.</summary>
    Private Function Progressivo() As String
        Dim ris As String = String.Empty
        Try
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                Dim vp(0) As SqlClient.SqlParameter
                vp(0) = GestioneDB.GetPar_OUT("@PROGINVIO", String.Empty, SqlDbType.NVarChar, 100)
                ' The name follows SP_ADE_CORR_AUTOINCID_PROG_INVIO of eCorrispettivo.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_AUTOINCID_PROG_INVIO", vp)
                ' The value is padded to five characters, so "42" gives "00042"; a longer value is
                ' kept whole.
                If Not IsDBNull(vp(0).Value) Then ris = CStr(vp(0).Value).Trim.PadLeft(5, "0"c)
            End Using
        Catch ex As Exception
            ' An empty result is the only failure signal; generaIntestazione turns it into an
            ' error message.
            ris = String.Empty
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return ris
    End Function

#End Region

#Region "Funzioni di supporto"

    Private Function formato() As AdE.FormatoTrasmissioneType
        ' Text is trimmed and upper-cased first, so " b2g " also selects FPA12; every other value
        ' gives FPR12.
        Return IIf(testo(_formatoTrasmissione).ToUpper = "B2G", AdE.FormatoTrasmissioneType.FPA12, AdE.FormatoTrasmissioneType.FPR12)
    End Function

    ''' <summary>Nome del file senza estensione: paese e partita IVA dell'esercente, "_", progressivo.</summary>
    Private Function nomeFile() As String
        ' Built from the _DA_ country and code, so "IT", "12345678901" and progressive "00042"
        ' give "IT12345678901_00042".
        Return testo(_Cedente._DA_paeseAssegnante) & testo(_Cedente._DA_codice) & "_" & _Progressivo
    End Function

    ''' <summary>
    ''' Il tipo documento dei dati generali: il nome di _Enumerazioni.ValueDocumentType (A130,
    ''' A131, A135) o già un codice TDxx.
    ''' </summary>
    Private Shared Function tipoDocumento(ByVal tipo As String) As AdE.TipoDocumentoType
        ' An empty type counts as an ordinary invoice (TD01).
        Select Case tipo
            Case "FatturaAcconto"
                Return AdE.TipoDocumentoType.TD02
            Case "NotaDiCredito"
                Return AdE.TipoDocumentoType.TD04
            Case "Fattura", "FatturaImmediata", "FatturaDoppia", String.Empty
                Return AdE.TipoDocumentoType.TD01
            Case Else
                ' Any other text must be an exact enum name such as "TD06", or Enum.Parse throws.
                Return [Enum].Parse(GetType(AdE.TipoDocumentoType), tipo)
        End Select
    End Function

    ''' <summary>
    ''' Nothing and DBNull both become an empty string, so callers compare with String.Empty only.
    ''' </summary>
    Private Shared Function testo(ByVal valore As Object) As String
        If IsNothing(valore) OrElse IsDBNull(valore) Then Return String.Empty
        Return CStr(valore).Trim
    End Function

    Private Shared Function colonna(ByVal r As DataRow, ByVal nome As String) As String
        ' A column the table lacks reads as empty, so optional columns can be missing from the
        ' DataTable.
        If Not r.Table.Columns.Contains(nome) Then Return String.Empty
        Return testo(r(nome))
    End Function

    ''' <summary>Un numero scritto con la virgola o con il punto.</summary>
    Private Shared Function decimale(ByVal valore As String) As Decimal
        ' A comma is turned into a point before parsing with invariant rules, so "12,5" and "12.5"
        ' both give 12.5; empty text throws.
        Return Decimal.Parse(testo(valore).Replace(",", "."), NumberStyles.Number, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Un importo col punto e da minimo a massimo decimali: "12,5" dà "12.50".</summary>
    Private Shared Function importo(ByVal valore As String, ByVal minimo As Integer, ByVal massimo As Integer) As String
        ' For minimo 2 and massimo 8 the format is "0.00######": at least two decimals, at most
        ' eight, trailing zeros dropped.
        Dim formato As String = "0." & New String("0"c, minimo) & New String("#"c, massimo - minimo)
        ' Math.Round uses banker's rounding, so 2.125 at two decimals gives "2.12" and 2.135 gives
        ' "2.14".
        Return Math.Round(decimale(valore), massimo).ToString(formato, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function idFiscale(ByVal paese As String, ByVal codice As String) As AdE.IdFiscaleType
        Dim id As New AdE.IdFiscaleType
        ' An empty country defaults to "IT"; any other is upper-cased.
        id.IdPaese = IIf(testo(paese) = String.Empty, "IT", testo(paese).ToUpper)
        id.IdCodice = testo(codice)
        Return id
    End Function

    ''' <summary>Denominazione per una società, altrimenti Nome e Cognome.</summary>
    Private Shared Function anagrafica(ByVal personaGiuridica As Boolean, ByVal denominazione As String, ByVal nome As String, ByVal cognome As String, ByVal titolo As String, ByVal eori As String) As AdE.AnagraficaType
        Dim a As New AdE.AnagraficaType
        ' A company without a denomination falls back to Nome and Cognome, which may then be empty
        ' strings.
        If personaGiuridica AndAlso testo(denominazione) <> String.Empty Then
            a.Items = New String() {testo(denominazione)}
            a.ItemsElementName = New AdE.ItemsChoiceType() {AdE.ItemsChoiceType.Denominazione}
        Else
            a.Items = New String() {testo(nome), testo(cognome)}
            a.ItemsElementName = New AdE.ItemsChoiceType() {AdE.ItemsChoiceType.Nome, AdE.ItemsChoiceType.Cognome}
        End If
        If testo(titolo) <> String.Empty Then a.Titolo = testo(titolo)
        If testo(eori) <> String.Empty Then a.CodEORI = testo(eori)
        Return a
    End Function

    ''' <summary>La provincia si scrive solo per l'Italia.</summary>
    Private Shared Function indirizzo(ByVal via As String, ByVal civico As String, ByVal cap As String, ByVal comune As String, ByVal provincia As String, ByVal nazione As String) As AdE.IndirizzoType
        Dim i As New AdE.IndirizzoType
        i.Indirizzo = testo(via)
        If testo(civico) <> String.Empty Then i.NumeroCivico = testo(civico)
        i.CAP = testo(cap)
        i.Comune = testo(comune)
        i.Nazione = IIf(testo(nazione) = String.Empty, "IT", testo(nazione).ToUpper)
        ' The province is written only when the nation is "IT", for example a foreign address
        ' never carries one.
        If i.Nazione = "IT" AndAlso testo(provincia) <> String.Empty Then i.Provincia = testo(provincia).ToUpper
        Return i
    End Function

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean

    ''' <summary>
    ''' The flag makes repeated calls harmless; the document and serializer are released only on an
    ''' explicit Dispose.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                _eDoc = Nothing
                _serializer = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
