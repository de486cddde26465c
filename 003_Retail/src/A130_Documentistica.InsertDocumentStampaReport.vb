' Supports issuing documents from the A130_Documentistica form. It checks through a stored
' procedure whether a registering invoice may be issued for the active account, inserts document
' headers inside a transaction supplied by the caller, and prints or previews the report for the
' current document type. On insert, InsertDocument first obtains a progressive id from
' GetProgIdForCode, which also keeps it in _iCount. It then runs the insert procedure and, when
' rows are affected, calls IncrementaContatoreDocumenti on the same command and stores the
' returned code in _codDocumento for later steps such as InsertCodImpegnoIxnedor. Failures come
' back through the ByRef errCode: -1 for failed database steps, -2 when a report builder returns
' False. It is left untouched on success, so the caller can decide whether to commit. All steps
' read shared form state such as _documentType, _DatiGeneraliDoc, _clienteCorrente and _Esercente,
' which must be filled first.
Imports System.windows.Forms
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms.DataGridView
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Globalization.NumberFormatInfo

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    ' variabile per la gestione della generazione del documento ad uso speciale IXNEDOR

#Region " --- Funzioni/sub prive di interfaccia --- "
    '******************************************************************************
    ' Controllo se c'è già stata un'emissione di fattura registrativa
    ' ricerchiamo per idConto e queryCode==0 (gestito solo attraverso il gestionale in memoria Retail)
    '******************************************************************************
    Private Function EmissioneFatturaRegPossibile() As Boolean
        ' The default is False, so a thrown exception or a DBNull output both read as "emission
        ' not possible".
        EmissioneFatturaRegPossibile = False

        Dim dbConn As New SqlConnection
        Dim cmd As SqlCommand = Nothing

        Try
            Dim [oR] As SqlParameter

            If IsNothing(dbConn) Then
                dbConn = New SqlConnection
            End If

            ' The function opens its own connection rather than the form's _conn, so the check
            ' runs outside any document transaction.
            dbConn.ConnectionString = GestioneDB.CNS
            dbConn.Open()

            cmd = dbConn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_CHECK_EMISSIONE_FATTURA_POSSIBILE"
                .CommandType = CommandType.StoredProcedure
            End With


            AddParameter(cmd, "@idConto", ParameterDirection.Input, _contoAttivo, SqlDbType.BigInt, 0)

            ' @codOperatore is filled from _VG_DOCUMENTI_GRUPPO_ESCLUSO, not from
            ' Operatore._codice as the insert procedures do.
            AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            ' The output bit is read only after ExecuteNonQuery returns; the held [oR] reference
            ' gives access to its value.
            [oR] = AddParameter(cmd, "@result", ParameterDirection.Output, 0, SqlDbType.Bit, 0)
            cmd.ExecuteNonQuery()

            If Not IsDBNull([oR].Value) Then
                ' Boolean.Parse takes a string, so the Bit value goes through late-bound
                ' conversion to "True" or "False" before parsing.
                EmissioneFatturaRegPossibile = Boolean.Parse([oR].Value)
            End If


        Catch ex As Exception
            ' The error is shown to the user and the function returns False.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            ' KillConn sits in Finally, so the connection is released on success and on error
            ' alike.
            KillConn(dbConn)
        End Try

    End Function

    '*******************************************************************************************
    'Si genera un DDT e successivamente la Fattura 
    Private Sub GeneraDdt(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Integer)
        ' Switches _documentType to DDT so that GetAnaDocumentoNew and InsertDocument take their
        ' DDT branches, then sets it to CorrispettivoNonRiscosso so that StampaReport later prints
        ' through that case. InsertDocument catches its own exceptions, so the switch afterwards
        ' still runs after a failed insert, and the caller must check errCode.
        Try
            _documentType = _Enumerazioni.ValueDocumentType.DDT
            Me.GetAnaDocumentoNew(errCode)
            Me.InsertDocument(pCmd, trans, errCode)

            _documentType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot)
            ' A value of -1 tells the caller not to commit the transaction.
            errCode = -1
        End Try
    End Sub


    ''' <summary>
    ''' Inserts the document header through the procedure returned by OttieniProcedura, using the
    ''' caller's command and transaction. This way the progressive id, the counter increment and the
    ''' insert can be rolled back together. The generated code ends up in _codDocumento.
    ''' </summary>
    Private Sub InsertDocument(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Integer)
        Try


            ' A receipt reference is computed only for DDT documents; for other types it is not
            ' sent.
            If _documentType = _Enumerazioni.ValueDocumentType.DDT Then

                ' Not applies to the whole comparison, so this reads "_contoAttivo <> 0 and the
                ' unpaid option is checked", meaning the DDT goes with a receipt on an open
                ' account.
                If Not _contoAttivo = 0 And _rbNonRiscosso.Checked = True Then

                    ' Runs on pCmd and trans, so the receipt number is taken inside the same
                    ' transaction as the insert.
                    _prossimoNumeroScontrino = NextNumeroScontrino(_contoAttivo, Operatore._codice, AppParameters.Postazione, pCmd, trans)

                Else
                    ' questa condizione serve per quando il ddt viene emesso in modo separato

                    _prossimoNumeroScontrino = ""
                End If
            End If

            ' pCmd is reused across steps, so the old parameters must be cleared or they would be
            ' sent to this procedure.
            With pCmd
                .Parameters.Clear()
                ' The transaction is reassigned on each reuse, because SqlClient rejects a command
                ' on a connection with a pending transaction unless the two are bound.
                .Transaction = trans
                .CommandText = OttieniProcedura(ModalityDocumentistica.InsertDocument)
                .CommandType = CommandType.StoredProcedure
            End With


            AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)


            ' GetProgIdForCode runs its own command on _conn, so trans must belong to _conn. It
            ' also sets _iCount, which IncrementaContatoreDocumenti sends later, so this call must
            ' come before the increment.
            AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans), SqlDbType.Int, 0)
            AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)


            ' gestione esclusiva per IXNEDOR
            If _PLAYAdocType = 1 Then
                ' When _PLAYAdocType is 1, the commitment code is sent instead of @codVettore; the
                ' two parameters are never sent together.
                AddParameter(pCmd, "@idImpegnoIXNEDOR", ParameterDirection.Input, _PLAYAcodImpegno, SqlDbType.NChar, 16)
            Else
                AddParameter(pCmd, "@codVettore", ParameterDirection.Input, _txtCodVettore.Text, SqlDbType.NChar, 16)
            End If
            ' ------------------------

            ' gestione ADE
            AddParameter(pCmd, "@iban", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 50)

            ' Integer.Parse throws on an empty or non-numeric number, for example "12A". The catch
            ' then sets errCode to -1 before anything runs.
            AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_DatiGeneraliDoc.Numero), SqlDbType.Int, 0)
            AddParameter(pCmd, "@data", ParameterDirection.Input, _DatiGeneraliDoc.Data, SqlDbType.DateTime, 0)
            AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)

            ' A new document is always inserted as not deleted.
            AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

            If _documentType = _Enumerazioni.ValueDocumentType.DDT Then
                ' This is the empty string when the DDT is issued on its own, without a receipt.
                AddParameter(pCmd, "@riferimentoscontrino", ParameterDirection.Input, _prossimoNumeroScontrino, SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@note", ParameterDirection.Input, _txt_note.Text, SqlDbType.VarChar, 255)
            End If

            AddParameter(pCmd, "@sezionale", ParameterDirection.Input, _Esercente._FE_sezionale, SqlDbType.NVarChar, 100)
            AddParameter(pCmd, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)
            ' The same _FE_TipoSezionale flag decides, in StampaReportDocumentoSmall, whether the
            ' sezionale goes before or after the number.
            AddParameter(pCmd, "@TipoSezionale", ParameterDirection.Input, _Esercente._FE_TipoSezionale, SqlDbType.Bit, 1)

            ' An output parameter of 16 NChar characters receives the code of the inserted
            ' document.
            Dim oResult As SqlParameter = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

            ' Only a positive row count advances the counter and takes the returned code. With
            ' zero rows a message is shown and errCode is set to -1, so the caller does not commit.
            If pCmd.ExecuteNonQuery > 0 Then
                IncrementaContatoreDocumenti(pCmd)
                ' IncrementaContatoreDocumenti has already cleared pCmd.Parameters, but oResult
                ' still holds the parameter object, so its output value can still be read here.
                _codDocumento = oResult.Value
            Else
                Msg.Err(_DG("88880503"))
                errCode = -1
            End If
            '*********************************************************************



        Catch ex As Exception
            ' Exceptions from the insert, and those rethrown by GetProgIdForCode or
            ' IncrementaContatoreDocumenti, end here as -1.
            errCode = -1
            GestioneErrori.TraceErr(ex, _VG_errRoot)
        End Try
    End Sub

    Private Sub InsertDocument(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Integer, ByVal tipo As Byte)
        Try

            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = OttieniProcedura(ModalityDocumentistica.InsertDocument)
                .CommandType = CommandType.StoredProcedure
            End With

            ' A Byte always fits TinyInt, whose range is 0 to 255.
            AddParameter(pCmd, "@TIPO", ParameterDirection.Input, tipo, SqlDbType.TinyInt, 0)
            AddParameter(pCmd, "@EAN", ParameterDirection.Input, String.Empty, SqlDbType.NVarChar, 100)

            AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            ' As in the other overload, this sets _iCount before the counter increment further
            ' down.
            AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans), SqlDbType.Int, 0)
            AddParameter(pCmd, "@codVettore", ParameterDirection.Input, _txtCodVettore.Text, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@PREFISSO", ParameterDirection.Input, String.Empty, SqlDbType.NVarChar, 20)
            ' A non-numeric number throws here and is turned into errCode -1.
            AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_DatiGeneraliDoc.Numero), SqlDbType.Int, 0)
            AddParameter(pCmd, "@SUFFISSO", ParameterDirection.Input, String.Empty, SqlDbType.NVarChar, 20)
            AddParameter(pCmd, "@data", ParameterDirection.Input, _DatiGeneraliDoc.Data, SqlDbType.DateTime, 0)
            ' Notes are sent here as NVarChar of 400, while the other overload sends VarChar of
            ' 255 and only for DDT.
            AddParameter(pCmd, "@note", ParameterDirection.Input, _txt_note.Text, SqlDbType.NVarChar, 400)

            ' _codOrdine links the new document to its source order.
            AddParameter(pCmd, "@CODORDINE_RIF", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@DEPOSITO_PARTENZA", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@DEPOSITO_ARRIVO", ParameterDirection.Input, String.Empty, SqlDbType.NChar, 16)

            AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)

            AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

            Dim oResult As SqlParameter = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

            ' The same row-count rule applies: the counter advances only when the insert affected
            ' rows.
            If pCmd.ExecuteNonQuery > 0 Then
                IncrementaContatoreDocumenti(pCmd)
                _codDocumento = oResult.Value
            Else
                Msg.Err(_DG("88880503"))
                errCode = -1
            End If

        Catch ex As Exception
            errCode = -1
            GestioneErrori.TraceErr(ex, _VG_errRoot)
        End Try
    End Sub

    ''' <summary>
    ''' Links _PLAYAcodImpegno to the document just inserted. It must run after InsertDocument has
    ''' set _codDocumento and inside the same transaction, so that a failure here can roll back the
    ''' insert as well.
    ''' </summary>
    Private Sub InsertCodImpegnoIxnedor(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DOCUMENTI_VENDITA_INSERT_CODIMPEGNO_IXNEDOR_FROM_CONTO"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codImpegnoIXNEDOR", ParameterDirection.Input, _PLAYAcodImpegno, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codDocumento", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)

            ' The output bit @esito reports whether the link was written.
            Dim oResult As SqlParameter = AddParameter(pCmd, "@esito", ParameterDirection.Output, False, SqlDbType.Bit, 0)

            pCmd.ExecuteNonQuery()

            ' A false outcome is turned into errCode -1 so that the caller rolls back.
            If Not oResult.Value Then
                errCode = -1
            End If


        Catch ex As Exception
            errCode = -1
            GestioneErrori.TraceErr(ex, _VG_errRoot)
        End Try
    End Sub

    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        ' The command is created on pConn, so trans must have been started on that same
        ' connection.
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim oP As New SqlParameter

        Try

            With cmd
                .Transaction = trans
                .CommandText = OttieniProcedura(ModalityDocumentistica.SelectProgId)
                .CommandType = CommandType.StoredProcedure
            End With

            oP = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot)
            ' The exception is rethrown after tracing, so InsertDocument's catch sets errCode to
            ' -1.
            Throw ex
        End Try

        ' This runs outside the Try, so a DBNull output makes CInt throw straight to the caller
        ' without being traced here.
        _iCount = CInt(oP.Value)

        Return oP.Value.ToString
    End Function
    '-------------------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------------------
    ' SP_DOCUMENTI_VENDITA_INCREMENTA_CONTATORE_DOCUMENTI
    Private Sub IncrementaContatoreDocumenti(ByVal pCmd As SqlCommand)
        ' Keeps the Transaction and the StoredProcedure CommandType that InsertDocument set on
        ' pCmd; only the text and the parameters change. It sends _iCount, so GetProgIdForCode
        ' must already have run for this document.
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = OttieniProcedura(ModalityDocumentistica.InsertContatore)

                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
            ' The exception is rethrown after the message so that InsertDocument's catch sets
            ' errCode to -1 and the caller does not commit.
            Throw ex

        End Try
    End Sub


    '-------------------------------------------------------------------------------------------
    ' Funzione che gestisce la stampa dei report
    '
    ' Nome_Modifica: Documento ADE Completamente diverso      
    '-------------------------------------------------------------------------------------------
    Private Sub StampaReport(ByRef errCode As Integer)
        ' Chooses the report from _documentType. errCode becomes -2 when a builder returns False
        ' and -1 if any case throws; cases that delegate to ADE_Gestione_FT_Ordinaria leave it
        ' unchanged.
        Try

            Select Case _documentType
                Case _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso
                    ' This is the case reached after GeneraDdt, which leaves _documentType set to
                    ' CorrispettivoNonRiscosso; the last argument is always False here.
                    If Not GeneraReportDDT(_Esercente, _clienteCorrente, _DatiLineeDoc, False) Then
                        errCode = -2
                    End If

                Case _Enumerazioni.ValueDocumentType.DDT

                    ' per i DDT emessi contestualmente allo Scontrino verrà visualizzata non il DDT autn
                    ' ma una fattura di cortesia
                    DdtMascheratoDaFtDiCortesia()


                    Select Case _VG_Documenti_SMALL_Type ' è sempre Type=2 per F.I.
                        ' With type 2 the small document is filled; any other value prints the
                        ' full DDT report and passes on _visualizzaReportDaRemoto.
                        Case 2
                            ' SMALL: Doc. entro 3 righe (no ADE) che può essere anche fatto sulla stampanti fiscali in 'no fiscale' (no ADE)
                            If Not StampaReportDocumentoSmall() Then
                                errCode = -2
                            End If
                        Case Else

                            ' Normale

                            If Not GeneraReportDDT(_Esercente, _clienteCorrente, _DatiLineeDoc, _visualizzaReportDaRemoto) Then
                                errCode = -2
                            End If

                    End Select

                Case _Enumerazioni.ValueDocumentType.Fattura
                    ' When isForFE() is true, ADE_Gestione_FT_Ordinaria handles the invoice and no
                    ' result is checked, so errCode is not changed on that path.
                    If isForFE() Then
                        ADE_Gestione_FT_Ordinaria()
                    Else
                        If Not GeneraReportFT(_Esercente, _clienteCorrente, _DatiLineeDoc, "", False) Then
                            errCode = -2
                        End If
                    End If

                Case _Enumerazioni.ValueDocumentType.FatturaAcconto
                    If isForFE() Then
                        ADE_Gestione_FT_Ordinaria()
                    Else
                        If Not GeneraReportFT(_Esercente, _clienteCorrente, _DatiLineeDoc, "", False) Then
                            errCode = -2
                        End If
                    End If


                Case _Enumerazioni.ValueDocumentType.FatturaDoppia
                    If isForFE() Then
                        ADE_Gestione_FT_Ordinaria()
                    Else
                        ' The double invoice uses the A5 builder; otherwise this case matches
                        ' Fattura.
                        If Not GeneraReportFT_A5(_Esercente, _clienteCorrente, _DatiLineeDoc, "", False) Then
                            errCode = -2
                        End If
                    End If
                Case _Enumerazioni.ValueDocumentType.Ricevuta
                    If Not GeneraReportRICEVUTA(_Esercente, _clienteCorrente, _DatiLineeDoc, True) Then
                        errCode = -2
                    End If

                Case _Enumerazioni.ValueDocumentType.RicevutaDoppia
                    If Not GeneraReportRICEVUTA_A5(_Esercente, _clienteCorrente, _DatiLineeDoc, True) Then
                        errCode = -2
                    End If

                Case _Enumerazioni.ValueDocumentType.U88_PAT
                    ' These two report subs set errCode themselves.
                    StampaReportU88PATENTINO(errCode)
                Case _Enumerazioni.ValueDocumentType.VenditaCarteValori
                    StampaReportCartaValoriEmessa(errCode)

                Case _Enumerazioni.ValueDocumentType.FatturaImmediata

                    ' The Boolean result is not checked, so this case never sets -2. It always
                    ' fills _structFattImm, even when isForFE() then hands the invoice to
                    ' ADE_Gestione_FT_Ordinaria.
                    StampaReportDocumentoSmall()

                    If isForFE() Then
                        ADE_Gestione_FT_Ordinaria()

                    End If
                Case _Enumerazioni.ValueDocumentType.DocumentoInterno
                    If Not GeneraReportDOC_INTERNO(_Esercente, _clienteCorrente, _DatiLineeDoc, True) Then
                        errCode = -2
                    End If
                Case _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato
                    If Not StampaReportAttestatoVendita(_Esercente, _clienteCorrente, _DatiLineeDoc, True) Then
                        errCode = -2
                    End If
                Case _Enumerazioni.ValueDocumentType.AttestatoVendita

                    ' Without remote display the certificate is printed directly. With it, the
                    ' partial certificate is shown only if the user answers yes, and nothing
                    ' happens otherwise.
                    If Not _visualizzaReportDaRemoto Then
                        If Not StampaReportAttestatoVendita(_Esercente, _clienteCorrente, _DatiLineeDoc, _visualizzaReportDaRemoto) Then
                            errCode = -2
                        End If
                    Else
                        If (Msg.Question("Visualizzare l'attestato parziale?")) Then
                            If Not StampaReportAttestatoVendita(_Esercente, _clienteCorrente, _DatiLineeDoc, True) Then
                                errCode = -2
                            End If
                        End If
                    End If

            End Select


        Catch ex As Exception
            errCode = -1
        End Try

    End Sub

    '**********************************************
    ' Funzione che gestisce la stampa dell'U88
    ' area data dall'operatore che lo emette 
    '***********************************************
    Private Sub StampaReportCartaValoriEmessa(ByRef errCode As Integer)

        Dim chFmt As Short = 0

        Try

            ' ShowDialog is modal, so the sub returns only after the viewer is closed.
            _frmViewer = New ReportViewer(_Enumerazioni.Report.CARTAVALORIEMESSA)

            'riempiamo la struttura coi dati
            Dim dati As _Strutture.DatiReportCARTE_VALORI_EMESSE
            dati = New _Strutture.DatiReportCARTE_VALORI_EMESSE

            dati.numeroCartaValori = _DatiGeneraliDoc.Numero
            dati.dataCartaValori = _DatiGeneraliDoc.Data
            dati.acquirente = _clienteCorrente.denominazione
            ' The fiscal address takes two lines: the street, then "cap - comune (prov)", for
            ' example "12345 - Town (XX)".
            dati.domicilioFiscale = _clienteCorrente.via & vbCrLf & _clienteCorrente.cap & " - " & _clienteCorrente.nomecomune & " (" & _clienteCorrente.prov & ")"

            ' With an empty VAT number the tax code is used; with an empty tax code the VAT number
            ' is used; with both present they are joined as "piva - codfisc". If both are empty,
            ' the first branch yields an empty value.
            If _clienteCorrente.piva.Equals("") Then
                dati.codiceFiscaleOIva = _clienteCorrente.codfisc
            ElseIf _clienteCorrente.codfisc.Equals("") Then
                dati.codiceFiscaleOIva = _clienteCorrente.piva
            ElseIf Not _clienteCorrente.codfisc.Equals("") Then
                dati.codiceFiscaleOIva = _clienteCorrente.piva & " - " & _clienteCorrente.codfisc
            End If

            dati.contoAttivo = _contoAttivo
            dati.codicePostazione = AppParameters.Postazione
            dati.codiceOperatore = Operatore._codice

            ' The owner fields come from the application parameters, not from the customer.
            dati.proprietarioCognome = AppParameters.Cognome_u88datafax
            dati.proprietarioNome = AppParameters.nome_u88datafax
            dati.proprietarioComune = AppParameters.Comune
            dati.proprietarioNriv = AppParameters.Nrivendita

            _frmViewer.DatiCARTAVALORIEmessa = dati
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            ' Any failure, including a missing customer field, becomes -2 with a shown message.
            errCode = -2
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try
    End Sub

    Private Sub StampaReportU88PATENTINO(ByRef errCode As Integer)

        Dim chFmt As Short = 0

        Try

            ' Fills the U88 data structure and shows it modally in the viewer, as the stamps
            ' report does.
            _frmViewer = New ReportViewer(_Enumerazioni.Report.U88PATENTINO)

            'riempiamo la struttura coi dati
            Dim dati As _Strutture.DatiReportU88_PATENTINO
            dati = New _Strutture.DatiReportU88_PATENTINO

            dati.numeroU88 = _DatiGeneraliDoc.Numero
            dati.dataU88 = _DatiGeneraliDoc.Data

            ' The totals are left as empty strings; only the aggi field is computed.
            dati.totaleQuantita = ""
            dati.totaleImportoLordo = ""
            ' The two variations are combined before ToString, which formats with the current
            ' culture.
            dati.aggi = (_variazionePrec + _variazione).ToString
            dati.importoNetto = ""
            dati.importoComplessivo = ""
            dati.daziDoganali = ""
            dati.cliente = _clienteCorrente.denominazione
            dati.cognome = _clienteCorrente.cognome
            dati.comune = _clienteCorrente.nomecomune
            dati.via = _clienteCorrente.via
            dati.nrivendita = AppParameters.Nrivendita
            dati.comuneRivendita = AppParameters.Comune
            dati.viarivendita = AppParameters.ProprietarioIndirizzo


            dati.contoAttivo = _contoAttivo
            dati.codicePostazione = AppParameters.Postazione
            dati.codiceOperatore = Operatore._codice

            _frmViewer.DatiU88PATENTINO = dati
            _frmViewer.ShowDialog(Me)

        Catch ex As Exception
            errCode = -2
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shared _structFattImm structure with supplier, customer, totals and a VAT summary
    ''' block for the small document. It returns True on success and False after showing the error.
    ''' </summary>
    Private Function StampaReportDocumentoSmall() As Boolean
        Try

            ' The current ADE number places the sezionale before the number when _FE_TipoSezionale
            ' is true and after it when false. For example, number "15" and sezionale "/A" give
            ' "/A15" or "15/A".
            If (Not isForFE()) OrElse _VG_Documenti_SMALL_Type = 2 Then
                _VG_ADE_NumDocAttuale = IIf(_Esercente._FE_TipoSezionale, _Esercente._FE_sezionale & _DatiGeneraliDoc.Numero, _DatiGeneraliDoc.Numero & _Esercente._FE_sezionale)
            End If


            ' riempio ora tutti i totali delle aliquote
            Dim aliquote As String = GestioneStringhe.UniformaStringa("", 24, True) & vbCrLf

            ' Each summary row adds three lines (rate, taxable amount, tax), each passed through
            ' UniformaStringa with width 24 and framed by one blank line at the top and one at the
            ' bottom. Two VAT rates therefore give 1 + 6 + 1 = 8 lines.
            For Each rw As DataRow In _DatiRiepilogoDoc.Rows
                ' _DatiRiepilogoDoc must have the ALIQUOTAIVA, IMPONIBILEIMPORTO and IMPOSTA
                ' columns, otherwise the exception makes the function return False.
                aliquote = aliquote & GestioneStringhe.UniformaStringa("Aliquota:    " & GestioneStringhe.SPCV(rw.Item("ALIQUOTAIVA")) & "%", 24, True) & vbCrLf
                aliquote = aliquote & GestioneStringhe.UniformaStringa(" Imponibile: " & GestioneStringhe.SPCV(rw.Item("IMPONIBILEIMPORTO")), 24, True) & vbCrLf
                aliquote = aliquote & GestioneStringhe.UniformaStringa(" Imposta:    " & GestioneStringhe.SPCV(rw.Item("IMPOSTA")), 24, True) & vbCrLf

            Next

            aliquote = aliquote & GestioneStringhe.UniformaStringa("", 24, True) & vbCrLf

            ' Ragione sociale del fornitore
            If Not _Esercente._DA_denominazione.Trim = String.Empty Then
                ' The company name is used when it is present; otherwise the line becomes "cognome
                ' - nome".
                _structFattImm.AziendaR1 = _Esercente._DA_denominazione.Trim
            Else
                _structFattImm.AziendaR1 = _Esercente._DA_cognome.Trim & " - " & _Esercente._DA_nome.Trim
            End If

            _structFattImm.AziendaR2 = _Esercente._DA_indirizzo & " n. " & _Esercente._DA_numCivico
            _structFattImm.AziendaR3 = _Esercente._DA_cap & " " & _Esercente._DA_comune & "(" & _Esercente._DA_prov & ")"


            ' informazioni circa il destinatario
            _structFattImm.IntestatarioR1 = _clienteCorrente.denominazione
            _structFattImm.IntestatarioR2 = _clienteCorrente.via
            _structFattImm.IntestatarioR3 = _clienteCorrente.cap & " - " & _clienteCorrente.nomecomune & " (" & _clienteCorrente.prov & ")"

            ' The recipient lines are copies of the holder lines, so both blocks always show the
            ' same customer.
            _structFattImm.DestinatarioR1 = _structFattImm.IntestatarioR1
            _structFattImm.DestinatarioR2 = _structFattImm.IntestatarioR2
            _structFattImm.DestinatarioR3 = _structFattImm.IntestatarioR3
            ' ---------------------------------------------------------------------------------

            'informazioni circa il cliente
            _structFattImm.PartitaIva = _clienteCorrente.piva
            _structFattImm.NumeroDocumento = _DatiGeneraliDoc.Numero
            ' The date is turned into text with the current culture's default format.
            _structFattImm.DataDocumento = _DatiGeneraliDoc.Data.ToString
            _structFattImm.CodiceFiscale = _clienteCorrente.codfisc
            _structFattImm.TotaleDaPagare = _DatiGeneraliDoc.ImportoTotaleDocumento
            _structFattImm.Aliquote = aliquote

            ' True is returned only after every field has been assigned.
            Return True


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
            Return False
        End Try
    End Function

#End Region

End Class
