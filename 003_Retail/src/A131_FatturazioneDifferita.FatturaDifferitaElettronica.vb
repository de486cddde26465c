' Builds and reloads the electronic deferred invoice for the selected merchant and client. The
' CalcoloDatiRiepilogoDoc and GetDatiDettaglioLineeDoc procedures, and their ESTERA variants, call
' stored procedures and fill the shared fields _DatiRiepilogoDoc, _DatiLineeDoc and the totals in
' _DatiGeneraliDoc. ADE_Genera_FT_Differita then hands those fields, with _Esercente and _Cliente,
' to eDocumento, which writes the header and body and saves the XML on the database, so the data
' procedures must run first. ADE_carica_FT_Differita does the reverse, parsing saved XML back into
' the same fields. The combo procedures fill the merchant and VAT-exigibility lists, and choosing
' a merchant resets the client, the grids and the next document number.
Imports System.Data.SqlClient

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

#Region "Variabili Locali"

#End Region

#Region "Controlli"
#End Region

#Region "Funzioni & Procedure"

#Region "Generazione Fattura Differita Elettronica"

    ''' <summary>
    ''' Every failure is raised as an exception for the caller to handle. percorsiFile receives the
    ''' eDocumento path collection, and docXml is filled by salvaXmlOnDb.
    ''' </summary>
    Private Sub ADE_Genera_FT_Differita(ByRef percorsiFile As Dictionary(Of String, String), ByRef docXml As String)

        Try
            ' Cleared first so a failed run does not leave the id of an earlier document in the
            ' field.
            _ADE_idDBInfoFile = String.Empty

            Using doc As New eDocumento(False, "")

                With doc

                    ._isDifferita = True

                    ._Cedente_ = _Esercente
                    ._Cessionario_ = _Cliente
                    ' The transmission format depends only on the length of the recipient code: a
                    ' 6-character code gives "B2G", and any other length, such as 7, gives "B2B".
                    ._formatoTrasmissione_ = IIf(_Cliente.ADE_CodiceDestinatario.Length = 6, "B2G", "B2B")

                    ._DatiGenerali_ = _DatiGeneraliDoc

                    ._righeCorpo_ = _DatiLineeDoc

                    ' The due date is sent only when the checkbox is ticked. An empty formatted
                    ' date aborts generation rather than writing a blank date.
                    If _chkAbilitaDataScadenza.Checked Then
                        ._dataScadenzaEnabled_ = True
                        Dim dataEffettiva As String = ADE_FormattaData(_dtp_DataScadenzaPagamento.Value)

                        If dataEffettiva = String.Empty Then
                            Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                        End If

                        ._dataScadenzaPagamento_ = dataEffettiva
                    End If

                    ._righeAliquoteIva_ = _DatiRiepilogoDoc
                    ._datiOrdineAcquisto_ = _datiOrdineAcquisto


                    ' percorsiFile is read right after _pathFile_ is set from the merchant's
                    ' configured folder.
                    ._pathFile_ = _Esercente._FE_PathFile
                    percorsiFile = ._pathComplete_


                    ' The same errore variable serves both generation steps. A False result with a
                    ' message throws that message; a False result with no message throws the
                    ' generic text.
                    Dim errore As String = String.Empty
                    If Not .generaIntestazione(errore) Then
                        If errore <> String.Empty Then
                            Throw New Exception(errore)
                        Else
                            Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                        End If

                    End If

                    If Not .generaCorpo(errore) Then
                        If errore <> String.Empty Then
                            Throw New Exception(errore)
                        Else
                            Throw New Exception("Errore Documento Elettronico, Contattare Assistenza")
                        End If
                    End If

                    ' The document code is set after header and body generation and before the XML
                    ' is saved to the database.
                    ._codiceDocumentoBELNEZA = _codDocumento

                    If Not .salvaXmlOnDb(docXml) Then
                        Throw New Exception("Errore salvataggio Documento Elettronico, Contattare Assistenza")
                    End If
                    ' The database id is stored only after salvaXmlOnDb succeeds, so
                    ' _ADE_idDBInfoFile stays empty on any earlier failure.
                    _ADE_idDBInfoFile = ._idDBInfoFile_
                End With
            End Using
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Parses adeDocXml and returns merchant, client and detail lines through the ByRef arguments.
    ''' It also overwrites the form fields _DatiRiepilogoDoc, _DatiGeneraliDoc, _DatiPagamentoDoc
    ''' and _datiOrdineAcquisto. It returns True only when every section reads; otherwise it shows
    ''' the error and returns False, and any fields already assigned keep their new values.
    ''' </summary>
    Private Function ADE_carica_FT_Differita(ByRef esercente As Esercente, ByRef cliente As _Strutture.Cliente, ByRef DettaglioLinee As DataTable, ByVal adeDocXml As String) As Boolean
        Try
            Using docLoad As New eDocumentoLoader

                With docLoad
                    ._docXML_ = adeDocXml
                    If Not .caricaFileDOM() Then Throw New Exception("Errore nel carico in memoria del file Xml.")

                    esercente = .Cedente()
                    If IsNothing(esercente) Then Throw New Exception("Errore nella lettura dei dati Esercente dal file Xml.")

                    If Not .Cessionario(cliente) Then Throw New Exception("Errore nella lettura dei dati Cliente dal file Xml.")


                    'corpo del documento (Dettaglio Linee)
                    DettaglioLinee = .DettaglioLinee_DDT(_rbDettagliata.Checked)
                    ' The line layout follows the "dettagliata" option on the form, and an XML
                    ' with no body lines counts as a failure.
                    If DettaglioLinee.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    _DatiRiepilogoDoc = .DatiRiepilogo()
                    ' An empty VAT summary is treated as an unreadable body.
                    If .DatiRiepilogo().Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    ' The number and date already on the form are saved before DatiGenerali
                    ' overwrites _DatiGeneraliDoc. Afterwards the number goes into
                    ' NumeroSenzaSezionale and the date is put back, so the reloaded document
                    ' keeps the form's number and date instead of those in the XML.
                    Dim numdoc As String = _DatiGeneraliDoc.Numero
                    Dim dataDoc As Date = _DatiGeneraliDoc.Data

                    If Not .DatiGenerali(_DatiGeneraliDoc) Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    _DatiGeneraliDoc.NumeroSenzaSezionale = numdoc
                    _DatiGeneraliDoc.Data = dataDoc

                    If Not .DatiPagamento(_DatiPagamentoDoc) Then Throw New Exception("Errore nella lettura dei dati Pagamento dal file Xml.")
                    If Not .DatiOrdineAcquisto(_datiOrdineAcquisto) Then Throw New Exception("Errore nella lettura dei dati Ordine Acquisto dal file Xml.")
                End With

            End Using
            Return True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try

    End Function

    Private Function ADE_CheckCessionario() As Boolean
        Try

            Using cn As New SqlConnection(GestioneDB.CNS(0))
                cn.Open()

                Dim param(1) As SqlClient.SqlParameter

                param(0) = GestioneDB.GetPar__IN("@cliente", Me._Cliente.codice, SqlDbType.NChar, 16)
                param(1) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit, 0)

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_CHECK_CLIENTE", param, 0)

                ' Returning inside the Using block still disposes the connection after the output
                ' value has been read.
                Return param(1).Value

            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try

    End Function

