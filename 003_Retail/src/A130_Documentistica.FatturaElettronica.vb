' Builds an Italian electronic invoice (FatturaPA XML, plus an optional PDF) from the document
' currently open in the form, and fills the causale, merchant, VAT-chargeability and payment-mode
' combos it needs. ADE_Gestione_FT_Ordinaria drives the flow: it checks the IBAN, has
' ADE_Genera_FT_Ordinaria build and save the XML from form fields, then reads that XML back with
' ADE_carica_FT_Ordinaria. After that it either confirms the database record or hands the data to
' the cash-machine object, and finally renders the PDF. _DatiLineeDoc, _DatiRiepilogoDoc and
' _DatiGeneraliDoc are shared state filled by GetDatiDettaglioLineeDoc(ESTERA) and
' CalcoloDatiRiepilogoDoc, so those must run before generation. _ADE_idDBInfoFile carries the
' saved record id from generation to confirmation.
Imports System.Data.SqlClient

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Allineamento RC e Export"

#End Region

#Region "FATTURE 'INSTANT/DOPPIA'"
#Region "VARIABILI FATTURE"

    'Controlli esterni

    'Fattura Elettronica

    'GESTIONE CASSA
#End Region
#End Region

    ''' <summary>
    ''' Rebuilds the combo and _listaCausali together on every drop-down, so combo index i always
    ''' maps to _listaCausali(i). Slot 0 is blank in both. With two rows the combo shows ["", desc1,
    ''' desc2] and the list holds ["", code1, code2].
    ''' </summary>
    Private Sub _cmbCausali_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCausali.DropDown

        'LISTA CAUSALI vuota
        Dim cn As New SqlClient.SqlConnection
        Dim rd As SqlDataReader = Nothing
        ' Resetting to Nothing makes the next grow call produce a one-element array, so the blank
        ' entry lands at index 0.
        _listaCausali = Nothing
        Me._cmbCausali.Items.Clear()
        Me._cmbCausali.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaCausali)
        _listaCausali(0) = String.Empty
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim commandText As String = "SP_CAUSALI_ON_DEMAND_SELECT"
            ' The stored procedure takes no parameters. If this call throws, rd stays Nothing,
            ' which is why the Finally block tests it before closing.
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, commandText, Nothing, rd)

            While rd.Read
                aggiungiElementoMatriceStringhe(_listaCausali)
                ' Column 1 (the code) goes into the array and column 0, trimmed, is what the user
                ' sees. Both grow by one per row, which keeps the indexes aligned.
                _listaCausali(UBound(_listaCausali)) = rd(1)
                _cmbCausali.Items.Add(rd(0).trim)
            End While

        Catch ex As Exception
            ' The error is shown to the user, but any rows already read stay in the combo.
            Msg.Err(TraceErr(ex, _VG_errRoot), True)
        Finally
            ' The reader is closed before the connection is released through KillConn.
            If rd IsNot Nothing Then rd.Close()
            rd = Nothing
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 (the blank row) or -1 (no selection) leaves _codCausale empty. Any other index reads
    ''' the matching code from the parallel array filled on drop-down.
    ''' </summary>
    Private Sub _cmbCausali_selected(sender As Object, e As EventArgs) Handles _cmbCausali.SelectedIndexChanged

        Try
            _codCausale = String.Empty
            If _cmbCausali.SelectedIndex <= 0 Then Exit Sub
            _codCausale = _listaCausali(_cmbCausali.SelectedIndex)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

    ''' <summary>
    ''' Grows the array by one slot and keeps its contents, so callers fill the new last slot
    ''' through UBound. Nothing becomes a one-element array (UBound 0), and UBound 2 becomes UBound
    ''' 3. ByRef is needed because ReDim Preserve replaces the array instance.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe As String())

        Dim Numrighe As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            Numrighe = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(Numrighe)

    End Sub
    ''' <summary>
    ''' Linear scan that returns the index of the first equal element. It returns -1 when the array
    ''' is Nothing or nothing matches. The VB string "=" operator is used, so Nothing and an empty
    ''' string compare equal.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe As String(), elementoDaCercare As String) As Integer

        Dim indexElemento As Integer = -1
        If Not IsNothing(matriceStringhe) Then
            For i = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    indexElemento = i
                    Exit For
                End If
            Next
        End If

        Return indexElemento
    End Function
    ''' <summary>
    ''' Code of the causale picked in the combo. It is empty when nothing or the blank row is
    ''' selected.
    ''' </summary>
    Public ReadOnly Property codCausale As String
        Get
            Return _codCausale
        End Get
    End Property

    ''' <summary>
    ''' Write-only input used to pass an order code into the form.
    ''' </summary>
    Public WriteOnly Property _codOrdine_ As String
        Set(value As String)
            _codOrdine = value
        End Set
    End Property



