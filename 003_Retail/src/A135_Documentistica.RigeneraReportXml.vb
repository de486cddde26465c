' Partial form logic that rebuilds an electronic invoice's printable report from its XML and can
' email it as a reminder to the current client, plus the merchant and VAT-rate combo boxes and a
' stored-procedure check on whether a document can be registered. The reminder click handler calls
' RigeneraReportfromXml, which picks the deferred or ordinary loader by the active document type.
' The loaders fill the form's shared document fields (_DatiGeneraliDoc, _DatiRiepilogoDoc,
' _DatiPagamentoDoc, _datiOrdineAcquisto). GeneraReportFT then reads those fields, shows the
' report and sets _NomeFilePDF, which the mail step attaches. Report generation must therefore run
' before the send, and the handler's Finally clears the client and file name afterwards.
Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

#Region "GESTIONE LISTA ESERCENTI"

    Private Sub gestioneComboListaEsercenti(Optional ByVal selectedValue As Esercente = Nothing)
        Try
            ' Keys are the Esercente objects themselves, so SelectedValue later returns the whole
            ' merchant rather than a code.
            Dim ds As New Dictionary(Of Esercente, String)
            Dim itemSelezionare As Esercente
            Dim item As Esercente

            ' With no value to preselect, a blank Esercente is added as the first entry with a
            ' prompt text and becomes the selection, so the combo starts on the prompt.
            If IsNothing(selectedValue) Then
                ' aggiungo la chiave nuova
                itemSelezionare = New Esercente
                ds.Add(itemSelezionare, "....Selezionare l'esercente dalla lista....")
                selectedValue = itemSelezionare
            End If

            With Me._cmbListaEsercenti
                ' Only merchants accepted by listOfEsercenti.esercenteVisible are listed; adding a
                ' key already present in the dictionary raises an exception, which the Catch below
                ' reports.
                For Each item In Libreria_Impostazioni._VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible)
                    ' Display text is the trimmed company name, or "surname name" when the company
                    ' name is blank.
                    ds.Add(item, IIf(item._DA_denominazione.Trim = String.Empty, item._DA_cognome.Trim & " " & item._DA_nome.Trim, item._DA_denominazione.Trim))
                Next
                ' Binding a dictionary through a BindingSource exposes KeyValuePair items, which
                ' is why the members are the literal property names "Value" and "Key".
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(ds, Nothing)
                .SelectedValue = selectedValue

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Stores the chosen merchant and shows its sectional code, then resets document state and
    ''' fetches the next numbers, in that order. If the prompt entry is selected, _EsercenteAttuale
    ''' becomes the blank placeholder Esercente.
    ''' </summary>
    Private Sub _cmbListaEsercenti_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            Me._EsercenteAttuale = DirectCast(DirectCast(sender, ComboBox).SelectedValue, Esercente)
            Me._txtSezionale.Text = _EsercenteAttuale._FE_sezionale
            ' reimposto il documento 
            AzzeraVarGestioneDocumenti()
            recuperoProxNumeri()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex))
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Asks the stored procedure whether a document of type doc with the current number and year
    ''' can be registered for the current company and merchant. Returns the procedure's output bit,
    ''' or False after showing the error if anything fails, including a non-numeric document number
    ''' in CInt.
    ''' </summary>
    Private Function regDocPossibile(doc As Byte) As Boolean
        Dim sqlConnect As New SqlClient.SqlConnection
        Dim Ris As Boolean = False
        Try
            sqlConnect.ConnectionString = GestioneDB.CNS
            sqlConnect.Open()

            ' VB array bounds are inclusive, so par(5) holds six parameters, indices 0 to 5.
            Dim par(5) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar)
            ' DatePart with the "YYYY" interval takes only the year from the document date.
            par(1) = GestioneDB.GetPar__IN("@anno", DatePart("YYYY", _DatiGeneraliDoc.Data))
            par(2) = GestioneDB.GetPar__IN("@numero", CInt(_DatiGeneraliDoc.Numero))
            par(3) = GestioneDB.GetPar__IN("@tipoDoc", doc, SqlDbType.TinyInt)
            par(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            par(5) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar)

            GestioneDB.EseguiSPInTransazione(sqlConnect, Nothing, "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", par)

            ' The result is read from the output parameter @esito after execution; its initial
            ' False is only the value sent in.
            Ris = par(4).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex))
        Finally
            ' The connection is released in Finally, so it is closed on success and on error
            ' alike.
            GestioneDB.KillConn(sqlConnect)
        End Try
        Return Ris
    End Function


#Region "INVIO MAIL SOLLECITI"

    ''' <summary>
    ''' Sends the current electronic invoice as a PDF attachment to the selected client's mail
    ''' address. Only the two electronic-invoice button types are allowed, and the PDF is
    ''' regenerated from the stored XML first.
    ''' </summary>
    Private Sub _bnInvaMailSollecito_Click(sender As Object, e As EventArgs) Handles _bnInvaMailSollecito.Click
        Try
            If IsNothing(_clienteCorrente.codice) Then
                Msg.Info("Riselezionare il cliente!")
            ElseIf _bnAttivo <> [Global].Fattura_Elettronica_DifferitaBN AndAlso _bnAttivo <> [Global].Fattura_ElettronicaBN Then
                Msg.Info("L'invio dei solleciti è possibile solo per le Fatture Elettroniche")
            Else

                ' Both start empty and are filled ByRef by RigeneraReportfromXml from the XML's
                ' seller and buyer sections.
                Dim Esercente As Esercente = Nothing    'esercente che hq emesso la fattura
                Dim Cliente As New _Strutture.Cliente
                Dim docXml As String = Me.docXml


                If docXml = String.Empty Then
                    Msg.Info("L'operazione è possibile solo per le Fatture Elettroniche")
                Else
                    ' Regenerating also shows the report and writes the PDF, setting _NomeFilePDF
                    ' used for the attachment below; a load or report failure throws to the Catch.
                    Me.RigeneraReportfromXml(Esercente, Cliente, docXml)

                    'inio il sllecito
                    Dim cliente_Denominazione As String = String.Empty
                    ' Client name for the greeting: company name if present, otherwise "surname -
                    ' name".
                    If Cliente.denominazione.Trim <> String.Empty Then
                        cliente_Denominazione = Cliente.denominazione.Trim
                    Else
                        cliente_Denominazione = Cliente.cognome.Trim & " - " & Cliente.nome.Trim
                    End If

                    Dim Cedente_Denominazione As String = String.Empty
                    With Esercente
                        If ._DA_denominazione.Trim <> String.Empty Then
                            Cedente_Denominazione = ._DA_denominazione.Trim
                        Else
                            Cedente_Denominazione = ._DA_cognome.Trim & " - " & ._DA_nome.Trim
                        End If
                    End With
                    'dataDoc
                    'numdoc
                    Dim num_doc As String = String.Empty
                    ' The sectional code is placed before or after the number by _tipoSezionale;
                    ' with sectional "A" and number 12 this gives "A12" when True and "12A" when
                    ' False.
                    num_doc = IIf(_tipoSezionale, _sezionale & _numDocumento.ToString, _numDocumento.ToString & _sezionale)

                    Dim filepath As String = ""
                    Dim Body As String = ""
                    ' The body is built as HTML fragments: greeting, configured text, then issuer,
                    ' date and number of the document.
                    Body += "<BR>"
                    Body += "<text></text>" & _VG_MAIL_SOLLECITI_Spett & "<text>"
                    Body += "<text> </text>" & cliente_Denominazione & "<text>"
                    Body += "<BR>"
                    Body += "<BR>"
                    Body += "<text></text>" & _VG_MAIL_SOLLECITI_Body & "<text>"
                    Body += "<BR>"
                    Body += "<text>In allegato copia del documento elettronico in formato cartaceo emesso da </text>" & Cedente_Denominazione & "<text>"
                    Body += "<text> del </text>" & _dataDocumento & "<text>"
                    Body += "<text> Num. </text>" & num_doc & "<text>"
                    Body += "<BR>"
                    Body += "<text>Buona giornata </text>"
                    Body += "<BR>"
                    Body += "<text>Saluti </text>"
                    Body += "<BR><BR><BR>"

                    Cursor.Current = Cursors.WaitCursor
                    ' This check runs after the report has already been generated, so an empty
                    ' folder still shows the report but sends nothing. Exit Sub still runs the
                    ' Finally block, which clears the client and file name.
                    If FE_pathDocumento.Text.Trim = String.Empty Then
                        Msg.Err("Selezionare la cartella per l'allegato")
                        Exit Sub
                    End If

                    Using Mail As New Utilities.invii.Mail
                        With Mail
                            ' Attachment path is the chosen folder plus the file name set by
                            ' GeneraReportFT. A False return is turned into an exception so the
                            ' generic error message below is shown.
                            If Not .send(_VG_MAIL_SOLLECITI_smtp, _VG_MAIL_SOLLECITI_usr, _VG_MAIL_SOLLECITI_pwd, _clienteCorrente.mail, _VG_MAIL_SOLLECITI_Oggetto, Body, FE_pathDocumento.Text & "\" & _NomeFilePDF, String.Empty, _VG_MAIL_SOLLECITI_port) Then
                                Throw New Exception("Errore nell'invio della Mail.")
                            End If
                        End With
                    End Using

                    Msg.Info("Mail Inviata Correttamente.")

                End If

            End If
        Catch ex As Exception
            ' Whatever the cause, the user sees one generic message; the detail goes only to the
            ' trace.
            Msg.Err("Errore di procedura nell'invio della mail di sollecito")
            GestioneErrori.TraceErr(ex)
        Finally
            Cursor.Current = Cursors.Default
            ' Clearing the client and file name after every attempt forces the user to reselect
            ' the client before sending again.
            _clienteCorrente = Nothing
            _NomeFilePDF = String.Empty
        End Try
    End Sub

    ''' <summary>
    ''' True only for a client whose nation code, trimmed and upper-cased, is not "IT", who is not a
    ''' natural person, and whose active document is one of the four invoice or credit-note types.
    ''' Any exception is rethrown to the caller.
    ''' </summary>
    Private Function isEsteraSocieta() As Boolean
        Try
            'ESTERA
            If _clienteCorrente.ADE_Nazione.ToUpper.Trim <> "IT" AndAlso Not _clienteCorrente.ADE_PersonaFisica Then
                If (_bnAttivo = [Global].Fattura_ElettronicaBN _
                    OrElse _bnAttivo = [Global].Nota_Di_CreditoBN _
                    OrElse _bnAttivo = [Global].Fattura_Elettronica_DifferitaBN _
                    OrElse _bnAttivo = [Global].Nota_Di_CreditoBN_DIFF) Then
                    Return True
                End If
            End If

            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Fills the VAT-rate combo from the database each time it is called and preselects the given
    ''' code, 26 when none is passed.
    ''' </summary>
    Private Sub gestioneComboListaAliquote(Optional ByVal selectedValue As Integer = 26)
        Try
            Dim ds As New Dictionary(Of Integer, String)
            For Each row As DataRow In ListaAliquote.Rows
                ' CODICE becomes the key and the trimmed DENOMINAZIONE the text; a repeated code
                ' makes Dictionary.Add throw, and the Catch reports it.
                ds.Add(row("CODICE"), row("DENOMINAZIONE").trim)
            Next

            With Me._cmbAliquota
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(ds, Nothing)
                .SelectedValue = selectedValue

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex))
        End Try
    End Sub
    ''' <summary>
    ''' Loads the rate table through SP_ALIQUOTE_SELECT on a fresh connection. On error the rows are
    ''' cleared and an empty table is returned after the message, so callers get an empty list
    ''' rather than an exception.
    ''' </summary>
    Private Function ListaAliquote() As DataTable
        Dim res As DataTable = Nothing
        Try
            res = New DataTable("T")

            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                'PART SET ALIQUOTE
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_ALIQUOTE_SELECT", Nothing, res)
            End Using

        Catch ex As Exception
            res.Clear()
            Msg.Err(GestioneErrori.TraceErr(ex))
        End Try
        Return res

    End Function


#Region " XML STUFF - DATO DA richiesta del Cliente"
    ''' <summary>
    ''' Loads seller, buyer, lines and shared document fields from the XML string, then builds the
    ''' report. Deferred invoices use the deferred-invoice loader; every other active type goes
    ''' through the ordinary loader. The loaders already show their own error message, then a
    ''' generic exception is thrown here, so the caller sees two failures.
    ''' </summary>
    Private Sub RigeneraReportfromXml(ByRef Esercente As Esercente, _
                                      ByRef cliente As _Strutture.Cliente, _
                                      fileXml As String, _
                                      Optional pdf As Boolean = True)
        Try
            Dim DettaglioLinee As DataTable = Nothing
            If _bnAttivo = [Global].Fattura_Elettronica_DifferitaBN Then
                If Not ADE_carica_FT_Differita(Esercente, cliente, DettaglioLinee, fileXml) Then Throw New Exception("Lettura Flusso XML non riuscito")
            ElseIf Not ADE_carica_FT_Ordinaria(Esercente, cliente, DettaglioLinee, fileXml) Then
                Throw New Exception("Lettura Flusso XML non riuscito")
            End If

            ' pdf is passed through; when True the report is also saved as a PDF in the chosen
            ' folder.
            If Not GeneraReportFT(Esercente, cliente, DettaglioLinee, pdf) Then Throw New Exception("Errore nella generazione del report per il documento Elettronico, Contattare Assistenza.")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Reads a deferred invoice: the detail lines come from DettaglioLinee_DDT(True). The steps
    ''' stop at the first failing section; fields already assigned, such as the summary, stay set.
    ''' Returns False after showing the error rather than throwing.
    ''' </summary>
    Private Function ADE_carica_FT_Differita(ByRef esercente As Esercente, _
                       ByRef cliente As _Strutture.Cliente, _
                        ByRef DettaglioLinee As DataTable, _
                        adeDocXml As String) As Boolean
        Try
            Using ad As New eDocumentoLoader
                With ad
                    ._docXML_ = adeDocXml
                    If Not .caricaFileDOM() Then Throw New Exception("Errore nel carico in memoria del file Xml.")

                    ' The seller is assigned ByRef straight away, so on a later failure the caller
                    ' still holds it.
                    esercente = .Cedente
                    If IsNothing(esercente) Then Throw New Exception("Errore nella lettura dei dati Esercente dal file Xml.")

                    If Not .Cessionario(cliente) Then Throw New Exception("Errore nella lettura dei dati Cliente dal file Xml.")

                    'fattura differita
                    DettaglioLinee = .DettaglioLinee_DDT(True)
                    If DettaglioLinee.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    ' Summary, general, payment and purchase-order data go into form fields, not
                    ' parameters, because GeneraReportFT reads them from there.
                    Me._DatiRiepilogoDoc = .DatiRiepilogo
                    If .DatiRiepilogo.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    If Not .DatiGenerali(Me._DatiGeneraliDoc) Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    If Not .DatiPagamento(Me._DatiPagamentoDoc) Then Throw New Exception("Errore nella lettura dei dati Pagamento dal file Xml.")

                    If Not .DatiOrdineAcquisto(Me._datiOrdineAcquisto) Then Throw New Exception("Errore nella lettura dei dati Ordine Acquisto dal file Xml.")
                End With
            End Using
            Return True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same sequence as the deferred loader except that detail lines come from the plain
    ''' DettaglioLinee, for ordinary invoices and every other non-deferred type.
    ''' </summary>
    Private Function ADE_carica_FT_Ordinaria(ByRef esercente As Esercente, _
                       ByRef cliente As _Strutture.Cliente, _
                        ByRef DettaglioLinee As DataTable, _
                        adeDocXml As String) As Boolean
        Try
            Using ad As New eDocumentoLoader
                With ad
                    ._docXML_ = adeDocXml
                    If Not .caricaFileDOM() Then Throw New Exception("Errore nel carico in memoria del file Xml.")

                    esercente = .Cedente
                    If IsNothing(esercente) Then Throw New Exception("Errore nella lettura dei dati Esercente dal file Xml.")

                    If Not .Cessionario(cliente) Then Throw New Exception("Errore nella lettura dei dati Cliente dal file Xml.")

                    'fattura normale
                    DettaglioLinee = .DettaglioLinee
                    If DettaglioLinee.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    Me._DatiRiepilogoDoc = .DatiRiepilogo
                    ' An empty summary table is treated as an unreadable body, as is an empty line
                    ' table.
                    If Me._DatiRiepilogoDoc.Rows.Count = 0 Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    If Not .DatiGenerali(Me._DatiGeneraliDoc) Then Throw New Exception("Errore nella lettura dei dati Corpo dal file Xml.")

                    If Not .DatiPagamento(Me._DatiPagamentoDoc) Then Throw New Exception("Errore nella lettura dei dati Pagamento dal file Xml.")

                    If Not .DatiOrdineAcquisto(Me._datiOrdineAcquisto) Then Throw New Exception("Errore nella lettura dei dati Ordine Acquisto dal file Xml.")
                End With
            End Using
            Return True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex))
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Maps client, seller and the shared document fields onto the 45 named report parameters
    ''' (indices 0 to 44), attaches the line and summary tables, and shows the report modally. When
    ''' Pdf is True the report is also written as a PDF named from the client, number and date.
    ''' Errors are traced and rethrown.
    ''' </summary>
    Private Function GeneraReportFT(esercente As Esercente, _
                                    cliente As _Strutture.Cliente, _
                                    DettaglioLinee As DataTable, _
                                    Pdf As Boolean) As Boolean
        Try
            Dim esito As Boolean
            Dim Par(44) As _Strutture.ParametroReport
            Par(0).NomeCampo = "Cessionario_Denominazione"
            If cliente.denominazione.Trim <> String.Empty Then
                Par(0).Valore = cliente.denominazione.Trim
            Else
                ' Same naming rule as elsewhere: company name, or "surname - name" when it is
                ' blank. This value also starts the PDF file name.
                Par(0).Valore = cliente.cognome.Trim & " - " & cliente.nome.Trim
            End If

            Par(1).NomeCampo = "Cessionario_Via"
            Par(1).Valore = cliente.via & " n. " & cliente.ADE_NumeroCivico
            Par(2).NomeCampo = "Cessionario_Indirizzo"
            Par(2).Valore = cliente.cap & " - " & cliente.nomecomune & " (" & cliente.prov & ") - " & cliente.ADE_Nazione
            Par(3).NomeCampo = "Cessionario_PartitaIva"
            Par(3).Valore = cliente.piva
            Par(4).NomeCampo = "Cessionario_CodiceFiscale"
            Par(4).Valore = cliente.codfisc
            Par(5).NomeCampo = "Agente"
            Par(5).Valore = Operatore._nome
            Par(6).NomeCampo = "NumeroDocumento"
            Dim numDoc As String = String.Empty
            numDoc = Me._DatiGeneraliDoc.Numero
            Par(6).Valore = numDoc
            Par(7).NomeCampo = "DataDocumento"
            Par(7).Valore = Me._DatiGeneraliDoc.DataStr
            Par(8).NomeCampo = "Causale"
            Par(8).Valore = IIf(Me._DatiGeneraliDoc.Causale = String.Empty, String.Empty, Me._DatiGeneraliDoc.Causale)
            Par(9).NomeCampo = "TotaleDocumento"
            Par(9).Valore = Me._DatiGeneraliDoc.ImportoTotaleDocumento
            Par(10).NomeCampo = "Vettori"
            Par(10).Valore = ""

            'CEDENTE
            Par(11).NomeCampo = "Cedente_Denominazione"
            With esercente
                If ._DA_denominazione.Trim <> String.Empty Then
                    Par(11).Valore = ._DA_denominazione.Trim
                Else
                    Par(11).Valore = ._DA_cognome.Trim & " - " & ._DA_nome.Trim
                End If
            End With
            Par(12).NomeCampo = "Cedente_Via"
            Par(12).Valore = esercente._DA_indirizzo & " n. " & esercente._DA_numCivico
            Par(13).NomeCampo = "Cedente_Indirizzo"
            Par(13).Valore = esercente._DA_cap & " " & esercente._DA_comune & "(" & esercente._DA_prov & ") - " & esercente._DA_nazione
            Par(14).NomeCampo = "Cedente_DatiFiscali"
            Dim DatiFiscali As String = ""
            If esercente._DA_codice <> "" Then DatiFiscali = "P.Iva " & esercente._DA_codice & " "
            If esercente._DA_cFiscale <> "" Then DatiFiscali = DatiFiscali & "C. Fisc. " & esercente._DA_cFiscale & " "
            Par(14).Valore = DatiFiscali

            Par(15).NomeCampo = "Note"
            Par(15).Valore = _txt_note.Text.Trim

            Par(16).NomeCampo = "Destinazione"
            Par(16).Valore = ""

            Par(17).NomeCampo = "divisa"
            Par(17).Valore = Me._DatiGeneraliDoc.Divisa
            Par(18).NomeCampo = "Arrotondamento"
            ' A missing rounding amount is printed as "0,00", with a comma as the decimal
            ' separator.
            Par(18).Valore = IIf(Me._DatiGeneraliDoc.Arrotondamento = String.Empty, "0,00", Me._DatiGeneraliDoc.Arrotondamento)
            Par(19).NomeCampo = "RegimeFiscale"
            ' Enumerated values are shown as "code - description" using the loader's description
            ' lookup.
            Par(19).Valore = esercente._DA_regimeFiscale.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(esercente._DA_regimeFiscale)

            Dim ScadenzaStr As String = String.Empty
            ScadenzaStr = Me._DatiPagamentoDoc.DataScadenza.Trim
            If ScadenzaStr <> String.Empty Then
                ' Expects the due date as yyyy-MM-dd and reorders it to dd/MM/yyyy by character
                ' positions (8–9, 5–6, 0–3). A non-empty string shorter than 10 characters makes
                ' Substring throw.
                ScadenzaStr = vbCrLf & "Data Scadenza Pagamento: " & Me._DatiPagamentoDoc.DataScadenza.Substring(8, 2) & "/" & Me._DatiPagamentoDoc.DataScadenza.Substring(5, 2) & "/" & Me._DatiPagamentoDoc.DataScadenza.Substring(0, 4)
            End If
            Par(20).NomeCampo = "CondizioniPagamento"
            Par(20).Valore = Me._DatiPagamentoDoc.CondizioniPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(Me._DatiPagamentoDoc.CondizioniPagamento) & ScadenzaStr
            Par(21).NomeCampo = "ModalitaPagamento"
            Par(21).Valore = Me._DatiPagamentoDoc.ModalitaPagamento.ToString & " - " & eDocumentoLoader.descrizioneEnumerazione(Me._DatiPagamentoDoc.ModalitaPagamento)
            Par(22).NomeCampo = "ImportoPagamento"
            Par(22).Valore = Me._DatiPagamentoDoc.ImportoPagamento
            Par(23).NomeCampo = "Cedente_DatiBancari"
            Par(23).Valore = "Iban: " & Me._DatiPagamentoDoc.IbanCedente

            'solo FT
            Par(24).NomeCampo = "Cedente_telefono"
            Par(24).Valore = esercente._DA_telefono
            Par(25).NomeCampo = "Cedente_mail"
            Par(25).Valore = esercente._DA_mail
            Par(26).NomeCampo = "Cedente_fax"
            Par(26).Valore = esercente._DA_fax

            Par(27).NomeCampo = "SO_indirizzo"
            Par(27).Valore = esercente._SO_indirizzo
            Par(28).NomeCampo = "SO_comune"
            Par(28).Valore = esercente._SO_comune
            Par(29).NomeCampo = "SO_cap"
            Par(29).Valore = esercente._SO_cap
            Par(30).NomeCampo = "SO_prov"
            Par(30).Valore = esercente._SO_prov
            Par(31).NomeCampo = "SO_nazione"
            Par(31).Valore = esercente._SO_nazione
            Par(32).NomeCampo = "SO_numCivico"
            Par(32).Valore = esercente._SO_numCivico
            Par(33).NomeCampo = "RF_codice"
            Par(33).Valore = esercente._RF_codice
            Par(34).NomeCampo = "RF_cFiscale"
            Par(34).Valore = esercente._RF_cFiscale
            Par(35).NomeCampo = "RF_denominazione"
            Par(35).Valore = esercente._RF_denominazione
            Par(36).NomeCampo = "RF_cognome"
            Par(36).Valore = esercente._RF_cognome
            Par(37).NomeCampo = "RF_nome"
            Par(37).Valore = esercente._RF_nome
            Par(38).NomeCampo = "VarazioneFin"
            Par(38).Valore = ""
            Par(39).NomeCampo = "TipoDocumento"
            ' Any active type other than ordinary invoice and credit note, including the deferred
            ' credit note, is labelled "Fattura Differita".
            Dim str As String = "Fattura Differita"
            If _bnAttivo = [Global].Fattura_ElettronicaBN Then str = "Fattura"
            If _bnAttivo = [Global].Nota_Di_CreditoBN Then str = "Nota di Credito"
            Par(39).Valore = str

            Par(40).NomeCampo = "NumOrdAcq"
            ' Without purchase-order data the ORDINE, CUP and CIG fields print empty instead of
            ' failing on a missing item.
            If IsNothing(_datiOrdineAcquisto) Then
                Par(40).Valore = String.Empty
            Else
                Par(40).Valore = _datiOrdineAcquisto.Item("ORDINE")
            End If
            Par(41).NomeCampo = "CUP"
            If IsNothing(_datiOrdineAcquisto) Then
                Par(41).Valore = String.Empty
            Else
                Par(41).Valore = _datiOrdineAcquisto.Item("CUP")
            End If
            Par(42).NomeCampo = "CIG"
            If IsNothing(_datiOrdineAcquisto) Then
                Par(42).Valore = String.Empty
            Else
                Par(42).Valore = _datiOrdineAcquisto.Item("CIG")
            End If

            Par(43).NomeCampo = "CodiceDestinatario"
            Par(43).Valore = cliente.ADE_CodiceDestinatario
            Par(44).NomeCampo = "PECDestinatario"
            ' The recipient PEC field is taken from the client's fax property.
            Par(44).Valore = cliente.fax


            Dim dst As New DataSet("SETDATI2")
            ' Adding a DataTable that already belongs to another DataSet throws ArgumentException,
            ' so these tables must not be attached to a data set elsewhere.
            dst.Tables.Add(DettaglioLinee)
            dst.Tables.Add(Me._DatiRiepilogoDoc)
            Dim Report_FNAME As String = String.Empty
            ' The template is loaded from the Reports\Templates folder under AppParameters.Path.
            Report_FNAME = AppParameters.Path & "\Reports\Templates\FATTURE_EMESSE Templates\FATTURE_EMESSE.rpt"

            ' Builds "<client name>_<number>_<date>.pdf" with invalid file-name characters
            ' replaced. The mail handler relies on this field to find the attachment.
            _NomeFilePDF = ReplaceCaratteriNonValidi(Par(0).Valore) & "_" & numDoc & "_" & ReplaceCaratteriNonValidi(Me._DatiGeneraliDoc.DataStr) & ".pdf"
            Using ReportViewer As New NuovaReportViewer
                ' An empty output path means view only; otherwise the report is exported to the
                ' chosen folder.
                ReportViewer.VisualizzaReport(Report_FNAME, Par, dst, IIf(Pdf = False, "", FE_pathDocumento.Text & "\" & _NomeFilePDF))
                ' ShowDialog blocks until the user closes the viewer, and Using then disposes it.
                ReportViewer.ShowDialog(Me)
            End Using

            esito = True
            Return esito

        Catch ex As Exception
            GestioneErrori.TraceErr(ex)
            Throw ex
        End Try
    End Function


End Class
