' Turns the customer selection of a deferred-billing form into either an invoice or a summary
' attestation of sale, and records it. GeneraFattura and GeneraAttestato each check the number
' through regDocPossibile, compute the figures, produce the report, ask for confirmation when
' _generaInSequenza is 1 or less, and write the records inside one SqlTransaction on the shared
' _conn. Steps report through a ByRef integer where 0 means go on, and the two generators turn a
' cancel or failure into -100. InsertFattura stores the new document code in _codDocumento, which
' InsertDdtInFattura and the electronic-invoice log read afterwards, so those calls must follow
' it. GetAnaFatturaNew and GetAnaAttestatiEmessiNew fill the form with the next number from the
' database counters.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form
#Region "Variabili di classe"
    'variabili Fatturazione Elettronica
#End Region
#Region "Generazione Fattura"
    ''' <summary>
    ''' Invoice flow: checks customer data, computes totals and lines, prints, confirms, then
    ''' inserts the invoice, links the DDTs and registers payments in one transaction. result is 0
    ''' only if everything commits. A cancel or caught failure gives -100 and an empty body gives
    ''' -101. After the totals or body step, the other error branches exit with result left at the
    ''' value the callee set.
    ''' </summary>
    Private Sub GeneraFattura(ByRef result As Integer)
        Dim Trans As SqlTransaction
        Dim cmd As SqlCommand
        ' Starts at 0, so the Catch below deletes the XML file only when confermaLogFile returned
        ' 1 in this run, which is the only case where generaFileXml may have written it.
        Dim cBoolEsito As Integer
        Try
            'controllo presenza dati x Fatturazione Elettronica
            If ADE_CheckCessionario() = False Then
                ' With _generaInSequenza above 1 no dialog is offered: the customer is skipped
                ' with an info message and -100.
                If _generaInSequenza > 1 Then
                    result = -100
                    Msg.Info("Dati del Cliente mancanti per l'eventuale fatturazione Elettronica.")
                    Exit Sub
                End If
                If Msg.Question("Dati mancanti per l'eventuale fatturazione Elettronica," & vbNewLine &
                                "Si Desidera aggiornare ora l'anagrafica del Cliente?") Then
                    ' The check is repeated after the registry window closes, because the user may
                    ' close it without filling the missing data.
                    OpenAnaCliente()
                    If ADE_CheckCessionario() = False Then
                        result = -100
                        Exit Sub
                    End If
                Else
                    result = -100
                    Exit Sub
                End If
            End If
            ' Both totals variants share one result convention: 0 goes on, and -2 flags split
            ' payment combined with reverse charge.
            If isEsteraSocieta() = True Then
                CalcoloDatiRiepilogoDocESTERA(result)
            Else
                CalcoloDatiRiepilogoDoc(result)
            End If
            Select Case result
                Case 0
                Case -2
                    Msg.Info("La Scissione dei pagamenti nell'Esigibilità IVA non è compatibile con la natura Reverse Charge, modificare i dati.")
                    Exit Sub
                Case Else
                    Msg.Err("Errore nel calcolo dei totali.")
                    Exit Sub
            End Select
            ' -2 from the body step means there is nothing to bill. It becomes -101, distinct from
            ' the -100 used for cancels and failures, and the explanation is shown only outside
            ' sequence mode.
            GetDatiDettaglioLineeDoc(result)
            Select Case result
                Case 0
                Case -2
                    If _generaInSequenza <= 1 Then
                        Msg.Info("Controllare se c'è almeno un D.d.t. non escluso o se tutti i prodotti fanno parte del gruppo escluso.")
                    End If
                    result = -101
                    Exit Sub
                Case Else
                    Msg.Err("Errore nel recupero del corpo del documento.")
                    Exit Sub
            End Select
            ' Number and date are put into _DatiGeneraliDoc before the purchase-order step and the
            ' report so both use them. They are set again after the number check.
            _DatiGeneraliDoc.Numero = _txtNumeroDoc.Text.Trim
            _DatiGeneraliDoc.Data = Date.Parse(_dtp_DataFatturaDifferita.Value)
            'iniziamo quella parte che riguarda gli ordini a fornitore
            If GestioneOrdiniAcquisto() = False Then
                result = -100
                Exit Sub
            End If


            ' The report and any electronic-invoice files are produced before confirmation and
            ' before any database write, so every path that does not record the invoice must
            ' delete them.
            ' Cleared so the deletes below only touch a file saved by this run. File.Exists
            ' returns False for an empty path.
            _reportPathSave = ""
            ' -1 and -2 are thrown to the outer Catch, which sets -100 and shows the trace. Any
            ' other value continues to confirmation and, through the check inside the transaction,
            ' stops the invoice unless it is 0.
            StampaReport(result)
            Select Case result
                Case -1 ' Errore Fatturazione Elettronica.
                    Throw New Exception("Errore Generazione Fattura Elettronica")
                Case -2
                    Throw New Exception("Errore Produzione Report")
                Case Else
                    ' AndAlso short-circuits, so in sequence mode no question is asked and the
                    ' code goes straight to the number check.
                    If _generaInSequenza <= 1 AndAlso Msg.Question(Localizzazione._DG("00270512")) = False Then
                        'l'utente ha scelto di non creare il documento quindi cancello e continuo..
                        If IO.File.Exists(_reportPathSave) Then
                            IO.File.Delete(_reportPathSave)
                        End If
                        ' The XML is written only after the log is confirmed inside the
                        ' transaction, so only the PDF can exist here. The paths dictionary is
                        ' cleared so a later run does not reuse it.
                        If IsNothing(_ADE_percorsiFile) = False Then
                            If File.Exists(_ADE_percorsiFile.Item("Pdf")) Then
                                File.Delete(_ADE_percorsiFile.Item("Pdf"))
                            End If
                            _ADE_percorsiFile = Nothing
                        End If
                        result = -100
                        Exit Sub
                    Else
                        ' Type 7 is the invoice code passed to the stored procedure.
                        ' regDocPossibile also returns False when it fails, for example on a
                        ' non-numeric number, so that case also ends here with the "already
                        ' present" message.
                        Dim getNew As Boolean = regDocPossibile(7)
                        If getNew = True Then
                            _DatiGeneraliDoc.Numero = _txtNumeroDoc.Text ' parametro numeroDoc.
                            _DatiGeneraliDoc.Data = Date.Parse(_dtp_DataFatturaDifferita.Value)
                        Else
                            Msg.Info("Numero Fattura già Presente.")
                            result = -100
                            Exit Sub
                        End If
                    End If
                    cmd = Nothing
                    Trans = Nothing
                    Try
                        ' _conn is reused across calls. GestioneDB.KillConn in the Finally block runs on
                        ' every exit.
                        If IsNothing(_conn) Then _conn = New SqlConnection
                        _conn.ConnectionString = GestioneDB.CNS
                        _conn.Open()

                        ' One command and one ReadCommitted transaction serve all inserts, so a
                        ' failure in any step rolls back the invoice, the DDT links and the
                        ' payments together. CommandTimeout 0 removes the SqlCommand time limit.
                        Trans = _conn.BeginTransaction(IsolationLevel.ReadCommitted)
                        cmd = _conn.CreateCommand
                        cmd.CommandTimeout = 0

                        'Inserisce in FattureEmesse
                        InsertFattura(cmd, Trans, result)
                        ' InsertFattura sets result only on failure, so this check also stops
                        ' the invoice if StampaReport left a value other than 0.
                        If result <> 0 Then
                            Throw New Exception(Localizzazione._DG("88880505"))
                        End If

                        'Inserisce in DDTEmessi cod Fattura
                        InsertDdtInFattura(cmd, Trans, result)
                        ' InsertDdtInFattura uses the _codDocumento that InsertFattura has just
                        ' set. Swapping these two calls would link the DDTs to a stale or empty
                        ' code.
                        If result <> 0 Then
                            Throw New Exception(Localizzazione._DG("88880505"))
                        End If

                        'Inserisce in PagamentiEsercente. x scadenzario
                        ' Registered before the electronic-invoice log, which commits on its own.
                        gestionePagamentiDocumenti(cmd, Trans, result)
                        If result <> 0 Then
                            Throw New Exception(Localizzazione._DG("88880505"))
                        End If

                        'se tutto ok allora registro eventuali file fatturazione elettronica
                        If isForFE() = True Then
                            cBoolEsito = 0

                            ' cBoolEsito is passed by reference and mapped below. Each negative
                            ' value is turned into an exception, so the invoice transaction rolls
                            ' back with the message shown to the user.
                            eDocumento.confermaLogFile(_codDocumento, _ADE_idDBInfoFile, cBoolEsito, sendBccToCliente) 'gestisce commit al suo interno
                            Select Case cBoolEsito
                                Case -1
                                    Throw New Exception("Codice Documento Vuoto, Errore nell'inserimento delle Info Fattura Elettronica, Contattare l'assistenza, quanto prima per effettuare l'inserimento manuale.")
                                Case -2
                                    Throw New Exception("Riga file nel database non univoca o mancante, Errore nell'inserimento delle Info Fattura Elettronica, Contattare l'assistenza, quanto prima per effettuare l'inserimento manuale.")
                                Case -3
                                    Throw New Exception("Errore procedura Database, Contattare l'assistenza.")
                                Case -4
                                    Throw New Exception("Numero Documento già esistente nella tabella ADE_STORICO, uscire e rientrare dalla maschera documenti.")
                                Case 1
                                    ' 1 is the success outcome. The physical XML file is produced
                                    ' only when that setting is on, and a failure to write it
                                    ' throws, which rolls back the invoice and deletes the XML
                                    ' because cBoolEsito is already 1.
                                    If Libreria_Impostazioni._VG_ADE_generaFisicamenteFileXML = True Then
                                        If eDocumento.generaFileXml(_ADE_docXml, _ADE_percorsiFile.Item("Xml")) = False Then
                                            Throw New Exception("Errore generazione file Xml Documento Elettronico, Contattare Assistenza")
                                        End If
                                    End If
                                    If _generaInSequenza <= 1 Then Msg.Info("Fattura Elettronica generata correttamente," & vbNewLine & "il file XML sarà inviato come pianificato.")
                                Case Else
                                    'non dovrò mai entrarci..
                            End Select
                        End If


                        ' Reached only when InsertFattura, InsertDdtInFattura and
                        ' gestionePagamentiDocumenti all left result at 0 and no step threw.
                        Trans.Commit()

                    Catch ex As Exception
                        ' Clears the in-memory XML and rolls back whatever the transaction holds.
                        ' It then removes the report and the PDF, and the XML only if this run's
                        ' log step succeeded.
                        result = -100
                        _ADE_docXml = ""
                        If IsNothing(Trans) = False Then
                            Trans.Rollback() : Trans = Nothing
                        End If
                        If IO.File.Exists(_reportPathSave) Then
                            IO.File.Delete(_reportPathSave)
                        End If
                        If IsNothing(_ADE_percorsiFile) = False Then
                            If File.Exists(_ADE_percorsiFile.Item("Pdf")) Then
                                File.Delete(_ADE_percorsiFile.Item("Pdf"))
                            End If
                            If cBoolEsito = 1 AndAlso File.Exists(_ADE_percorsiFile.Item("Xml")) Then
                                File.Delete(_ADE_percorsiFile.Item("Xml"))
                            End If
                            _ADE_percorsiFile = Nothing
                        End If
                        Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
                    Finally
                        ' Runs on every exit from the inner Try, including the early Exit Sub
                        ' paths, so the shared connection is closed after each invoice.
                        GestioneDB.KillConn(_conn)
                    End Try
            End Select
        Catch ex As Exception
            ' Catches exceptions thrown before the transaction, including the StampaReport error
            ' codes. No file cleanup happens on this path.
            result = -100
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Attestation flow. Unlike GeneraFattura, it opens the transaction first, so the number check,
    ''' CalcoloDatiRiepilogoATT (which receives cmd and Trans) and the report all run while the
    ''' transaction is open. Each failure rolls back and leaves result at -100.
    ''' </summary>
    Private Sub GeneraAttestato(ByRef result As Integer)

        Dim Trans As SqlTransaction
        Dim cmd As SqlCommand = Nothing
        Trans = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            Trans = _conn.BeginTransaction(IsolationLevel.ReadCommitted)
            cmd = _conn.CreateCommand
            cmd.CommandTimeout = 0

            ' Type 8 is the attestation code for the same stored procedure. A False result,
            ' including one caused by a non-numeric number, rolls back the still-empty transaction
            ' and stops.
            Dim getNew As Boolean = regDocPossibile(8)
            If getNew = True Then
                _DatiGeneraliDoc.Numero = _txtNumeroDoc.Text ' parametro numeroDoc.
                _DatiGeneraliDoc.Data = Date.Parse(_dtp_DataFatturaDifferita.Value)
            Else
                Trans.Rollback()
                Msg.Info("Numero Attestato Riepilogativo già Presente.")
                result = -100
                Exit Sub
            End If
            CalcoloDatiRiepilogoATT(cmd, Trans, result)
            If result <> 0 Then
                Trans.Rollback()
                Msg.Err(Localizzazione._DG("88880575"))
                result = -100
                Exit Sub
            End If
            _reportPathSave = ""
            StampaReport(result)
            If result <> 0 Then
                Trans.Rollback()
                result = -100

                Exit Sub
            End If
            If _generaInSequenza <= 1 Then
                ' Outside sequence mode, with _rbDettagliata checked the report is produced but
                ' nothing is recorded: OrElse skips the question and the branch rolls back. In
                ' sequence mode this block is skipped and the attestation is always recorded.
                If _rbDettagliata.Checked OrElse Msg.Question(Localizzazione._DG("00270514")) = False Then
                    result = -100
                    Trans.Rollback()
                    If IO.File.Exists(_reportPathSave) Then
                        IO.File.Delete(_reportPathSave)
                    End If
                    Exit Sub
                End If
            End If
            'inserisce in AttestatiVenditaEmessi
            InsertAttestatoEmesso(cmd, Trans, result) 'con periodo fatturazione in una campo. FisicoFatture
            ' From here the writes follow a fixed order: attestation record, DDT and voucher
            ' updates, billing period, payments. Any nonzero result rolls back every write and
            ' deletes this run's report.
            If result <> 0 Then
                result = -100
                Trans.Rollback()
                If IO.File.Exists(_reportPathSave) Then
                    IO.File.Delete(_reportPathSave)
                End If
                Msg.Err(Localizzazione._DG("88880505"))
                Exit Sub
            End If
            'aggiorna ddt e buoni
            UpdateAttestatiVendite(cmd, Trans, result)
            If result <> 0 Then
                result = -100
                Trans.Rollback()
                If IO.File.Exists(_reportPathSave) Then
                    IO.File.Delete(_reportPathSave)
                End If
                Msg.Err(Localizzazione._DG("88880505"))
                Exit Sub
            End If
            'va inserito in pagamenti
            'inserisce in PagamentiEsercente. x scadenzario 
            SalvataggioPeriodoFatturazione(cmd, Trans, result)
            ' This failure path and the payments one below exit without an error message. Only
            ' result -100 tells the caller.
            If result <> 0 Then
                result = -100
                Trans.Rollback()
                If IO.File.Exists(_reportPathSave) Then
                    IO.File.Delete(_reportPathSave)
                End If
                Exit Sub
            End If
            gestionePagamentiDocumenti(cmd, Trans, result)
            If result <> 0 Then
                result = -100
                Trans.Rollback()
                If IO.File.Exists(_reportPathSave) Then
                    IO.File.Delete(_reportPathSave)
                End If
                Exit Sub
            End If
            Trans.Commit()
        Catch ex As Exception
            ' Sets -100 and cleans up without showing the exception to the user, unlike
            ' GeneraFattura.
            result = -100
            If IsNothing(Trans) = False Then
                Trans.Rollback()
                Trans = Nothing
            End If
            If IO.File.Exists(_reportPathSave) Then
                IO.File.Delete(_reportPathSave)
            End If
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub
#End Region
#Region "Dichiarazione Componenti UI"

