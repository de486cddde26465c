' Creates a credit note for the issued invoice selected on this form and renders document reports.
' The click handler checks the selection and calls GestioneNotaDiCredito. That method reserves the
' next number through GetAnaNotaDiCredito, checks the customer's e-invoicing data and the
' sezionale, and then calls generaNotaDiCredito, which inserts the note by stored procedure inside
' one transaction. For electronic documents, ADE_Gestione_FT_Ordinaria runs inside that same
' transaction to build the PDF and XML and log them, so a failure there rolls back the insert and
' deletes the files. GeneraReport separately reformats detail and summary tables and passes them,
' with 40 or 45 named fields, to a report viewer.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Xml

Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

#Region "Creazione Pdf Nota di Credito"

    ''' <summary>
    ''' Rewrites the rows of DettaglioLinee and _DatiRiepilogoDoc in place into display form, so the
    ''' caller's tables come back changed. It then builds the report parameters from the customer,
    ''' the merchant and form state, and loads the template chosen by _bnAttivo. It returns True
    ''' once the viewer is done, or False after showing any error.
    ''' </summary>
    Private Function GeneraReport(ByVal data As String, ByVal numero As String, ByVal sezionale As String, tiposezionale As Boolean, esercente As Esercente, cliente As _Strutture.Cliente, DettaglioLinee As DataTable,
                                  Optional visualizzaPdf As Boolean = True) As Boolean
        Dim param() As _Strutture.ParametroReport
        Dim numeroCompleto As String
        Dim strAddress As String
        Try
            ' Controlli formali
            For Each r As DataRow In DettaglioLinee.Rows
                ' Quantità  a 8 decmali
                r("QUANTITA") = GestioneStringhe.SPCV(DecimalValidator(CStr(r("QUANTITA")), "."c, 8, 21, "#.00"))
                ' Each price value is trimmed and passed through DecimalValidator and SPCV. A
                ' DBNull in any of these columns throws, and the catch below reports it and
                ' returns False.
                r("PREZZOUNITARIO") = GestioneStringhe.SPCV(DecimalValidator(CStr(r("PREZZOUNITARIO").trim), "."c, -8, 21, "#.00"))
                r("PREZZOTOTALE") = GestioneStringhe.SPCV(DecimalValidator(CStr(r("PREZZOTOTALE").trim), "."c, -8, 21, "#.00"))
                r("VALSCMAG") = GestioneStringhe.SPCV(DecimalValidator(CStr(r("VALSCMAG").trim), "."c, 2, 15, ""))

                ' A null VAT rate stays null. Any other rate must match the RateType regex from
                ' the settings dictionary, and it then gets a trailing % for display.
                If Not IsDBNull(r("ALIQIVA")) Then
                    If Not IsValid(r("ALIQIVA"), Libreria_Impostazioni._VG_ADE_dictOfRegex("RateType")) Then Throw New Exception("Formato Aliquota Iva dettaglio righe non valido")
                    r("ALIQIVA") = GestioneStringhe.SPCV(CStr(r("ALIQIVA"))) & "%"
                End If

            Next

            For Each r As DataRow In _DatiRiepilogoDoc.Rows
                ' "X" is shown as a blank cell. Any other value must be a member name of
                ' EsigibilitaIVAType, or Enum.Parse throws; the value is replaced by that member's
                ' description.
                If r("ESIGIBILITA") = "X" Then
                    r("ESIGIBILITA") = ""
                Else
                    r("ESIGIBILITA") = eDocumentoLoader.descrizioneEnumerazione(CType(System.Enum.Parse(GetType(Retail.AdE.EsigibilitaIVAType), CStr(r("ESIGIBILITA"))), Retail.AdE.EsigibilitaIVAType))
                End If
                r("ALIQUOTAIVA") = GestioneStringhe.SPCV(CStr(r("ALIQUOTAIVA")))
                r("IMPONIBILEIMPORTO") = GestioneStringhe.SPCV(CStr(r("IMPONIBILEIMPORTO")))
                r("IMPOSTA") = GestioneStringhe.SPCV(CStr(r("IMPOSTA")))
                ' Rounding uses the same validation arguments as the unit and total prices in the
                ' detail rows.
                r("ARROTONDAMENTO") = GestioneStringhe.SPCV(DecimalValidator(CStr(r("ARROTONDAMENTO").trim), "."c, -8, 21, "#.00"))
            Next
            ' End Of Controlli


            param = New _Strutture.ParametroReport(39) {}

            ' Every document type fills slots 0 to 39. Types 2, 13, 14 and 15 get five more slots
            ' (40 to 44), which are filled by the matching Select near the end.
            Select Case _bnAttivo

                Case 2, 13, 14, 15
                    ReDim Preserve param(44)

            End Select

            param(0).NomeCampo = "Cessionario_Denominazione"
            ' With an empty business name the customer is shown as "Cognome - Nome", built from
            ' surname and first name.
            If cliente.denominazione.Trim <> String.Empty Then
                param(0).Valore = cliente.denominazione.Trim
            Else
                param(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If

            param(1).NomeCampo = "Cessionario_Via"
            param(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico

            param(2).NomeCampo = "Cessionario_Indirizzo"
            param(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione

            param(3).NomeCampo = "Cessionario_PartitaIva"
            param(3).Valore = cliente.piva

            param(4).NomeCampo = "Cessionario_CodiceFiscale"
            param(4).Valore = cliente.codfisc

            param(5).NomeCampo = "Agente"
            param(5).Valore = Operatore._nome

            param(6).NomeCampo = "NumeroDocumento"

            numeroCompleto = String.Empty
            ' For types 1, 2, 13, 14 and 15 the sezionale is joined to the number, and
            ' tiposezionale sets its side. With sezionale "A" and numero "12", True gives "A12"
            ' and False gives "12A". Other types show the bare number.
            Select Case _bnAttivo
                Case 1, 2, 13, 14, 15
                    numeroCompleto = CStr(IIf(tiposezionale, sezionale & numero, numero & sezionale))
                Case Else
                    numeroCompleto = numero
            End Select
            param(6).Valore = numeroCompleto

            param(7).NomeCampo = "DataDocumento"
            param(7).Valore = data

            param(8).NomeCampo = "Causale"
            param(8).Valore = _cmbCausali.Text.Trim

            param(9).NomeCampo = "TotaleDocumento"
            param(9).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.ImportoTotaleDocumento)

            param(10).NomeCampo = "Vettori"
            param(10).Valore = ""

            param(11).NomeCampo = "Cedente_Denominazione"
            If esercente._DA_denominazione.Trim <> String.Empty Then
                param(11).Valore = esercente._DA_denominazione.Trim
            Else
                param(11).Valore = esercente._DA_cognome.Trim & " - " & esercente._DA_nome.Trim
            End If

            param(12).NomeCampo = "Cedente_Via"
            param(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico

            param(13).NomeCampo = "Cedente_Indirizzo"
            param(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione

            param(14).NomeCampo = "Cedente_DatiFiscali"
            strAddress = ""
            ' Each part is added only when non-empty and ends with a space. A tax ID "123" with no
            ' fiscal code gives "P.Iva 123 ", and with neither the field is empty.
            If esercente._DA_codice <> "" Then
                strAddress = "P.Iva " & esercente._DA_codice & " "
            End If
            If esercente._DA_cFiscale <> "" Then
                strAddress = strAddress & "C. Fisc " & esercente._DA_cFiscale & " "
            End If
            param(14).Valore = strAddress

            param(15).NomeCampo = "Note"
            param(15).Valore = _txt_note.Text.Trim

            param(16).NomeCampo = "Destinazione"
            param(16).Valore = ""

            param(17).NomeCampo = "divisa"
            param(17).Valore = _DatiGeneraliDoc.Divisa

            param(18).NomeCampo = "Arrotondamento"
            param(18).Valore = GestioneStringhe.SPCV(_DatiGeneraliDoc.Arrotondamento)

            param(19).NomeCampo = "RegimeFiscale"
            ' Shown as the enum code, then " - ", then the readable description from
            ' eDocumentoLoader. Payment conditions on the next field use the same pattern.
            param(19).Valore = esercente._DA_regimeFiscale.ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)

            param(20).NomeCampo = "CondizioniPagamento"
            param(20).Valore = cliente.ADE_CodeCondizionePagamento.ToString + " - " + eDocumentoLoader.descrizioneEnumerazione(cliente.ADE_CodeCondizionePagamento)

            param(21).NomeCampo = "ModalitaPagamento"
            param(21).Valore = getPagamentoDocumento()

            param(22).NomeCampo = "ImportoPagamento"
            param(22).Valore = _DatiGeneraliDoc.ImportoPagamento

            param(23).NomeCampo = "Cedente_DatiBancari"
            param(23).Valore = "Iban: " + esercente._DA_Iban

            param(24).NomeCampo = "Cedente_telefono"
            param(24).Valore = esercente._DA_telefono

            param(25).NomeCampo = "Cedente_mail"
            param(25).Valore = esercente._DA_mail

            param(26).NomeCampo = "Cedente_fax"
            param(26).Valore = esercente._DA_fax

            param(27).NomeCampo = "SO_indirizzo"
            param(27).Valore = esercente._SO_indirizzo

            param(28).NomeCampo = "SO_comune"
            param(28).Valore = esercente._SO_comune

            param(29).NomeCampo = "SO_cap"
            param(29).Valore = esercente._SO_cap

            param(30).NomeCampo = "SO_prov"
            param(30).Valore = esercente._SO_prov

            param(31).NomeCampo = "SO_nazione"
            param(31).Valore = esercente._SO_nazione

            param(32).NomeCampo = "SO_numCivico"
            param(32).Valore = esercente._SO_numCivico

            param(33).NomeCampo = "RF_codice"
            param(33).Valore = esercente._RF_codice

            param(34).NomeCampo = "RF_cFiscale"
            param(34).Valore = esercente._RF_cFiscale

            param(35).NomeCampo = "RF_denominazione"
            param(35).Valore = esercente._RF_denominazione

            param(36).NomeCampo = "RF_cognome"
            param(36).Valore = esercente._RF_cognome

            param(37).NomeCampo = "RF_nome"
            param(37).Valore = esercente._RF_nome

            param(38).NomeCampo = "VarazioneFin"
            param(38).Valore = ""

            param(39).NomeCampo = "TipoDocumento"

            Dim rptName As String = String.Empty
            Dim tipoDocumento As String = String.Empty

            ' Sets the label and template path per document type. Types 2, 13 and 14 share the
            ' invoice template, and a value not listed here leaves both strings empty.
            Select Case _bnAttivo
                Case 1
                    tipoDocumento = "D.d.T."
                    rptName = AppParameters.Path & "\Reports\Templates\DDT_EMESSI Templates\DDT_EMESSI.rpt"
                Case 2, 14
                    tipoDocumento = "Fattura"
                    rptName = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE.rpt"
                Case 15
                    tipoDocumento = "Fattura Acconto"
                    rptName = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE.rpt"
                Case 3
                    tipoDocumento = "Ricevuta"
                    rptName = AppParameters.Path & "\Reports\Templates\RICEVUTE_FISCALI Templates\RICEVUTE_FISCALI.rpt"
                Case 11
                    tipoDocumento = "Doc. Interno"
                    rptName = AppParameters.Path & "\Reports\Templates\DOC_INTERNI_Templates\DOC_INTERNO.rpt"
                Case 13
                    tipoDocumento = "Nota di Credito"
                    rptName = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE.rpt"

            End Select

            param(39).Valore = tipoDocumento

            Select Case _bnAttivo

                ' These five fields exist only for the types that got the larger array above.
                ' Order number, CUP and CIG are always sent blank, and PECDestinatario is filled
                ' from the customer's fax field.
                Case 2, 13, 14, 15
                    ' Numero Odine al Fornitore
                    param(40).NomeCampo = "NumOrdAcq"
                    param(40).Valore = String.Empty

                    ' Codice Univoco Progetto Pubblica
                    param(41).NomeCampo = "CUP"
                    param(41).Valore = String.Empty

                    ' Codice Indentificazione Gare
                    param(42).NomeCampo = "CIG"
                    param(42).Valore = String.Empty

                    param(43).NomeCampo = "CodiceDestinatario"
                    param(43).Valore = cliente.ADE_CodiceDestinatario

                    param(44).NomeCampo = "PECDestinatario"
                    param(44).Valore = cliente.fax

            End Select

            ' DataSet.Tables.Add throws if a table already belongs to another DataSet. The two
            ' tables must therefore be free when this runs, or the method ends through the catch
            ' with False.
            Dim setdati2 As New DataSet("SETDATI2")

            setdati2.Tables.Add(DettaglioLinee)
            setdati2.Tables.Add(_DatiRiepilogoDoc)

            Dim rv As NuovaReportViewer
            rv = New NuovaReportViewer

            rv.VisualizzaReport(rptName, param, setdati2, "")

            ' With visualizzaPdf False the report is still loaded but never shown. The viewer is
            ' disposed in both cases.
            If visualizzaPdf Then rv.ShowDialog(Me)
            rv.Dispose()

            Return True

        Catch ex As Exception
            ' Errors are shown to the user and swallowed here. Callers learn of a failure only
            ' through the False return.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            Return False
        End Try
    End Function

#End Region


#Region "Nota di Credito"

    ''' <summary>
    ''' Entry point for creating a credit note. It needs a loaded customer and a selected document,
    ''' and afterwards it clears and reloads the form whether the note was created or the user
    ''' cancelled.
    ''' </summary>
    Private Sub _bnGeneraNotaCredito_Click(sender As System.Object, e As System.EventArgs) Handles _bnGeneraNotaCredito.Click
        Try
            ' A customer code of Nothing means the document's data is no longer loaded, so the
            ' user is asked to select the document again.
            If IsNothing(_clienteCorrente.codice) Then
                Msg.Info("Riselezionare il Documento!", True, 0)
                Exit Sub
            End If

            If _codDocumento = String.Empty Then
                Msg.Info("Documento non selezionato!", True, 0)
                Exit Sub
            End If

            ' The flag is raised before the totals are recomputed and the note is generated. The
            ' Finally below lowers it again, so it never stays True after an error.
            _clickOnNotaDiCredito = True
            AggiornaTotaliVideo()
            GestioneNotaDiCredito()

            ' Rest GUI
            AzzeraVarGestioneDocumenti()
            ' Reloading headers and body after the reset makes the grids show the saved state,
            ' including the new credit note if one was inserted.
            caricaIntestazioni("")
            caricaCorpo()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Runs on every exit path, including the early guard returns.
            _clickOnNotaDiCredito = False
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form in a view-only state. It clears the notes, hides the delete and action
    ''' buttons, and makes both grids read-only.
    ''' </summary>
    Private Sub bloccoControlliNotaDiCredito()
        Try
            _txt_note.Text = String.Empty
            _bn_eliminaRigheCorpo.Visible = False
            _bn_eliminaDocumento.Visible = False
            _gb_buttons.Visible = False
            _dgv_corpo.ReadOnly = True
            _dgv_intestazioni.ReadOnly = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in a fixed order before inserting: reserve a number, validate the customer,
    ''' get confirmation, then reject a sezionale that clashes with another merchant. Any exit
    ''' leaves the merchant's sezionale restored by the Finally.
    ''' </summary>
    Private Sub GestioneNotaDiCredito()
        Try
            Dim errCode As Short = 0
            ' Fills _DatiGeneraliDoc.Numero and Data, which generaNotaDiCredito later sends to the
            ' stored procedure. Any non-zero errCode stops the flow here.
            GetAnaNotaDiCredito(errCode, _EsercenteAttuale._codice)

            Select Case errCode
                Case 0 ' ok
                Case Else
                    Msg.Err("Errore nella generazione del numero della Nota di credito", True, 0)
                    Exit Sub
            End Select

            ' If the customer lacks e-invoicing data, the user may edit the customer record. The
            ' check runs once more afterwards, and the process stops if it still fails.
            If Not ADE_CheckCessionario() Then
                If Msg.Question("Dati mancanti per la fatturazione Elettronica," & vbCrLf & "Si Desidera aggiornare ora l'anagrafica del Cliente?", True, 0) Then
                    OpenAnaCliente()
                    If Not ADE_CheckCessionario() Then Exit Sub
                Else
                    Exit Sub
                End If
            End If

            ' The prompt shows the reserved number without the sezionale, next to the number of
            ' the invoice being credited.
            If Not Msg.Question("Si stà per generare la Nota di Credito n° " & _DatiGeneraliDoc.NumeroSenzaSezionale & vbCrLf & _
                                " per la fattura n° " & _numDocumento & vbCrLf & _
                                "CONTINUARE?", True, 0) Then

                Exit Sub

            End If

            ' Verifica Sezionale se presente nelle Liste
            _EsercenteAttuale._FE_sezionale = _txtSezionale.Text

            ' Another merchant with the same sezionale blocks the note only if it also shares the
            ' tax ID or the fiscal code. Different merchants may reuse a sezionale when both
            ' identifiers differ.
            For Each es As Esercente In Libreria_Impostazioni._VG_Esercenti_LISTA
                If es._codice <> _EsercenteAttuale._codice AndAlso es._FE_sezionale = _EsercenteAttuale._FE_sezionale Then
                    If es._DA_codice = _EsercenteAttuale._DA_codice OrElse
                            es._DA_cFiscale = _EsercenteAttuale._DA_cFiscale Then
                        Msg.Info("Sezionale già presente per Esercenti con stesso Id Codice o C.Fiscale, modificare il sezionale.", True, 0)
                        Exit Sub
                    End If
                End If
            Next

            generaNotaDiCredito()

        Catch ex As Exception
            ' Rethrown so the click handler shows the error. A rollback has already happened
            ' inside generaNotaDiCredito.
            Throw ex
        Finally
            ' The textbox value is copied into _FE_sezionale only for this run. _TMP_sezionale
            ' restores it on every path, including cancellations.
            _EsercenteAttuale._FE_sezionale = _EsercenteAttuale._TMP_sezionale
        End Try
    End Sub

    ''' <summary>
    ''' Asks the database for the next invoice number for the current company and merchant and
    ''' stores it in _DatiGeneraliDoc. Failures are traced and signalled only through errCode = -1,
    ''' and the caller sets errCode to 0 beforehand.
    ''' </summary>
    Private Sub GetAnaNotaDiCredito(ByRef errCode As Short,
                             codEsercente As String)
        Dim cn As SqlConnection = Nothing
        Dim cm As SqlCommand = Nothing
        Try
            Dim nextId As SqlParameter = Nothing
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            cm = cn.CreateCommand

            With cm
                .CommandText = "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cm, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                nextId = OLD_FUNCTION.AddParameter(cm, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                ' IIf evaluates both branches, so the last four characters of _dataDocumento are
                ' parsed as a year even when the setting is off. When the setting is on, that year
                ' is sent and otherwise 0 is sent.
                OLD_FUNCTION.AddParameter(cm, "@annoScelto", ParameterDirection.Input, IIf(Libreria_Impostazioni._VG_DOCUMENTI_Segue_numerazione_AnnoImpostato, CInt(_dataDocumento.Substring(_dataDocumento.Length - 4)), 0), SqlDbType.Int, 0)
                OLD_FUNCTION.AddParameter(cm, "@codEsercente", ParameterDirection.Input, codEsercente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With

            ' Both number fields receive the plain integer from the procedure. The sezionale is
            ' attached later, and Now becomes the note date passed as @data.
            _DatiGeneraliDoc.Numero = CStr(nextId.Value)
            _DatiGeneraliDoc.NumeroSenzaSezionale = _DatiGeneraliDoc.Numero
            _DatiGeneraliDoc.Data = Now

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            ' Runs on success and on error alike, so the connection is released in both cases.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the credit note and, for electronic documents, builds and logs its files inside one
    ''' ReadCommitted transaction. The commit happens only after every step succeeds, and any
    ''' exception rolls back and is rethrown to GestioneNotaDiCredito.
    ''' </summary>
    Private Sub generaNotaDiCredito()
        Dim trn As SqlTransaction = Nothing
        Dim par(16) As SqlParameter

        Using cn As New SqlConnection(GestioneDB.CNS(0))
            Try
                cn.Open()
                trn = cn.BeginTransaction(IsolationLevel.ReadCommitted)
                'param[0] =  @codeDocumento
                'param[1] =  @key,
                'param[2] =  @codAzienda,
                'param[3] =  @codOperatore,
                'param[4] =  @numero,
                'param[5] =  @data,
                'param[6] =  @esito,
                'param[7] =  @codcliente
                'param[8] =  @CODCAUSALE
                'param[9] =  @CODNOTADICREDITO
                'param[10] = @button
                'param[11] = @ADE_CodeModalitaPagamento

                par(0) = GestioneDB.GetPar__IN("@codeDocumento", _codDocumento, SqlDbType.NChar, 16)
                par(1) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
                par(2) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
                par(3) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
                ' Numero holds the integer string set by GetAnaNotaDiCredito, so CInt turns it
                ' back into the number the procedure expects.
                par(4) = GestioneDB.GetPar__IN("@numero", CInt(_DatiGeneraliDoc.Numero), SqlDbType.Int, 0)
                par(5) = GestioneDB.GetPar__IN("@data", _DatiGeneraliDoc.Data, SqlDbType.SmallDateTime, 0)
                par(6) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, 0)
                par(7) = GestioneDB.GetPar__IN("@codcliente", _codCliente, SqlDbType.NChar, 16)
                par(8) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
                par(9) = GestioneDB.GetPar_OUT("@CODNOTADICREDITO", String.Empty, SqlDbType.NChar, 16)
                par(10) = GestioneDB.GetPar__IN("@button", _bnAttivo, SqlDbType.TinyInt, 0)
                par(11) = GestioneDB.GetPar__IN("@ADE_CodeModalitaPagamento", _cmbDenPagamento.SelectedValue.ToString, SqlDbType.NChar, 4)
                ' Carries the sezionale typed in the textbox, which GestioneNotaDiCredito copied
                ' onto the merchant before this call.
                par(12) = GestioneDB.GetPar__IN("@sezionale", _EsercenteAttuale._FE_sezionale, SqlDbType.NVarChar, 100)
                par(13) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar, 16)
                par(14) = GestioneDB.GetPar__IN("@TipoSezionale", _EsercenteAttuale._FE_TipoSezionale, SqlDbType.Bit, 0)
                par(15) = GestioneDB.GetPar__IN("@NO_ADE_MODALITY_Pagamento", noAdEPagamenti(), SqlDbType.Bit, 0)
                par(16) = GestioneDB.GetPar__IN("@tipologiapagamento", _clienteCorrente.TipologiaPagamento, SqlDbType.NVarChar, 100)
                GestioneDB.EseguiSPInTransazione(cn, trn, "SP_FATTURA_NOTE_DI_CREDITO_INSERT", par, 0)

                ' The procedure reports success through @esito, and 0 is treated as a failed
                ' insert even when no SQL error was raised.
                If CInt(par(6).Value) = 0 Then Throw New Exception("Errore nella creazione della nota di credito")

                ' The new note's code is kept in a field that ADE_Gestione_FT_Ordinaria later
                ' passes to confermaLogFile.
                _ADE_belnezaCodNotadiCredito = CStr(par(9).Value)

                ' Runs before the commit, so an error while building or logging the electronic
                ' files undoes the database insert.
                If isForFE() Then
                    ADE_Gestione_FT_Ordinaria()
                End If

                trn.Commit()

            Catch ex As Exception
                ' trn is Nothing only if opening the connection or starting the transaction
                ' failed, and in that case there is nothing to roll back.
                If Not IsNothing(trn) Then
                    trn.Rollback()
                    trn = Nothing
                End If
                Throw ex
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Builds the electronic credit note for the note just inserted. It generates the file paths
    ''' and XML content, loads the merchant, customer and detail data, and optionally renders the
    ''' PDF. Then it logs the files in the database and finally writes the XML; on any exception
    ''' both files are deleted before rethrowing.
    ''' </summary>
    Private Sub ADE_Gestione_FT_Ordinaria()
        Dim filePDF_XML As Dictionary(Of String, String) = Nothing
        Dim nomeDocumentoIpa As String = String.Empty
        _ADE_idDBInfoFile = String.Empty

        Try
            ' Fills filePDF_XML, whose Xml and Pdf keys are read below, and nomeDocumentoIpa,
            ' which later names the written XML.
            ADE_Genera_FT_Ordinaria(filePDF_XML, nomeDocumentoIpa)

            Dim esercente As Esercente = Nothing
            Dim cliente As New _Strutture.Cliente
            Dim dett As DataTable = Nothing

            ' carica Info
            If Not ADE_carica_FT_Ordinaria(esercente, cliente, dett, filePDF_XML("Xml"), nomeDocumentoIpa) Then
                Throw New Exception("Flusso XML non generato")
            End If

            ' Genera Pdf
            If Libreria_Impostazioni._VG_ADE_generaFisicamenteFilePDF Then
                ' The PDF is rendered only when the setting asks for a physical file. A failure
                ' stops the process before anything is logged.
                If Not GeneraReportNotaDiCredito(esercente, cliente, dett, filePDF_XML("Pdf"), True) Then
                    Throw New Exception("Errore nella generazione del report per il documento Elettronico, Contattare Assistenza." & vbCrLf & _
                                        "File XML non generato")
                End If
            End If

            ' Log file
            Dim CODICE_LOG_ERROR As Integer = 0
            ' Links _ADE_belnezaCodNotadiCredito to the stored file info and returns its outcome
            ' in CODICE_LOG_ERROR.
            eDocumento.confermaLogFile(_ADE_belnezaCodNotadiCredito, _ADE_idDBInfoFile, CODICE_LOG_ERROR, sendBccToCliente())
            ' Codes -1 to -4 abort and roll back the insert. 1 continues to write the XML and show
            ' the success message. 0 and any other code end the method quietly, with no XML
            ' written and no message, and the transaction is still committed.
            Select Case CODICE_LOG_ERROR
                Case -1
                    Throw New Exception("Codice Documento Vuoto, Errore nell'inserimento delle Info Nota di Credito, Contattare l'assistenza, quanto prima per effettuare l'inserimento manuale.")
                Case -2
                    Throw New Exception("Riga file nel database non univoca o mancante, Errore nell'inserimento delle Info Nota di Credito, Contattare l'assistenza, quanto prima per effettuare l'inserimento manuale.")
                Case -3
                    Throw New Exception("Errore procedura Database, Contattare l'assistenza.")
                Case -4
                    Throw New Exception("Numero Documento già esistente nella tabella ADE_STORICO, riselezionare la fattura.")
                Case 1
                Case 0
                    Exit Try
                Case Else
                    Exit Sub
            End Select

            ' Genera Xml
            If Libreria_Impostazioni._VG_ADE_generaFisicamenteFileXML Then
                ' The XML file is written last, after the log entry exists. A failure here still
                ' deletes both files and rolls back.
                If Not eDocumento.generaFileXml(nomeDocumentoIpa,
                                                filePDF_XML("Xml")) Then Throw New Exception(("Errore generazione file Xml Documento Elettronico, Contattare Assistenza"))

            End If

            Msg.Info("Nota di Credito generata correttamente," & vbCrLf &
                     "il file XML sarà inviato come pianificato.", True, 0)

        Catch ex As Exception
            ' filePDF_XML is Nothing only if ADE_Genera_FT_Ordinaria failed before filling it.
            ' Otherwise any file already created is removed so no output remains for a rolled-back
            ' note.
            If Not (IsNothing(filePDF_XML)) Then
                If IO.File.Exists(filePDF_XML("Xml")) Then IO.File.Delete(filePDF_XML("Xml"))
                If IO.File.Exists(filePDF_XML("Pdf")) Then IO.File.Delete(filePDF_XML("Pdf"))
            End If
            Throw ex
        End Try

    End Sub

#End Region


End Class