#Region "FATTURE ELETTRONICA"

    ''' <summary>
    ''' Any exception is shown here and then rethrown, so the caller also sees the failure. The XML
    ''' is generated and saved first, then read back, so the PDF and the local fields reflect
    ''' exactly what the XML contains.
    ''' </summary>
    Private Sub ADE_Gestione_FT_Ordinaria()
        Dim datiXmlAndPdf As Generic.Dictionary(Of String, String) = Nothing

        Try

            Dim docXml As String = String.Empty
            Dim esercente As Esercente
            Dim cliente As _Strutture.Cliente
            Dim dettaglioLinee As DataTable

            'CONTROLLI OBBLIGATORI PER TIPO DI DOCUMENTO SELEZIONATO E O IMPOSTATO

            'Se la combo tipo pagamento non è a contanti, l'iban inserito deve essere valido
            If _cmbDenPagamento.SelectedValue <> Retail.AdE.ModalitaPagamentoType.MP01 Then

                ' The IBAN is only checked when the payment mode is not MP01 and the field is not
                ' blank. A blank IBAN always passes. The pattern comes from the "IbanType" entry
                ' of the shared regex dictionary.
                If Me._txtIBan.Text.Trim <> String.Empty AndAlso Not Me.IsValid(Me._txtIBan.Text, Retail._VG_ADE_dictOfRegex.Item("IbanType")) Then
                    Throw New Exception("Iban Esercente non valido nella sezione PAGAMENTO, Impossibile generare il documento Elettronico.")
                End If
            End If

            ' Fills datiXmlAndPdf with the target paths (the "Xml" and "Pdf" keys are read below)
            ' and docXml with the XML text. It also sets _ADE_idDBInfoFile.
            ADE_Genera_FT_Ordinaria(datiXmlAndPdf, docXml)
            esercente = Nothing
            cliente = Nothing
            dettaglioLinee = Nothing

            ' Reading the generated XML string yields the merchant, client and detail lines used
            ' by the report. As a side effect it overwrites _DatiRiepilogoDoc, _DatiGeneraliDoc,
            ' _DatiPagamentoDoc and _datiOrdineAcquisto.
            If Not ADE_carica_FT_Ordinaria(esercente, cliente, dettaglioLinee, datiXmlAndPdf("Xml"), docXml) Then
                Throw New Exception("Lettura Flusso XML non riuscito")
            Else

                ' Without a cash machine the database record is confirmed right away. With one,
                ' the values are only stored on _docWithCashMachine.
                If Not cashMachineEnabled() Then

                    'GESTIONE CASSA
                    Dim errCode As Integer = 0
                    ' errCode is an out value. Negative codes become exceptions with a specific
                    ' message, 1 means confirmed, and 0 falls through silently.
                    eDocumento.confermaLogFile(_codDocumento, _ADE_idDBInfoFile, errCode, sendBccToCliente())
                    Select Case errCode
                        Case -1
                            Throw New Exception("Codice Documento Vuoto, Errore nell'inserimento delle Info Fattura Elettronica,Contattare l'assistenza, quanto prima per effettuare l'inserimento manuale.")
                        Case -2
                            Throw New Exception("Riga file nel database non univoca o mancante, Errore nell'inserimento delle Info Fattura Elettronica,Contattare 'assistenza, quanto prima per effettuare l'inserimento manuale.")
                        Case -3
                            Throw New Exception("Errore procedura Database, Contattare l'assistenza.")
                        Case -4
                            Throw New Exception("Numero Documento già esistente nella tabella ADE_STORICO, uscire e rientrare dalla maschera documenti.")
                        Case 1
                            ' Writing the XML to disk is optional and depends on a global flag.
                            ' Otherwise the XML stays only as saved by salvaXmlOnDb.
                            If _VG_ADE_generaFisicamenteFileXML Then
                                If Not eDocumento.generaFileXml(docXml, datiXmlAndPdf("Xml")) Then
                                    Msg.Err(TraceErr(New Exception("Errore generazione file Xml per il Documento, Contattare Assistenza"), _VG_errRoot), True)
                                    ' If the XML file cannot be written, the method leaves before
                                    ' any PDF is produced, and no exception reaches the caller.
                                    Exit Sub
                                End If
                            End If
                            'MSG
                            Msg.Info("Fattura Elettronica generata correttamente," & vbCrLf & "il file XML sarà inviato come pianificato.", True)
                        ' Code 0 shows no message but still continues on to PDF generation.
                        Case 0
                    End Select

                Else
                    'GESTIONE CASSA
                    _docWithCashMachine._docXML_ = docXml
                    ' These four values are stored so the cash-machine flow can later confirm the
                    ' record with the same XML, path, BCC setting and record id.
                    _docWithCashMachine._pathFileXML_ = datiXmlAndPdf("Xml")
                    _docWithCashMachine._sendBccToCliente_ = sendBccToCliente()
                    _docWithCashMachine._ADE_idDBInfoFile_ = _ADE_idDBInfoFile
                End If

                If _VG_ADE_generaFisicamenteFilePDF Then
                    ' A PDF is produced only for these document types. FatturaDoppia uses the A5
                    ' report, and any other type gets no PDF. A report failure is shown but does
                    ' not abort the method.
                    If _documentType = _Enumerazioni.ValueDocumentType.Fattura OrElse _documentType = _Enumerazioni.ValueDocumentType.FatturaImmediata OrElse _documentType = _Enumerazioni.ValueDocumentType.FatturaAcconto Then

                        'GENERAZIONE FISICA FILE PDF
                        If Not GeneraReportFT(esercente, cliente, dettaglioLinee, datiXmlAndPdf("Pdf"), True) Then
                            Msg.Err(TraceErr(New Exception("Errore nella generazione del report per il documento Elettronico, Contattare Assistenza."), _VG_errRoot), True)
                        End If

                    ElseIf _documentType = _Enumerazioni.ValueDocumentType.FatturaDoppia Then
                        'GENERAZIONE FISICA FILE PDF
                        If Not GeneraReportFT_A5(esercente, cliente, dettaglioLinee, datiXmlAndPdf("Pdf"), True) Then
                            Msg.Err(TraceErr(New Exception("Errore nella generazione del report per il documento Elettronico, Contattare Assistenza."), _VG_errRoot), True)
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            ' The message is shown here, and the rethrow that follows lets the caller stop its own
            ' flow as well.
            Msg.Err(TraceErr(ex, _VG_errRoot), True)
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Fills an eDocumento from form state, generates the header and body, and saves the XML. It
    ''' returns the file paths and the XML text through ByRef. _ADE_idDBInfoFile is cleared first,
    ''' so it stays empty if any step fails.
    ''' </summary>
    Private Sub ADE_Genera_FT_Ordinaria(ByRef percorsiFile As Generic.Dictionary(Of String, String), ByRef docXml As String)

        Try

            _ADE_idDBInfoFile = String.Empty
            ' The Using block disposes the generator once the XML has been saved.
            Using eDocumento As New eDocumento(False, "")
                With eDocumento
                    'CEDENTE PRESTATORE
                    ._Cedente_ = _Esercente
                    'CESSIONARIO COMMITTENTE
                    _clienteCorrente.ADE_CodeModalitaPagamento = CType(_cmbDenPagamento.SelectedValue, Retail.AdE.ModalitaPagamentoType)
                    ' The payment mode from the combo is written onto the current client before it
                    ' is assigned as the buyer. The transmission format set next is B2G when
                    ' ADE_CodiceDestinatario is exactly 6 characters long, otherwise B2B.
                    ._Cessionario_ = _clienteCorrente

                    'DATI GENERALI DEL DOCUMENTO   
                    ._formatoTrasmissione_ = IIf(_clienteCorrente.ADE_CodiceDestinatario.Length = 6, "B2G", "B2B")

                    ' The type, currency, totals and causale come from CalcoloDatiRiepilogoDoc, so
                    ' that must have run first.
                    ._DatiGenerali_ = _DatiGeneraliDoc

                    'DATI DI DETTAGLIO DELLE LINEE DEL DOCUMENTO
                    ._righeCorpo_ = _DatiLineeDoc

                    '31/08/2018
                    'gestione calcolo data di scadenza per pagamento rateale
                    'sezione <DatiPagamento>/<DettaglioPagamento>/<DataScadenzaPagamento>
                    If _chkAbilitaDataScadenza.Checked Then
                        ' The due-date flag and value are only set when the checkbox is ticked.
                        ' Otherwise the generator's defaults apply.
                        ._dataScadenzaEnabled_ = True

                        ' An empty string from ADE_FormattaData is treated as a formatting failure
                        ' and stops generation.
                        Dim dataScadenzaPagamentoString As String = ADE_FormattaData(_dtp_DataScadenzaPagamento.Value)
                        If dataScadenzaPagamentoString = String.Empty Then
                            Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                        End If

                        ._dataScadenzaPagamento_ = dataScadenzaPagamentoString
                    End If
                    'FINE MOD. 31/08/2018

                    'ALIQUOTE IVA, esigibilità iva e descrizione pagamento
                    ._righeAliquoteIva_ = _DatiRiepilogoDoc

                    ' Purchase-order data is passed through as held by the form.
                    ._datiOrdineAcquisto_ = _datiOrdineAcquisto

                    'PATH RADICE DOVE CREARE I FILE
                    ._pathFile_ = _Esercente._FE_PathFile

                    'Assegnazione variabile per proprietà di ritorno percorsi fisici File
                    percorsiFile = ._pathComplete_

                    ' generaIntestazione and generaCorpo share messErr. Their specific message is
                    ' thrown when present, otherwise a generic one.
                    Dim messErr As String = String.Empty
                    'INTESTAZIONE
                    If Not .generaIntestazione(messErr) Then
                        If messErr <> String.Empty Then
                            Throw New Exception(messErr)
                        Else
                            'ERRORE GENERICO NELLA GENERAZIONE DELL'INTESTAZIONE
                            Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                        End If
                    End If

                    'CORPO DOCUMENTI
                    If Not .generaCorpo(messErr) Then
                        If messErr <> String.Empty Then
                            Throw New Exception(messErr)
                        Else
                            'ERRORE GENERICO NELLA GENERAZIONE DEL CORPO
                            Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                        End If
                    End If

                    ' The document code must be set before the save so the stored XML record is
                    ' tied to this document.
                    ._codiceDocumentoBELNEZA = _codDocumento
                    'SALVATAGGIO E CREAZIONE FILE XML
                    If Not .salvaXmlOnDb(docXml) Then
                        'ERRORE GENERICO VALIDAZIONE
                        Throw New Exception("Errore salvataggio Documento Elettronico, Contattare Assistenza")
                    End If
                    ' The record id is read only after a successful save. It is later passed to
                    ' confirmaLogFile or to the cash-machine object.
                    _ADE_idDBInfoFile = ._idDBInfoFile_

                End With
            End Using


        Catch ex As Exception
            ' Rethrowing hands every failure to ADE_Gestione_FT_Ordinaria, which shows it.
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Parses the XML text into the ByRef merchant, client and line outputs, and refreshes the
    ''' form's summary, general, payment and order fields. It shows any error itself and returns
    ''' False instead of throwing. adePathXml is not read here.
    ''' </summary>
    Private Function ADE_carica_FT_Ordinaria(ByRef esercente As Esercente, ByRef cliente As _Strutture.Cliente, ByRef DettaglioLinee As DataTable, adePathXml As String, adeDocXml As String) As Boolean
        Dim blnRet As Boolean

        Try

            Using eDocumento As New eDocumentoLoader
                With eDocumento
                    ._docXML_ = adeDocXml

                    ' The DOM must load before any of the readers below can work.
                    If Not .caricaFileDOM() Then
                        Throw New Exception("Errore nel carico in memoria del file Xml.")
                    End If

                    'se loadXml ok
                    esercente = .Cedente()
                    If IsNothing(esercente) Then Throw New Exception("Errore nella lettura dei dati Esercente dal file Xml.")

                    If Not .Cessionario(cliente) Then Throw New Exception("Errore nella lettura dei dati Cliente dal file Xml.")

                    '<DatiGenerali>
                    'lettura dettagli
                    DettaglioLinee = .DettaglioLinee()
                    ' An empty line table or summary table counts as a read failure, the same as a
                    ' reader returning False.
                    If DettaglioLinee.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    '<DatiRiepilogo>
                    _DatiRiepilogoDoc = .DatiRiepilogo()
                    If _DatiRiepilogoDoc.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    'DATI VARI SULL GENERALI DOCUMENTO
                    If Not .DatiGenerali(_DatiGeneraliDoc) Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    'DATI PAGAMENTO
                    If Not .DatiPagamento(_DatiPagamentoDoc) Then Throw New Exception("Errore nella lettura dei dati Pagamento dal file Xml.")

                    'DATI ORDINE ACQUISTO
                    If Not .DatiOrdineAcquisto(_datiOrdineAcquisto) Then Throw New Exception("Errore nella lettura dei dati Ordine Acquisto dal file Xml.")

                End With
            End Using

            ' Reached only when every read succeeded.
            blnRet = True

        Catch ex As Exception
            'gestione errore
            Msg.Err(TraceErr(ex, _VG_errRoot), True)
            blnRet = False
        End Try

        Return blnRet

    End Function
    ''' <summary>
    ''' Asks SP_ADE_CHECK_CLIENTE about the current client code and returns its bit output. Any
    ''' exception is shown and yields False.
    ''' </summary>
    Private Function ADE_CheckCessionario() As Boolean

        Dim blnRet As Boolean

        Try
            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()

                '--- eseguo SP
                Dim parametersOfSp(1) As SqlParameter
                parametersOfSp(0) = GestioneDB.GetPar__IN("@cliente", _clienteCorrente.codice, SqlDbType.NChar, 16)
                parametersOfSp(1) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit)
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_CHECK_CLIENTE", parametersOfSp, False)

                ' The output parameter holds the result only after the procedure has run.
                blnRet = parametersOfSp(1).Value
            End Using

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot), True)
            blnRet = False
        End Try


        Return blnRet
    End Function

    ''' <summary>
    ''' Binds the merchant combo to a Dictionary keyed by Esercente. With no value passed in, a new
    ''' empty Esercente is added first as a "select" placeholder and becomes the selection.
    ''' </summary>
    Private Sub gestioneComboListaEsercenti(Optional selectedValue As Esercente = Nothing)

        Try

            Dim endCmb As New Generic.Dictionary(Of Retail.Esercente, String)
            If IsNothing(selectedValue) Then
                Dim esercFake As New Retail.Esercente
                endCmb.Add(esercFake, "....Selezionare l'esercente dalla lista....")
                selectedValue = esercFake
            End If

            ' Only merchants that pass listOfEsercenti.esercenteVisible are listed.
            For Each esercente As Retail.Esercente In Retail._VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible)
                ' The label is the company name when it is not blank. Otherwise it is surname plus
                ' name, e.g. cognome "A" and nome "B" give "A B".
                endCmb.Add(esercente, IIf(esercente._DA_denominazione.Trim() = String.Empty, esercente._DA_cognome.Trim() & " " & esercente._DA_nome.Trim(), esercente._DA_denominazione.Trim()))
            Next

            With Me._cmbListaEsercenti
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' A BindingSource over a Dictionary exposes KeyValuePair items, which is why
                ' DisplayMember is "Value" and ValueMember is "Key".
                .DataSource = New BindingSource(endCmb, Nothing)
                ' Selection matches by key equality against the Esercente objects in the
                ' dictionary.
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception

            Msg.Err(TraceErr(ex, _VG_errRoot), True)

        End Try

    End Sub

    ''' <summary>
    ''' Lists every VAT-chargeability enum value with its description and selects the given one.
    ''' Errors are rethrown to the caller.
    ''' </summary>
    Private Sub gestioneComboListaEsigibilitaIVA(selectedValue As Retail.AdE.EsigibilitaIVAType)

        Try

            Dim enumCmb As New Generic.Dictionary(Of Retail.AdE.EsigibilitaIVAType, String)

            For Each descEnum As Retail.AdE.EsigibilitaIVAType In [Enum].GetValues(GetType(Retail.AdE.EsigibilitaIVAType))

                enumCmb.Add(descEnum, eDocumentoLoader.descrizioneEnumerazione(descEnum))

            Next

            With Me._cmbListaEsigibilitaIVA

                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(enumCmb, Nothing)
                .SelectedValue = selectedValue

            End With

        Catch ex As Exception

            Throw ex

        End Try

    End Sub


    ''' <summary>
    ''' The sender must be a ComboBox whose selected value is an Esercente. IBAN and sezionale are
    ''' copied from it before the personal data are reloaded.
    ''' </summary>
    Private Sub _cmbListaEsercenti_SelectedValueChanged(sender As Object, e As EventArgs)

        'IDENTIFICARE L'ESERCENTE NELLA LISTA ESERCENTI

        Try
            Dim Retval As Short

            _Esercente = CType(CType(sender, ComboBox).SelectedValue, Esercente)

            Me._txtIBan.Text = _Esercente._DA_Iban
            Me._txtSezionale.Text = _Esercente._FE_sezionale

            ' Leggo i dati Anagrafici
            GetAnaDocumentoNew(Retval)

            ' Any non-zero Retval, whether an error or a missing record, shows a message and skips
            ' ShowAnaDocument.
            Select Case Retval
                Case Is <> 0    '-- Errore o record inesistente
                    Msg.Err(Localizzazione._DG("88880505"), True)
                    Exit Sub
            End Select

            ' Visualizzo i dati
            ShowAnaDocument()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot), True)

        End Try

    End Sub

    ''' <summary>
    ''' Same binding as the VAT-chargeability combo, but over payment modes, which
    ''' ADE_Gestione_FT_Ordinaria compares with MP01.
    ''' </summary>
    Private Sub gestioneComboListaPagamenti(selectedValue As Retail.AdE.ModalitaPagamentoType)

        Try

            Dim enumCmb As New Generic.Dictionary(Of Retail.AdE.ModalitaPagamentoType, String)

            For Each descEnum As Retail.AdE.ModalitaPagamentoType In [Enum].GetValues(GetType(Retail.AdE.ModalitaPagamentoType))

                enumCmb.Add(descEnum, eDocumentoLoader.descrizioneEnumerazione(descEnum))

            Next

            With Me._cmbDenPagamento

                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(enumCmb, Nothing)
                .SelectedValue = selectedValue

            End With

        Catch ex As Exception

            Throw ex

        End Try

    End Sub
    ''' <summary>
    ''' Loads the invoice lines for _contoAttivo into a new _DatiLineeDoc. errCode is only written
    ''' on failure (-1, covering an empty result too), so the caller must initialise it. The error
    ''' is traced but not shown.
    ''' </summary>
    Private Sub GetDatiDettaglioLineeDoc(ByRef errCode As Integer)

        Try

            _DatiLineeDoc = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")

            ' Seven parameters, indexes 0 to 6.
            Dim dtPar(6) As SqlParameter

            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()

                dtPar(0) = GestioneDB.GetPar__IN("@idconto", _contoAttivo, SqlDbType.BigInt)
                dtPar(1) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                dtPar(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                dtPar(3) = GestioneDB.GetPar__IN("@forFE", isForFE(), SqlDbType.Bit)
                dtPar(4) = GestioneDB.GetPar__IN("@CodProdottoEnabled", _VG_ADE_CodProdottoEnabled, SqlDbType.Bit)
                dtPar(5) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", _VG_ADE_CodProdottoOnDescrizioneEnabled, SqlDbType.Bit)
                dtPar(6) = GestioneDB.GetPar__IN("@CodiceTipo", _VG_ADE_CodiceTipoCodProdottoOnXml, SqlDbType.NVarChar, 35)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_CONTO", dtPar, _DatiLineeDoc)
            End Using

            ' An empty result is turned into an exception, so the Catch sets errCode -1.
            If _DatiLineeDoc.Rows.Count = 0 Then
                Throw New Exception("Non sono presenti prodotti nel documento, controllare se i prodotti nel conto fanno parte del gruppo escluso.")
            End If

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Same as GetDatiDettaglioLineeDoc, but calls the foreign-invoice procedure with an eighth
    ''' parameter, the VAT rate id selected in _cmbAliquota.
    ''' </summary>
    Private Sub GetDatiDettaglioLineeDocESTERA(ByRef errCode As Integer)

        Try

            _DatiLineeDoc = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")

            Dim dtPar(7) As SqlParameter

            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()

                dtPar(0) = GestioneDB.GetPar__IN("@idconto", _contoAttivo, SqlDbType.BigInt)
                dtPar(1) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                dtPar(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                dtPar(3) = GestioneDB.GetPar__IN("@forFE", isForFE(), SqlDbType.Bit)
                dtPar(4) = GestioneDB.GetPar__IN("@CodProdottoEnabled", _VG_ADE_CodProdottoEnabled, SqlDbType.Bit)
                dtPar(5) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", _VG_ADE_CodProdottoOnDescrizioneEnabled, SqlDbType.Bit)
                dtPar(6) = GestioneDB.GetPar__IN("@CodiceTipo", _VG_ADE_CodiceTipoCodProdottoOnXml, SqlDbType.NVarChar, 35)
                dtPar(7) = GestioneDB.GetPar__IN("@idAliquota", _cmbAliquota.SelectedValue, SqlDbType.Int)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FROM_CONTO_ESTERE", dtPar, _DatiLineeDoc)
            End Using

            If _DatiLineeDoc.Rows.Count = 0 Then
                Throw New Exception("Non sono presenti prodotti nel documento, controllare se i prodotti nel conto fanno parte del gruppo escluso.")
            End If

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Fills _DatiRiepilogoDoc with the VAT summary and, on success, fills _DatiGeneraliDoc.
    ''' errCode becomes -2 when the procedure reports an error and -1 on an exception. It is left
    ''' unchanged on success.
    ''' </summary>
    Private Sub CalcoloDatiRiepilogoDoc(ByRef errCode As Integer)
        Try

            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")
            Dim ParametersOfSp(7) As SqlParameter

            'Dati Riepilogo
            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()


                ParametersOfSp(0) = GestioneDB.GetPar__IN("@contoAttivo", _contoAttivo, SqlDbType.BigInt)
                ParametersOfSp(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                ' The enum value's ToString name is sent as text of at most 2 characters.
                ParametersOfSp(2) = GestioneDB.GetPar__IN("@esigibilitaIVA", _cmbListaEsigibilitaIVA.SelectedValue.ToString(), SqlDbType.NVarChar, 2)
                ParametersOfSp(3) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                ParametersOfSp(4) = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
                ParametersOfSp(5) = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)
                ParametersOfSp(6) = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int)
                ParametersOfSp(7) = GestioneDB.GetPar_OUT("@importoTotalePagamento", String.Empty, SqlDbType.NVarChar, 50)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_CONTO", ParametersOfSp, _DatiRiepilogoDoc)
            End Using

            ' The output values are read only after the procedure has run. Any non-zero @errCode
            ' skips filling the general data.
            If CInt(ParametersOfSp(6).Value) <> 0 Then
                errCode = -2
            Else
                '---- Creazione dei dati Generali del Documento da portare in Stampa
                ' enumerazione
                _DatiGeneraliDoc.TipoDocumento = _documentType.ToString()
                ' The currency is always EUR, and the totals come back from the procedure as
                ' strings.
                _DatiGeneraliDoc.Divisa = "EUR"
                _DatiGeneraliDoc.ImportoTotaleDocumento = CStr(ParametersOfSp(4).Value)
                _DatiGeneraliDoc.Arrotondamento = CStr(ParametersOfSp(5).Value)

                ' The combo's displayed text is used, not _codCausale, and it is cut to 200
                ' characters after trimming. A 250-character text keeps its first 200.
                If _cmbCausali.Text.Trim.Length > 200 Then
                    _DatiGeneraliDoc.Causale = _cmbCausali.Text.Trim.Substring(0, 200)
                ElseIf _cmbCausali.Text.Trim.Length > 0 Then
                    _DatiGeneraliDoc.Causale = _cmbCausali.Text.Trim
                Else
                    _DatiGeneraliDoc.Causale = String.Empty
                End If

                _DatiGeneraliDoc.ImportoPagamento = CStr(ParametersOfSp(7).Value)
            End If

        Catch ex As Exception
            ' The error is traced but not shown, so callers must check errCode.
            TraceErr(ex, _VG_errRoot)
            errCode = -1
        End Try

    End Sub

#End Region


End Class