#End Region

#Region "Gestione Combobox"

    ''' <summary>
    ''' Items are keyed by the Esercente object itself, with its display label as the value. With no
    ''' selectedValue, an empty Esercente carrying the prompt text is added first and becomes the
    ''' selection. Errors are shown to the user, not rethrown.
    ''' </summary>
    Private Sub gestioneComboListaEsercenti(Optional ByVal selectedValue As Esercente = Nothing)
        Try
            Dim esercenti As New Dictionary(Of Esercente, String)

            If IsNothing(selectedValue) Then
                Dim esercente As New Esercente
                esercenti.Add(esercente, "....Selezionare l'esercente dalla lista....")
                selectedValue = esercente
            End If


            ' Only merchants accepted by listOfEsercenti.esercenteVisible are listed. The label is
            ' the trimmed denominazione, or "cognome nome" when denominazione is blank. Adding the
            ' same Esercente key twice makes Dictionary.Add throw, and the catch shows that error.
            For Each esercente As Esercente In _VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible)
                esercenti.Add(esercente, IIf(esercente._DA_denominazione.Trim = String.Empty, esercente._DA_cognome.Trim & " " & esercente._DA_nome.Trim, esercente._DA_denominazione.Trim))
            Next

            With _cmbListaEsercenti
                .DisplayMember = "Value"
                .ValueMember = "Key"

                ' A BindingSource over the dictionary exposes KeyValuePair items, so "Value" is
                ' the text shown and "Key" is what SelectedValue returns.
                .DataSource = New BindingSource(esercenti, Nothing)

                .SelectedValue = selectedValue

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one entry for each value of EsigibilitaIVAType, labelled by
    ''' eDocumentoLoader.descrizioneEnumerazione. Unlike the merchant combo, errors here are
    ''' rethrown to the caller.
    ''' </summary>
    Private Sub gestioneComboListaEsigibilitaIVA(ByVal selectedValue As AdE.EsigibilitaIVAType)
        Try
            Dim esigibilita As New Dictionary(Of AdE.EsigibilitaIVAType, String)

            For Each ei As AdE.EsigibilitaIVAType In [Enum].GetValues(GetType(AdE.EsigibilitaIVAType))
                esigibilita.Add(ei, eDocumentoLoader.descrizioneEnumerazione(ei))
            Next

            With _cmbListaEsigibilitaIVA
                .DisplayMember = "Value"
                .ValueMember = "Key"

                .DataSource = New BindingSource(esigibilita, Nothing)

                .SelectedValue = selectedValue

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region