#End Region
#Region "Codice Generato"
    ''' <summary>
    ''' Copies the header checkbox state into the FATTAUTOMATICA cell of every row. The handler is
    ''' detached during the loop so that a change to the checkbox while cells are written cannot
    ''' re-run it. If the loop throws, the AddHandler is skipped and the handler stays detached.
    ''' </summary>
    Private Sub _chk_AllRows_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_AllRows.CheckedChanged
        Try
            RemoveHandler _chk_AllRows.CheckedChanged, AddressOf _chk_AllRows_CheckedChanged
            Dim rws As DataGridViewRow
            For Each rws In _dgv_Clienti.Rows
                _dgv_Clienti.Item("FATTAUTOMATICA", rws.Index).Value = _chk_AllRows.Checked
            Next
            AddHandler _chk_AllRows.CheckedChanged, AddressOf _chk_AllRows_CheckedChanged

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub
#End Region
#Region "Elementi Documento e Cliente"
    Private Function regDocPossibile(ByVal doc As Byte) As Boolean
        Dim conn As New SqlConnection
        Dim res As Boolean = False
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' Dim prm(5) gives six slots, 0 to 5, all filled below. Integer.Parse accepts
            ' surrounding spaces, so " 12" is sent as 12, but non-numeric text throws into the
            ' Catch.
            Dim prm(5) As SqlParameter
            prm(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            prm(1) = GestioneDB.GetPar__IN("@anno", Year(_dtp_DataFatturaDifferita.Value), SqlDbType.Int)
            prm(2) = GestioneDB.GetPar__IN("@numero", Integer.Parse(_txtNumeroDoc.Text), SqlDbType.Int)
            prm(3) = GestioneDB.GetPar__IN("@tipoDoc", doc, SqlDbType.TinyInt)
            prm(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            prm(5) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", prm, Nothing)

            res = prm(4).Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Reads the next invoice number from SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE and puts it in
    ''' _DatiGeneraliDoc, the text box and NumeroSenzaSezionale, together with the picker date.
    ''' errCode is set only on failure, to -1, and the traced error is not shown to the user.
    ''' </summary>
    Private Sub GetAnaFatturaNew(ByRef errCode As Short)
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            cmd = conn.CreateCommand
            Dim parNextId As SqlParameter = Nothing

            With cmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                parNextId = AddParameter(cmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int)
                ' When numbering follows the chosen year, the invoice-date year is sent. Otherwise
                ' 0 is sent.
                AddParameter(cmd, "@annoScelto", ParameterDirection.Input, IIf(Libreria_Impostazioni._VG_DOCUMENTI_Segue_numerazione_AnnoImpostato = True, Year(_dtp_DataFatturaDifferita.Value), 0), SqlDbType.Int)
                AddParameter(cmd, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
            _DatiGeneraliDoc.Numero = parNextId.Value
            _txtNumeroDoc.Text = _DatiGeneraliDoc.Numero
            _DatiGeneraliDoc.NumeroSenzaSezionale = _DatiGeneraliDoc.Numero
            _DatiGeneraliDoc.Data = _dtp_DataFatturaDifferita.Value
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
    Private Sub InsertFattura(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Integer)
        Dim aID As Integer
        Dim prmCode As SqlParameter
        Try
            ' Called with _conn, which is the connection pCmd was created on in GeneraFattura, so
            ' the id read shares the insert's transaction.
            aID = GetProgIdForCode(_conn, trans) 'prg progressivo
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
                AddParameter(pCmd, "@progid", ParameterDirection.Input, aID, SqlDbType.Int)
                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@iban", ParameterDirection.Input, _Esercente._DA_Iban.Trim, SqlDbType.VarChar, 50)
                AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_DatiGeneraliDoc.Numero), SqlDbType.Int)
                AddParameter(pCmd, "@data", ParameterDirection.Input, _DatiGeneraliDoc.Data, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit)
                AddParameter(pCmd, "@sezionale", ParameterDirection.Input, _Esercente._FE_sezionale, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@TipoSezionale", ParameterDirection.Input, _Esercente._FE_TipoSezionale, SqlDbType.Bit)

                prmCode = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                ' Zero affected rows is treated as failure. prmCode is read after
                ' IncrementaContatoreFatture clears the parameter collection, and it still holds
                ' its output value because the local reference keeps the same parameter object.
                If (.ExecuteNonQuery > 0) Then                    'incremento contatore
                    IncrementaContatoreFatture(pCmd, aID)
                    _codDocumento = prmCode.Value
                Else
                    Msg.Err(Localizzazione._DG("88880503"))
                    errCode = -1
                End If
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Reuses the caller's command, so it keeps the connection, transaction and StoredProcedure
    ''' command type set by InsertFattura. It traces and rethrows so InsertFattura reports the
    ''' failure.
    ''' </summary>
    Private Sub IncrementaContatoreFatture(ByVal pCmd As SqlCommand, ByVal icount As Integer)
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATOREFATTURE_EMESSE"
                AddParameter(pCmd, "@count", ParameterDirection.Input, icount, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Marks as invoiced, with _codDocumento, the customer's non-excluded DDTs between
    ''' _dtpDalladata and _dtpAlladata. Zero updated rows only shows a message, and errCode changes
    ''' only on an exception, so the invoice still commits in that case.
    ''' </summary>
    Private Sub InsertDdtInFattura(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                'se Fattura
                .CommandText = "SP_UPDATE_DDT_EMESSI_FROM_CODFATTURA"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@codazienda", ParameterDirection.Input, _wrapperAzienda, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@codOpertore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime)
                AddParameter(pCmd, "@escluso", ParameterDirection.Input, False, SqlDbType.Bit)
                AddParameter(pCmd, "@fatturato", ParameterDirection.Input, True, SqlDbType.Bit)
                AddParameter(pCmd, "@codFattura", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit)
                AddParameter(pCmd, "@codcliente", ParameterDirection.Input, _Cliente.codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)
                If .ExecuteNonQuery = 0 Then
                    Msg.Err(Localizzazione._DG("88880504") & " DDT_EMESSI")
                End If
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As Integer
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim prmProgId As New SqlParameter
        Try
            With cmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                prmProgId = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            Throw ex
        End Try
        Return prmProgId.Value
    End Function
#End Region
#Region "Elementi Attestati"
    ''' <summary>
    ''' Same pattern as GetAnaFatturaNew, using the attestation counter. It fills the number, the
    ''' text box and the date but not NumeroSenzaSezionale, and sets errCode to -1 only on failure.
    ''' </summary>
    Private Sub GetAnaAttestatiEmessiNew(ByRef errCode As Short)

        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            cmd = conn.CreateCommand
            Dim parNextId As SqlParameter = Nothing

            With cmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_ATTESTATIVENDITA_EMESSI"
                .CommandType = CommandType.StoredProcedure
                'aggiunta il 05-10-2022 per i nuovi contatori doc
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                parNextId = AddParameter(cmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int)
                AddParameter(cmd, "@annoScelto", ParameterDirection.Input, IIf(Libreria_Impostazioni._VG_DOCUMENTI_Segue_numerazione_AnnoImpostato = True, Year(_dtp_DataFatturaDifferita.Value), 0), SqlDbType.Int)
                AddParameter(cmd, "@codEsercente", ParameterDirection.Input, _Esercente._codice, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
            _DatiGeneraliDoc.Numero = parNextId.Value
            _txtNumeroDoc.Text = _DatiGeneraliDoc.Numero
            _DatiGeneraliDoc.Data = _dtp_DataFatturaDifferita.Value

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
#End Region


End Class
