' Loads merchant records and electronic-invoice settings from SQL Server into the program's shared
' globals, through stored procedures run on connection string GestioneDB.CNS(0). lista reads the
' merchants for the current workstation and maps each row into an Esercente, and _lista_ exposes
' that result. loadSettaggi, LoadSpecialXmlChar and LoadDizionarioREGEX each fill their own
' globals, and the first two fall back or stop quietly on failure. The shared helpers are
' predicates and actions over _VG_Esercenti_LISTA that track the default, visible and current
' merchant; they rely on lista seeding _corrente from _default.
Imports System.Data.SqlClient
Imports Retail.A213_Esercente
Imports Retail.AdE

Public NotInheritable Class listOfEsercenti
    Implements IDisposable

#Region " IDisposable Support "
    ''' <summary>
    ''' Dispose only sets this flag. The class holds no fields to release, because each method opens
    ''' and closes its own connection inside a Using block.
    ''' </summary>
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Calls Dispose(True) and then suppresses finalization. The class declares no finalizer, so
    ''' the suppression has no further effect here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Every Get calls lista(), which opens a new connection, runs the stored procedure and builds
    ''' a new list. Callers that read this property twice query the database twice and get two
    ''' separate lists, so they should keep the result.
    ''' </summary>
    Public ReadOnly Property _lista_ As List(Of Esercente)
        Get
            Return lista()
        End Get
    End Property


    ''' <summary>
    ''' The dictionary is replaced before any keys are added, so calling this again does not make
    ''' Add throw on duplicate keys. Each value is an anchored pattern, with ^ and $, so a value
    ''' must match as a whole.
    ''' </summary>
    Public Sub LoadDizionarioREGEX()
        Try
            Libreria_Impostazioni._VG_ADE_dictOfRegex = New Dictionary(Of String, String)

            With Libreria_Impostazioni._VG_ADE_dictOfRegex
                .Add("NazioneType", "^[A-Z]{2}$")
                .Add("CodiceDestinatarioType", "^[A-Z0-9]{6,7}$")
                .Add("String10Type", "^(\p{IsBasicLatin}{1,10})$")
                .Add("CodiceFiscaleType", "^[A-Z0-9]{11,16}$")
                .Add("String80LatinType", "^[\p{IsBasicLatin}\p{IsLatin-1Supplement}]{1,80}$")
                .Add("String60LatinType", "^[\p{IsBasicLatin}\p{IsLatin-1Supplement}]{1,60}$")
                .Add("TitoloType", "^(\p{IsBasicLatin}{2,10})$")
                .Add("NumeroCivicoType", "^(\p{IsBasicLatin}{1,8})$")
                ' Exactly five digits: "00184" matches and "0184" does not.
                .Add("CAPType", "^[0-9][0-9][0-9][0-9][0-9]$")
                .Add("ProvinciaType", "^[A-Z]{2}$")
                .Add("String20Type", "^(\p{IsBasicLatin}{1,20})$")
                .Add("TelFaxType", "^(\p{IsBasicLatin}{5,12})$")
                ' A dot and exactly two decimals are required: "-12.50" matches, while "12.5" and
                ' "12" do not. The integer part takes from one to eleven digits.
                .Add("Amount2DecimalType", "^[\-]?[0-9]{1,11}\.[0-9]{2}$")
                .Add("Amount8DecimalType", "^[\-]?[0-9]{1,11}\.[0-9]{2,8}$")
                .Add("RateType", "^[0-9]{1,3}\.[0-9]{2}$")
                .Add("NumeroLineaType", "^[0-9]{1,4}$")
                .Add("QuantitaType", "^[0-9]{1,12}\.[0-9]{2,8}$")
                .Add("Piva", "^[0-9]{11}$")
                .Add("Mail", "^.+@.+[.]+.+$")
                .Add("IbanType", "^[a-zA-Z]{2}[0-9]{2}[a-zA-Z0-9]{11,30}$")
                .Add("String15Type", "^(\p{IsBasicLatin}{1,15})$")
                .Add("String35Type", "^(\p{IsBasicLatin}{1,35})$")
                ' One letter, A or B, followed by two digits, as in "A01". "C01" and "A1" fail.
                .Add("StringCodNameFileType", "^[A-B]{1}[0-9]{2}$")
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub InserisciEsercente()
        Try
            ' The form is shown modally. The Using block disposes it after ShowDialog returns, and
            ' any exception goes back to the caller through the Catch.
            Using frm As New A213_Esercente(Nothing, Nothing, 0D, 0D, True)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when qry yields a scalar that is not Nothing. ExecuteScalar gives Nothing for
    ''' an empty result set but DBNull.Value for a NULL first cell, so a row holding NULL still
    ''' counts as True. A connection error or SQL error returns False instead of throwing.
    ''' </summary>
    Public Function TargetDbOK(ByVal qry As String) As Boolean
        Try
            Using Cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                Using Cmd As New SqlClient.SqlCommand(qry, Cn)
                    Cn.Open()
                    ' The Using blocks close the command and the connection before the value
                    ' reaches the caller. The Finally with the forced collection runs after that.
                    Return Not IsNothing(Cmd.ExecuteScalar)
                End Using
            End Using
        Catch ex As Exception
            Return False
        Finally
            PuliziaMemoria()
        End Try
    End Function

    ''' <summary>
    ''' Maps every row from SP_ESERCENTE_CARICADATI into an Esercente. It returns an empty list,
    ''' never Nothing, when there are no rows or when any step fails.
    ''' </summary>
    Private Function lista() As List(Of Esercente)
        Dim lista_esercenti As List(Of Esercente) = Nothing
        Dim dr As SqlDataReader = Nothing

        Try
            lista_esercenti = New List(Of Esercente)
            Using Cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                Cn.Open()
                Dim ParamOutput(0) As SqlParameter

                ' The only parameter is the workstation code, sent as NChar(10), so the procedure
                ' returns the merchants for this workstation.
                ParamOutput(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)

                ' No transaction is passed. dr comes back filled and stays tied to Cn, so every
                ' read must happen inside this Using block, before the connection closes.
                GestioneDB.FillReaderBySPInTransazione(Cn, Nothing, "SP_ESERCENTE_CARICADATI", ParamOutput, dr)

                ' Exit Try skips the loop and goes to the Finally, so a result with no rows gives
                ' an empty list and no error message.
                If Not dr.HasRows Then Exit Try

                ' Columns read with .trim are late-bound calls. A NULL in any of them reaches Trim
                ' as DBNull and throws, and the Catch then discards every merchant already read.
                While (dr.Read())

                    Using nuovoEsercente As New Esercente

                        With nuovoEsercente

                            ._default = dr("ISDEFAULT")
                            ._codiceAzienda = dr("CODICE_AZIENDA").trim 'Pre Emissione Fattura

                            ' DATI DITTA

                            ._personaGiuridica = dr("PERSONA_GIURIDICA")
                            ._DA_paeseAssegnante = dr("DA_PAESE_ASSEGNANTE").trim
                            ._DA_codice = dr("DA_CODICE").trim
                            ._DA_cFiscale = dr("DA_CFISCALE").trim
                            ._DA_denominazione = dr("DA_DENOMINAZIONE").trim
                            ._DA_cognome = dr("DA_COGNOME").trim
                            ._DA_nome = dr("DA_NOME").trim
                            ._DA_titolo = dr("DA_TITOLO").trim
                            ._DA_eoriCode = dr("DA_EORI_CODE").trim
                            ' Enum.Parse accepts either a member name or a numeric string. A value
                            ' that cannot be parsed throws and ends the whole load the same way.
                            ._DA_regimeFiscale = [Enum].Parse(GetType(RegimeFiscaleType), dr("DA_REGIME_FISCALE"))
                            ._DA_Iban = dr("DA_IBAN").trim
                            '
                            ' SEDE DITTA
                            '
                            ._DA_indirizzo = dr("DA_INDIRIZZO").trim
                            ._DA_comune = dr("DA_COMUNE").trim
                            ._DA_prov = dr("DA_PROV").trim
                            ._DA_numCivico = dr("DA_NUMCIVICO").trim
                            ._DA_cap = dr("DA_CAP").trim
                            ._DA_nazione = dr("DA_NAZIONE").trim
                            ._DA_telefono = dr("DA_TELEFONO").trim
                            ._DA_fax = dr("DA_FAX").trim
                            ._DA_mail = dr("DA_MAIL").trim
                            '
                            ' FATTURA ELETTRONICA
                            '
                            ._FE_codice = dr("FE_CODICE").trim
                            ._FE_paeseAssegnante = dr("FE_PAESE_ASSEGNANTE").trim

                            ._FE_sezionale = dr("FE_SEZIONALE").trim
                            ._FE_TipoSezionale = dr("FE_SEZIONALE_TIPO")

                            ._FE_PathFile = dr("FE_PATH_XML_FILE").trim
                            ._FE_DividiPathXgg = dr("FE_DIVIDI_GG")
                            '
                            ' Iscrizione REA
                            '
                            ._REA_enabled = dr("REA_ENABLED")
                            ._REA_ufficioCode = dr("REA_UFFICIOCODE").trim
                            ._REA_numero = dr("REA_NUMERO").trim
                            ._REA_capSociale = dr("REA_CAPSOC")
                            ._REA_socioUnico = [Enum].Parse(GetType(SocioUnicoType), dr("REA_SOCIOUNICO"))
                            ._REA_statoLiquidazione = [Enum].Parse(GetType(StatoLiquidazioneType), dr("REA_STATOLIQ"))

                            '
                            ' Sede Operativa
                            '
                            ._SO_enabled = dr("SO_ENABLED")
                            ._SO_cap = dr("SO_CAP").trim
                            ._SO_comune = dr("SO_COMUNE").trim
                            ._SO_indirizzo = dr("SO_INDIRIZZO").trim
                            ._SO_nazione = dr("SO_NAZIONE").trim
                            ._SO_numCivico = dr("SO_NUMCIVICO").trim
                            ._SO_prov = dr("SO_PROV").trim

                            ' Rappresentante/Soggetto Fiscale
                            '
                            ._RF_enabled = dr("RF_ENABLED")
                            ._RF_personaGiuridica = dr("RF_PERSONA_GIURIDICA")
                            ._RF_cFiscale = dr("RF_CFISCALE").trim
                            ._RF_codice = dr("RF_CODICE").trim
                            ._RF_cognome = dr("RF_COGNOME").trim
                            ._RF_denominazione = dr("RF_DENOMINAZIONE").trim
                            ._RF_eoriCode = dr("RF_EORICODE").trim
                            ._RF_paeseAssegnante = dr("RF_PAESE_ASSEGNANTE").trim
                            ._RF_nome = dr("RF_NOME").trim
                            ._RF_titolo = dr("RF_TITOLO").trim

                            ' PEC 
                            ._PEC_enabled = dr("PEC_ENABLED")
                            ._PEC_BCCenabled = dr("PEC_BCC_ENABLED")
                            ._PEC_mailADE = dr("PEC_MAIL_ADE").trim
                            ._PEC_mailEsercente = dr("PEC_MAIL_ESERCENTE").trim
                            ._PEC_porta = dr("PEC_PORTA")
                            ' An empty stored value stays empty, and only a non-empty one is
                            ' passed to EsercenteCriptaggio.Decode. The same pattern applies to
                            ' the HO_USR, HO_PWD and HO_IV columns below.
                            ._PEC_pwd = If(dr("PEC_PWD") = String.Empty, String.Empty, EsercenteCriptaggio.Decode(dr("PEC_PWD"), Nothing))
                            ._PEC_smtp = dr("PEC_SMTP").trim
                            ._PEC_usr = dr("PEC_USR").trim
                            ._PEC_InviaIntermediario = dr("PEC_INVIA_A_INTERMEDIARIO")

                            ' Intermediario (Soggetto Emittente)
                            '
                            ._SE_enabled = dr("SE_ENABLED")
                            ._SE_personaGiuridica = dr("SE_PERSONA_GIURIDICA")
                            ._SE_cFiscale = dr("SE_CFISCALE").trim
                            ._SE_codice = dr("SE_CODICE").trim
                            ._SE_cognome = dr("SE_COGNOME").trim
                            ._SE_denominazione = dr("SE_DENOMINAZIONE").trim
                            ._SE_eoriCode = dr("SE_EORICODE").trim
                            ._SE_paeseAssegnante = dr("SE_PAESE_ASSEGNANTE").trim
                            ._SE_nome = dr("SE_NOME").trim
                            ._SE_titolo = dr("SE_TITOLO").trim

                            ' Altri Soggetti Emittenti
                            '
                            ._SEM_enabled = dr("SEM_ENABLED")
                            ._SEM_tipoSoggetto = [Enum].Parse(GetType(SoggettoEmittenteType), dr("SEM_TIPOSOGGETTO"))

                            ' Rows flagged ELIMINATO are still loaded, but with _visible False.
                            ' esercenteVisible lets callers filter them out.
                            ._visible = Not CBool(dr("ELIMINATO"))
                            ._codice = dr("CODE").trim

                            'NON USATI AL MOMENTO NELLE MASCHERE DI CONFIGURAZIONE ESERCENTE
                            ._FE_mail = dr("FE_MAIL").trim
                            ._FE_telefono = dr("FE_TELEFONO").trim
                            ._FE_cmbCartelle = [Enum].Parse(GetType(A213_gestioneCartelle), dr("FE_TIPOCARTELLA"))

                            ._HO_enabled = dr("HO_ENABLED")
                            ._HO_url = dr("HO_URL").trim
                            ._HO_usr = If(dr("HO_USR") = String.Empty, String.Empty, EsercenteCriptaggio.Decode(dr("HO_USR"), Nothing))
                            ._HO_pwd = If(dr("HO_PWD") = String.Empty, String.Empty, EsercenteCriptaggio.Decode(dr("HO_PWD"), Nothing))
                            ._HO_iv = If(dr("HO_IV") = String.Empty, String.Empty, EsercenteCriptaggio.Decode(dr("HO_IV"), Nothing))
                            ._HO_azienda = dr("HO_AZIENDA").trim

                            ' nome file
                            ._NF_codNomeFile = dr("NF_CODICE").trim

                            ' ___ CAMBIO DI LOGICA PER VIZUALIZZAZIONE E SCELTA DA MASCHERA COMPOSIZONE_FATTURA ON RET-290
                            ' ******* _TMP_sezionale e _TMP_iban è di uso provvisorio fino a Data di Nuova Release ...
                            ._TMP_sezionale = ._FE_sezionale
                            ._TMP_iban = ._DA_Iban

                            ' After a load every default merchant is also current.
                            ' ripristinaEsercenteCorrente later restores this state for only the
                            ' first of them.
                            ._corrente = ._default

                        End With

                        ' Each merchant is added only after all its fields are set, so the list
                        ' never holds a half-filled row.
                        lista_esercenti.Add(nuovoEsercente)

                    End Using

                End While

            End Using

        Catch ex As Exception
            ' A failure on any row clears the rows read before it, so callers get either all
            ' merchants or none.
            lista_esercenti.Clear()
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err("Errore nel recupero degli esercenti, contattare Assistenza.", True, 0)
        Finally
            ' dr stays Nothing if the procedure call failed before it was assigned. The connection
            ' has already been closed by its Using block by the time this runs.
            If Not IsNothing(dr) Then
                dr.Close()
                dr.Dispose()
            End If
        End Try

        Return lista_esercenti

    End Function

    ''' <summary>
    ''' This predicate and the two below have the shape that List(Of Esercente).Find, FindIndex and
    ''' FindAll expect, and ripristinaEsercenteCorrente uses this one with FindIndex.
    ''' </summary>
    Public Shared Function esercenteDefault(ByVal i As Esercente) As Boolean
        Return i._default
    End Function

    ''' <summary>
    ''' Returns False for merchants whose row was flagged ELIMINATO.
    ''' </summary>
    Public Shared Function esercenteVisible(ByVal i As Esercente) As Boolean
        Return i._visible
    End Function

    ''' <summary>
    ''' Reads the flag set by lista and changed by ripristinaEsercenteCorrente and setNotCorrente.
    ''' </summary>
    Public Shared Function esercenteCorrente(ByVal i As Esercente) As Boolean
        Return i._corrente
    End Function

    Public Shared Sub ripristinaEsercenteCorrente()
        ' Clearing the flag on every merchant first means that at most one merchant is current
        ' afterwards, whatever state the list was in before.
        _VG_Esercenti_LISTA.ForEach(AddressOf setNotCorrente)
        ' This expects one merchant with _default in _VG_Esercenti_LISTA. If there is none,
        ' no merchant becomes current. If there are several,
        ' only the first becomes current.
        Dim idxDefault As Integer = _VG_Esercenti_LISTA.FindIndex(AddressOf esercenteDefault)
        If idxDefault >= 0 Then _VG_Esercenti_LISTA(idxDefault)._corrente = True
    End Sub

    ''' <summary>
    ''' Used as the Action passed to List.ForEach.
    ''' </summary>
    Public Shared Sub setNotCorrente(ByVal esercente As Esercente)
        esercente._corrente = False
    End Sub

    Public Sub loadSettaggi()

        Try

            Dim dtImpostazioni As New DataTable("T")
            ' An upper bound of 3 gives four parameters. Their positions matter, because 0, 1 and
            ' 3 are read back by index after the call: service type, outcome and the workstation
            ' alerts flag.
            Dim ParBuilder(3) As SqlParameter

            Using Cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                'APRO LA CONNESSIONE
                Cn.Open()

                ParBuilder(0) = GestioneDB.GetPar_OUT("@ADE_service_tipologia", (0), SqlDbType.TinyInt, 0)
                ParBuilder(1) = GestioneDB.GetPar_OUT("@esito", (0), SqlDbType.TinyInt, 0)
                ParBuilder(2) = GestioneDB.GetPar__IN("@ADE_postazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                ParBuilder(3) = GestioneDB.GetPar_OUT("@ADE_postazioneAvvisiAbilitata", (0), SqlDbType.Bit, 0)

                'ESEGUO PER AFFERMATO
                GestioneDB.FillDataTableBySPInTransazione(Cn, Nothing, "SP_ADE_LOAD_IMPOSTAZIONI_GENERALI", ParBuilder, dtImpostazioni)
            End Using

            ' An outcome of 0 means the procedure reported a failure. If the value is NULL, CByte
            ' throws, and the Catch applies the same defaults.
            If CByte(ParBuilder(1).Value) = 0 Then
                '
                ' ERRORE NEL RECUPERO IMPOSTAZIONI
                '                
                _VG_ADE_stop = False
                _VG_ADE_serviceEnabled = False 'NON ESEGUO IL SERVIZIO AUTOMATICO
                _VG_ADE_forzaControlloPIVA = True
                _VG_ADE_ggResponseSdIPrivati = 10
                _VG_ADE_ggResponseSdIPA = 15

                _VG_ADE_generaFisicamenteFileXML = True
                _VG_ADE_generaFisicamenteFilePDF = True
                _VG_ADE_generaXMLIndentato = False

                _VG_ADE_xsiFileXMLEnabled = False
                _VG_ADE_xsiprefixSchemaFileXML = "xsi"
                _VG_ADE_xsiUriSchemaFileXML = "http://www.w3.org/2001/XMLSchema-instance"


                _VG_ADE_dsFileXMLEnabled = False
                _VG_ADE_dsprefixSchemaFileXML = "ds"
                _VG_ADE_dsUriSchemaFileXML = "http://www.w3.org/2000/09/xmldsig#"

                _VG_ADE_serviceType = 0
                _VG_ADE_servicePostazioneEnabled = True
                _VG_ADE_linkHosting = String.Empty
                _VG_ADE_ForzaPagamento = True

                _VG_ADE_CodProdottoEnabled = False
                _VG_ADE_CodProdottoOnDescrizioneEnabled = False
                _VG_ADE_CodiceTipoCodProdottoOnXml = String.Empty

                ' This path shows an Info message and ends the Sub without reading the table or
                ' the other output parameters.
                Msg.Info("Errore nel recupero delle impostazioni per la generazione dei Doc. Elettronici" & vbNewLine &
                        "Verranno Utilizzate quelle di Default." & vbNewLine &
                        "L'eventuale Servizio BELNEZA di Invio Automatico allo SdI è disabilitato." & vbNewLine &
                        "Contattare l'assistenza.", True, 0)

                Exit Sub
            End If

            ' Only the first row is used because of Exit For. If the table is empty, the globals
            ' set here keep whatever values they had before, while the two output parameters below
            ' are still applied.
            For Each r As DataRow In dtImpostazioni.Rows

                _VG_ADE_stop = r("ADE_stop")
                _VG_ADE_serviceEnabled = r("ADE_serviceEnabled")
                _VG_ADE_forzaControlloPIVA = r("ADE_forzaControlloPIVA")
                _VG_ADE_ggResponseSdIPrivati = r("ADE_ggResponseSdIPrivati")
                _VG_ADE_ggResponseSdIPA = r("ADE_ggResponseSdIPA")

                _VG_ADE_generaFisicamenteFileXML = r("ADE_generaFisicamenteFileXML")
                _VG_ADE_generaFisicamenteFilePDF = r("ADE_generaFisicamenteFilePDF")
                _VG_ADE_generaXMLIndentato = r("ADE_generaXMLIndentato")


                _VG_ADE_xsiFileXMLEnabled = r("ADE_xsiFileXMLEnabled")
                _VG_ADE_xsiprefixSchemaFileXML = r("ADE_xsiprefixSchemaFileXML")
                _VG_ADE_xsiUriSchemaFileXML = r("ADE_xsiUriSchemaFileXML")

                _VG_ADE_dsFileXMLEnabled = r("ADE_dsFileXMLEnabled")
                _VG_ADE_dsprefixSchemaFileXML = r("ADE_dsprefixSchemaFileXML")
                _VG_ADE_dsUriSchemaFileXML = r("ADE_dsUriSchemaFileXML")

                _VG_ADE_linkHosting = r("ADE_UriHosting")

                ' This is set to True whatever the row contains, as in both default blocks.
                _VG_ADE_ForzaPagamento = True
                _VG_ADE_CodProdottoEnabled = r("ADE_CodiceProdottoAbilitato")
                _VG_ADE_CodProdottoOnDescrizioneEnabled = r("ADE_CodiceProdottoOnDescrAbilitato")
                _VG_ADE_CodiceTipoCodProdottoOnXml = r("ADE_codiceProdotto")

                Exit For

            Next

            ' Both output values are assigned through late-bound conversion. A NULL here throws
            ' and sends control to the Catch, which replaces every setting with the defaults.
            _VG_ADE_serviceType = ParBuilder(0).Value
            _VG_ADE_servicePostazioneEnabled = ParBuilder(3).Value

        Catch ex As Exception
            '
            ' ERRORE NEL RECUPERO IMPOSTAZIONI
            '            
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err("Errore nel recupero delle impostazioni per la generazione dei Doc. Elettronici" & vbNewLine &
                    "Verranno Utilizzate quelle di Default." & vbNewLine &
                    "L'eventuale Servizio BELNEZA di Invio Automatico allo SdI è disabilitato." & vbNewLine &
                    "Contattare l'assistenza.", True, 0)
            _VG_ADE_stop = False
            _VG_ADE_serviceEnabled = False 'NON ESEGUO IL SERVIZIO AUTOMATICO
            _VG_ADE_forzaControlloPIVA = True
            _VG_ADE_ggResponseSdIPrivati = 10
            _VG_ADE_ggResponseSdIPA = 15

            _VG_ADE_generaFisicamenteFileXML = True
            _VG_ADE_generaFisicamenteFilePDF = True
            _VG_ADE_generaXMLIndentato = False

            _VG_ADE_xsiFileXMLEnabled = False
            _VG_ADE_xsiprefixSchemaFileXML = "xsi"
            _VG_ADE_xsiUriSchemaFileXML = "http://www.w3.org/2001/XMLSchema-instance"


            _VG_ADE_dsFileXMLEnabled = False
            _VG_ADE_dsprefixSchemaFileXML = "ds"
            _VG_ADE_dsUriSchemaFileXML = "http://www.w3.org/2000/09/xmldsig#"

            _VG_ADE_serviceType = 0
            _VG_ADE_servicePostazioneEnabled = True
            _VG_ADE_linkHosting = String.Empty
            _VG_ADE_ForzaPagamento = True

            _VG_ADE_CodProdottoEnabled = False
            _VG_ADE_CodProdottoOnDescrizioneEnabled = False
            _VG_ADE_CodiceTipoCodProdottoOnXml = String.Empty

        End Try

    End Sub

    '
    ' LOAD CARATTERI SPECIALI NEI DOCUMENTI ELETTRONICI
    '
    Public Sub LoadSpecialXmlChar()
        Try
            ' The dictionary is replaced before the query runs. On any failure it stays empty, or
            ' holds only the entries added before the failure.
            _VG_ADE_dictOfSpecialXmlChrs = New Dictionary(Of String, String)
            Dim dtSpecialChars As New DataTable("T")
            Using Cn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                'APRO LA CONNESSIONE
                Cn.Open()
                'ESEGUO PER AFFERMATO
                GestioneDB.FillDataTableBySPInTransazione(Cn, Nothing, "SP_ADE_LOAD_CARATTERI_SPECIALI", Nothing, dtSpecialChars)
            End Using

            For Each r As DataRow In dtSpecialChars.Rows
                ' Add throws when two rows have the same ORIGINAL value. The Catch then reports
                ' the error and keeps the entries added up to that row.
                _VG_ADE_dictOfSpecialXmlChrs.Add(r("ORIGINAL"), r("ENTITY"))
            Next

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err("Errore nel recupero dei caratteri speciali per la sostituzione nei documenti Elettronici, Contattare l'assistenza.", True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Forces a full collection and waits for pending finalizers. Because this method is private,
    ''' its only caller here is the Finally block of TargetDbOK.
    ''' </summary>
    Private Sub PuliziaMemoria()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Class
'
' END listOfEsercenti
'