#End Region

#Region "Funzioni e Procedure Grafiche"

    ''' <summary>
    ''' The combo's SelectedValue is the Esercente key, which can be the empty placeholder. The
    ''' client grid is reloaded, then the current client is cleared before the client data, DDT rows
    ''' and totals are refreshed, so those views are rebuilt with no client chosen.
    ''' </summary>
    Private Sub _cmbListaEsercenti_SelectedValueChanged(sender As Object, e As System.EventArgs)
        Try
            _Esercente = CType(sender, System.Windows.Forms.ComboBox).SelectedValue

            _txtSezionale.Text = _Esercente._FE_sezionale

            _dgv_ListaNumDoc.Visible = False
            _rbSemplificata.Visible = True
            _cmb_FormatoCarta.Visible = True

            riempiGrigliaClienti()
            _Cliente = Nothing
            riempiDatiCliente()
            riempiGrigliaRigheDDT()

            calcoloTotali()

            ' The next number comes from the certificate routine or the invoice routine depending
            ' on _rbAttestati. Any nonzero code shows the localized message and leaves before the
            ' paper-format rule below is applied.
            Dim errCode As Short = 0

            If _rbAttestati.Checked Then
                GetAnaAttestatiEmessiNew(errCode)
            Else
                GetAnaFatturaNew(errCode)
            End If

            Select Case errCode
                Case 0
                    'nothing, tutto ok!!!!!
                Case Else
                    Msg.Err(Localizzazione._DG("88880575"), True, 0)
                    Exit Sub
            End Select

            ' The detailed layout forces A4 and locks the format combo.
            If _rbDettagliata.Checked Then
                _cmb_FormatoCarta.Text = "Formato A4 (210 x 297 mm)"
                _cmb_FormatoCarta.Enabled = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Generazione Documento_Differito"

#Region "Dati Documento"

    ''' <summary>
    ''' Procedura che costruisce il DataTabe con il Riepilogo Aliquote del DDT Differito
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub CalcoloDatiRiepilogoDoc(ByRef errCode As Integer)

        ' The procedure receives company, client, date range, excluded group, VAT exigibility and
        ' merchant, and returns totals, rounding, payment amount and an error code as output
        ' parameters. errCode becomes -2 when the procedure reports an error and -1 on an
        ' exception. On success it is left untouched, so callers must set it to 0 beforehand.
        Try
            ' A fresh table is made on each call, so rows from an earlier client or period do not
            ' pile up. The old table is replaced even if the call then fails.
            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")

            Dim param(10) As SqlClient.SqlParameter
            Using cn As New SqlConnection(GestioneDB.CNS(0))
                cn.Open()

                param(0) = GestioneDB.GetPar__IN("@codazienda", _wrapperAzienda, SqlDbType.NChar, 3)
                param(1) = GestioneDB.GetPar__IN("@codcliente", _Cliente.codice, SqlDbType.NChar, 16)
                param(2) = GestioneDB.GetPar__IN("@dataInizioRicerca", _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                param(3) = GestioneDB.GetPar__IN("@dataFineRicerca", _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                param(4) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                param(5) = GestioneDB.GetPar__IN("@esigibilitaIVA", _cmbListaEsigibilitaIVA.SelectedValue.ToString, SqlDbType.NVarChar, 2)
                param(6) = GestioneDB.GetPar__IN("@codesercente", _Esercente._codice, SqlDbType.NChar, 16)
                param(7) = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
                param(8) = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)
                param(9) = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int, 0)
                param(10) = GestioneDB.GetPar_OUT("@importoTotalePagamento", String.Empty, SqlDbType.NVarChar, 50)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FT_DIFFERITE_FROM_STORICO", param, _DatiRiepilogoDoc)

            End Using

            ' Output values are read after the Using block has closed the connection; the
            ' parameter objects still hold them.
            If CInt(param(9).Value) <> 0 Then 'se la @errcode ritornata dalla procedura è diversa da zero..
                errCode = -2
                Exit Sub
            End If

            ' Type and currency are fixed. The string totals from the procedure are copied as
            ' returned, and Causale is cleared.
            _DatiGeneraliDoc.TipoDocumento = "Fattura"
            _DatiGeneraliDoc.Divisa = "EUR"
            _DatiGeneraliDoc.ImportoTotaleDocumento = param(7).Value
            _DatiGeneraliDoc.Arrotondamento = param(8).Value
            _DatiGeneraliDoc.Causale = String.Empty
            _DatiGeneraliDoc.ImportoPagamento = param(10).Value

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Same steps and errCode contract as CalcoloDatiRiepilogoDoc, but it calls the ESTERE
    ''' procedure and also filters by the VAT rate chosen in _cmbAliquota.
    ''' </summary>
    Private Sub CalcoloDatiRiepilogoDocESTERA(ByRef errCode As Integer)

        Try
            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")

            Dim param(11) As SqlClient.SqlParameter
            Using cn As New SqlConnection(GestioneDB.CNS(0))
                cn.Open()

                param(0) = GestioneDB.GetPar__IN("@codazienda", _wrapperAzienda, SqlDbType.NChar, 3)
                param(1) = GestioneDB.GetPar__IN("@codcliente", _Cliente.codice, SqlDbType.NChar, 16)
                param(2) = GestioneDB.GetPar__IN("@dataInizioRicerca", _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                param(3) = GestioneDB.GetPar__IN("@dataFineRicerca", _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                param(4) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                param(5) = GestioneDB.GetPar__IN("@esigibilitaIVA", _cmbListaEsigibilitaIVA.SelectedValue.ToString, SqlDbType.NVarChar, 2)
                param(6) = GestioneDB.GetPar__IN("@codesercente", _Esercente._codice, SqlDbType.NChar, 16)
                param(7) = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
                param(8) = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)
                param(9) = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int, 0)
                param(10) = GestioneDB.GetPar_OUT("@importoTotalePagamento", String.Empty, SqlDbType.NVarChar, 50)
                ' The rate id is sent as an Int straight from the combo's SelectedValue.
                param(11) = GestioneDB.GetPar__IN("@idAliquota", _cmbAliquota.SelectedValue, SqlDbType.Int, 0)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FT_DIFFERITE_FROM_STORICO_ESTERE", param, _DatiRiepilogoDoc)

            End Using

            If CInt(param(9).Value) <> 0 Then 'se la @errcode ritornata dalla procedura è diversa da zero..
                errCode = -2
                Exit Sub
            End If

            _DatiGeneraliDoc.TipoDocumento = "Fattura"
            _DatiGeneraliDoc.Divisa = "EUR"
            _DatiGeneraliDoc.ImportoTotaleDocumento = param(7).Value
            _DatiGeneraliDoc.Arrotondamento = param(8).Value
            _DatiGeneraliDoc.Causale = String.Empty
            _DatiGeneraliDoc.ImportoPagamento = param(10).Value

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

    End Sub

#End Region

#Region "Atachement Document"

    ''' <summary>
    ''' Procedura che costruisce il data table che ottiene le linee Doc con il dettaglio per aliquote. Il dataTable è usato 
    ''' sia per descrivere il retro della fattura ma anche come dati sensibile per il calcolo dell'Xml 
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub GetDatiDettaglioLineeDoc(ByRef errCode As Integer)

        ' errCode is set to -1 first, so any exception before the end leaves -1. An empty result
        ' sets -2 and then throws, and the catch only traces the error, so -2 is what the caller
        ' sees. Only a non-empty table gives 0. Unlike the summary procedures, this one always
        ' sets errCode.
        Try
            errCode = -1

            _DatiLineeDoc = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")

            Dim param(11) As SqlClient.SqlParameter
            Using cn As New SqlConnection(GestioneDB.CNS(0))
                cn.Open()

                param(0) = GestioneDB.GetPar__IN("@codazienda", _wrapperAzienda, SqlDbType.NChar, 3)
                param(1) = GestioneDB.GetPar__IN("@dataInizioRicerca", _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                param(2) = GestioneDB.GetPar__IN("@dataFineRicerca", _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                param(3) = GestioneDB.GetPar__IN("@codcliente", _Cliente.codice, SqlDbType.NChar, 16)
                param(4) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                ' The detailed or summary layout and the electronic-invoice flag both shape the
                ' rows returned. Grouping is always sent as False.
                param(5) = GestioneDB.GetPar__IN("@isDettagliata", _rbDettagliata.Checked, SqlDbType.Bit, 0)
                param(6) = GestioneDB.GetPar__IN("@forFE", isForFE(), SqlDbType.Bit, 0)

                param(7) = GestioneDB.GetPar__IN("@isRaggruppata", False, SqlDbType.Bit, 0)
                param(8) = GestioneDB.GetPar__IN("@codesercente", _Esercente._codice, SqlDbType.NChar, 16)
                ' Global settings decide whether product codes appear as XML codes or inside the
                ' description, and which code type label is used.
                param(9) = GestioneDB.GetPar__IN("@CodProdottoEnabled", _VG_ADE_CodProdottoEnabled, SqlDbType.Bit, 0)
                param(10) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", _VG_ADE_CodProdottoOnDescrizioneEnabled, SqlDbType.Bit, 0)
                param(11) = GestioneDB.GetPar__IN("@CodiceTipo", _VG_ADE_CodiceTipoCodProdottoOnXml, SqlDbType.NVarChar, 35)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FT_DIFFERITE_FROM_STORICO", param, _DatiLineeDoc)

            End Using

            If _DatiLineeDoc.Rows.Count = 0 Then
                errCode = -2
                Throw New Exception("Il dataTable delle lineeCorpo del documento differito risulta vuoto")
            End If

            errCode = 0

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

    End Sub

    ''' <summary>
    ''' Procedura che costruisce il data table che ottiene le linee Doc con il dettaglio per aliquote. Il dataTable è usato 
    ''' sia per descrivere il retro della fattura ma anche come dati sensibile per il calcolo dell'Xml 
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <remarks></remarks>
    Private Sub GetDatiDettaglioLineeDocESTERA(ByRef errCode As Integer)

        ' Same errCode contract as GetDatiDettaglioLineeDoc: -1 on exception, -2 when empty, 0
        ' only when rows come back. It calls the ESTERE procedure.
        Try
            errCode = -1

            _DatiLineeDoc = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")

            Dim param(12) As SqlClient.SqlParameter
            Using cn As New SqlConnection(GestioneDB.CNS(0))
                cn.Open()

                param(0) = GestioneDB.GetPar__IN("@codazienda", _wrapperAzienda, SqlDbType.NChar, 3)
                param(1) = GestioneDB.GetPar__IN("@dataInizioRicerca", _dtpDalladata.Value, SqlDbType.SmallDateTime, 0)
                param(2) = GestioneDB.GetPar__IN("@dataFineRicerca", _dtpAlladata.Value, SqlDbType.SmallDateTime, 0)
                param(3) = GestioneDB.GetPar__IN("@codcliente", _Cliente.codice, SqlDbType.NChar, 16)
                param(4) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                param(5) = GestioneDB.GetPar__IN("@isDettagliata", _rbDettagliata.Checked, SqlDbType.Bit, 0)
                param(6) = GestioneDB.GetPar__IN("@forFE", isForFE(), SqlDbType.Bit, 0)

                param(7) = GestioneDB.GetPar__IN("@isRaggruppata", False, SqlDbType.Bit, 0)
                param(8) = GestioneDB.GetPar__IN("@codesercente", _Esercente._codice, SqlDbType.NChar, 16)
                param(9) = GestioneDB.GetPar__IN("@CodProdottoEnabled", _VG_ADE_CodProdottoEnabled, SqlDbType.Bit, 0)
                param(10) = GestioneDB.GetPar__IN("@CodProdottoOnDescrizioneEnabled", _VG_ADE_CodProdottoOnDescrizioneEnabled, SqlDbType.Bit, 0)
                param(11) = GestioneDB.GetPar__IN("@CodiceTipo", _VG_ADE_CodiceTipoCodProdottoOnXml, SqlDbType.NVarChar, 35)
                ' The extra parameter limits the lines to the VAT rate selected in _cmbAliquota.
                param(12) = GestioneDB.GetPar__IN("@idAliquota", _cmbAliquota.SelectedValue, SqlDbType.Int, 0)

                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_DOCUMENTI_VENDITA_DETTAGLIO_LINEE_FT_DIFFERITE_FROM_STORICO_ESTERE", param, _DatiLineeDoc)

            End Using

            If _DatiLineeDoc.Rows.Count = 0 Then
                errCode = -2
                Throw New Exception("Il dataTable delle lineeCorpo del documento differito risulta vuoto")
            End If

            errCode = 0

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

    End Sub

#End Region

#End Region

End Class
