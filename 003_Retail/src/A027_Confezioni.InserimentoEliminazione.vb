' Handles the Insert and Delete buttons of the packaging form and mirrors every successful change
' into the list of the calling A030_ArticoliAnagrafica. Insert validates the fields, opens the
' shared _conn and starts a transaction. In Insert mode it then writes a temporary packaging row
' plus a counter row; in Update mode it rewrites the existing packaging. After the commit it
' refreshes the caller's list and resets the form through SOSTITUTO_EVENTO_LOAD. The helpers
' report back through a ByRef errCode and leave their results in the fields _iCount,
' _codeIdTemporaneo, _denominazioneConfezione and _codiceNuovaConfezione, which the click handler
' reads afterwards. Delete runs a single stored procedure on _conn without a transaction, and
' _modConfezioni chooses the procedure.
Imports System.Data.SqlClient
Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

#Region " Dati: Membri "

#End Region

    'BOTTONE INSERISCI      ************       BOTTONE INSERISCI      ************       BOTTONE INSERISCI      ************    INIZIO
#Region " Gestione del pulsante Inserisci e tutto le sue chiamate interne (_bnInserisce_Click) "

    ''' <summary>
    ''' Checks that fail before BeginTransaction simply exit. After the transaction starts, a
    ''' failure path either rolls back here or relies on the helper having rolled back already. In
    ''' both branches the commit comes before the caller's in-memory list is touched, so this
    ''' handler only pushes rows that were committed.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        Try
            Dim cTrans As SqlTransaction
            ' Result code filled ByRef by the helpers: 0 is success, -1 an exception or no
            ' affected row, -2 a duplicate or failed check (the helper has already rolled back and
            ' shown a message), -3 a supplier packaging code that is too long.
            Dim errCode As Int16

            'apertura della connessione verso il database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            ' The connection is opened before validation. Every Exit Sub below still passes
            ' through the Finally that hands _conn to GestioneDB.KillConn.
            _conn.Open()

            ' Controlla l'esistenza di dati obbligatori
            If CheckIsEmpty() Then Exit Sub

            ' The length is measured on the trimmed text, matching the 16-character NChar size of
            ' @codiceConfFornitore. A 17-character code stops here, before any transaction exists.
            If _txtCodConfFornitore.Text.Trim.Length > 16 Then
                Msg.Info("Codice Confezione Fornitore troppo lungo, eventuale inserimento o modifica annullati", True)
                Exit Sub
            End If

            ' This runs after the length test. A text made only of spaces trims to empty and is
            ' rejected here.
            If _txtCodConfFornitore.Text.Trim = String.Empty Then
                Msg.Info("Codice Confezione Fornitore Vuoto, eventuale inserimento o modifica annullati", True)
                Exit Sub
            End If

            ' Controlla la correttezza di valori numerici nei capi obbligatori
            If CheckIsNotNumeric() Then Exit Sub


            'transazione su db
            cTrans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            ' Settaggio del comando da eseguire in connessione
            cmd = _conn.CreateCommand()
            ' Reset before the helpers run. On success they write errCode only through
            ' GetIsAlreadyPresent, so the Select Case tests below must not see a stale value from
            ' an earlier step.
            errCode = 0

            '-------------------------------------------------------------------------------------
            ' Legge i parametri da form ed esegue insert nella tabella dati comuni
            '-------------------------------------------------------------------------------------

            'GESTIONE PER LA PRIMA VOLTA
            If _bnInserisce.Text = Localizzazione._DG("00170535") Or _bnInserisce.Text = Localizzazione._DG("00170536") And _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert Then
                Dim saveQtaInConfezione As Double
                saveQtaInConfezione = Double.Parse(_txtQtaInConfezione.Text)
                ' The zero check runs after BeginTransaction, so the rollback is done explicitly
                ' before leaving. Any nonzero value, negative ones included, passes this test.
                If saveQtaInConfezione = 0 Then
                    Msg.Info("La quantità in Confezione non può essere 0 !", True)
                    If Not IsNothing(cTrans) Then cTrans.Rollback()
                    Exit Sub
                End If
                ' Besides the row, InsertConfezione fills _denominazioneConfezione and, on
                ' success, _codiceNuovaConfezione; the list update after the commit reads both.
                InsertConfezione(_conn, cmd, cTrans, errCode)
                ' Cases -2 and -3 exit without a message because InsertConfezione has already
                ' rolled back and reported. Only -1 gets the generic insert error here.
                Select Case errCode
                    Case -1
                        Msg.Err(Localizzazione._DG("88880504") + " CONFEZIONI", True)
                        Exit Sub
                    Case -2
                        Exit Sub
                    Case -3 'Lunghezza codice Confezione troppo lungo.
                        Exit Sub
                End Select
                ' This reuses the same cmd, whose Transaction and CommandType InsertConfezione
                ' set, so the counter write belongs to the same transaction as the packaging row.
                InsertContatoreConfTemporanee(cmd, errCode)
                Select Case errCode
                    Case 0
                    Case Else
                        Msg.Err(Localizzazione._DG("88880503"), True)
                        Exit Sub
                End Select
                ' The commit comes only after both stored procedures have returned with errCode 0.
                cTrans.Commit()
                ' The follow-up depends on the button caption. One caption appends the new row to
                ' the caller's list. Another removes the row for _previousCode and appends the new
                ' one in its place.
                If _bnInserisce.Text = Localizzazione._DG("00170537") Then
                    ' The first temporary insert fixes the temporary group id as _iCount and hands
                    ' it to the caller. Later inserts keep that value and send it as @codId from
                    ' InsertConfezione.
                    If _codeIdTemporaneo = 0 Then
                        _codeIdTemporaneo = _iCount
                        CType(_chiamante, A030_ArticoliAnagrafica).CodiceIdTemporaneoConfezioni = _codeIdTemporaneo
                    End If
                    ' _codiceNuovaConfezione holds the @pProgId output that InsertConfezione read after its
                    ' insert.
                    CType(_chiamante, A030_ArticoliAnagrafica).AddNewRowOnListConfezioni(_codiceNuovaConfezione, _denominazioneConfezione, _txtQtaInConfezione.Text, True)
                ElseIf _bnInserisce.Text = Localizzazione._DG("00170538") Then
                    'qui svolgo 2 lavori c'è modifica ma non da db dalla lista temporanea in memoria.
                    'elimino il precedente temporaneo
                    CType(_chiamante, A030_ArticoliAnagrafica).DeleteRowOnListConfezioni(_previousCode)
                    'poi aggiungo la nuova riga in lista valorizzata nel frattempo 
                    CType(_chiamante, A030_ArticoliAnagrafica).AddNewRowOnListConfezioni(_codiceNuovaConfezione, _denominazioneConfezione, _txtQtaInConfezione.Text, True)
                End If
                ' Switching back to Insert mode, clearing the code and rerunning
                ' SOSTITUTO_EVENTO_LOAD returns the form to a blank insert state, with the
                ' captions set again right after.
                _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert
                _codeConfezione = ""
                'richiamo l'evento load perche non voglio che chiude la maschera, vince la correttezza, anche un loop Go-look
                SOSTITUTO_EVENTO_LOAD()
                _bnAnnulla.Text = Localizzazione._DG("00170539") 'chiudi"
                _bnInserisce.Text = Localizzazione._DG("00170540") 'conferma inserimento"
                _codAzienda = AppParameters.Azienda


                'Aggiornamento DATI BASE
            ElseIf _bnInserisce.Text = Localizzazione._DG("00170541") And _modConfezioni = _Enumerazioni.ModalityConfezioni.Update Then

                ' The quantity of an existing packaging may not change. The comparison uses parsed
                ' Doubles, so texts that differ only in formatting but give the same number count
                ' as equal. A real change is refused and the transaction rolled back.
                If Double.Parse(_txtQtaInConfezione.Text) <> Double.Parse(_confezione.Quantita) Then

                    Msg.Info("Per modificare la quantità in Confezione Eliminare  e ricreare la confezione!", True)
                    If Not IsNothing(cTrans) Then cTrans.Rollback()
                    Exit Sub

                End If


                ' Mind the argument order: UpdateConfezioni takes the transaction before the
                ' command, the reverse of InsertConfezione. It has no -3 path, so only -1 and -2
                ' are handled.
                UpdateConfezioni(_conn, cTrans, cmd, errCode)
                Select Case errCode
                    Case -1
                        Msg.Err(Localizzazione._DG("88880504") + " CONFEZIONI", True)
                        Exit Sub
                    Case -2
                        Exit Sub
                End Select
                ' The caller's row is located by _codeConfezione, so this update has to run before
                ' the code is cleared two lines below.
                cTrans.Commit()
                CType(_chiamante, A030_ArticoliAnagrafica).UpdateRowOnListConfezioni(_codeConfezione, _denominazioneConfezione, Integer.Parse(_txtQtaInConfezione.Text))
                _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert
                _codeConfezione = ""
                'richiamo l'evento load perche non voglio che chiude la maschera, vince la correttezza, anche un loop Go-look
                SOSTITUTO_EVENTO_LOAD()

                _bnAnnulla.Text = Localizzazione._DG("00170542") 'chiudi"
                _bnInserisce.Text = Localizzazione._DG("00170543") 'conferma inserimento"
                _codAzienda = AppParameters.Azienda
            End If

            ' Reached after either branch succeeds, and also when caption and mode match neither
            ' branch. Every failure leaves earlier through Exit Sub, which keeps the form open
            ' with what the user typed.
            Me.Close()

        Catch ex As Exception
            ' Any exception, a Double.Parse failure on a field included, is traced and shown. The
            ' pending transaction is never committed on this path.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Metodo che aggiorna nella anagrafica base da Confezioni
    '''     solo i campi impostati. (SP_UPDATE_CONFEZIONI)
    ''' </summary>
    Private Sub UpdateConfezioni(ByVal cConn As SqlConnection, ByVal trans As SqlTransaction, ByVal cmd As SqlCommand, ByRef errCode As Int16)
        ' Expects a command fresh from CreateCommand, because parameters are added without
        ' clearing. Both duplicate checks run before ExecuteNonQuery, so a duplicate aborts before
        ' any row is changed.
        Try

            With cmd


                ' The command has to be enlisted in trans explicitly. SqlClient refuses to execute
                ' a command on a connection with a pending transaction unless Transaction is set.
                .Transaction = trans

                '-------------------------------------------------------------------
                ' Setta la Stored Procedure da eseguire
                '-------------------------------------------------------------------
                .CommandText = "SP_UPDATE_CONFEZIONI"
                .CommandType = CommandType.StoredProcedure

                '-------------------------------------------------------------------
                ' Setta i parametri della Stored Procedure 
                '-------------------------------------------------------------------
                AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmd, "@code", ParameterDirection.Input, _codeConfezione, SqlDbType.NChar, 16)
                ' The description is "CONF. " plus the trimmed name, a localized separator and the
                ' trimmed quantity. Name "BOX" and quantity "12" give "CONF. BOX", then the
                ' separator text, then "12". _denominazioneConfezione is reused afterwards for the caller's list
                ' row.
                _denominazioneConfezione = "CONF. " + _txtConfezione.Text.Trim + Localizzazione._DG("00170544") + _txtQtaInConfezione.Text.Trim
                ' The text is sent as VarChar(200) here, while InsertConfezione sends its
                ' description as NVarChar(200).
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _denominazioneConfezione, SqlDbType.VarChar, 200)
                'check codice fornitore
                If GetIsAlreadyPresent(cConn, trans, _codeConfezione, _txtCodConfFornitore.Text, GetCodFornitore(_conn, _txtFornitore.Text, trans), _Enumerazioni.ModalityIsPresent.CodArtFornitore, errCode) Then
                    ' True means the supplier code is already in use. The supplier is resolved
                    ' from the text box through GetCodFornitore on _conn, and the current
                    ' _codeConfezione is passed along, where the insert path passes an empty code.
                    If Not IsNothing(trans) Then trans.Rollback()
                    errCode = -2
                    Msg.Err(Localizzazione._DG("88880574"), True)
                    Exit Sub
                Else
                    ' When no duplicate is reported, the errCode written by GetIsAlreadyPresent
                    ' shows whether the check itself succeeded. Anything but 0 rolls back and
                    ' returns -2, and @codiceConfFornitore is added only after a clean check.
                    Select Case errCode
                        Case 0
                            AddParameter(cmd, "@codiceConfFornitore", ParameterDirection.Input, _txtCodConfFornitore.Text, SqlDbType.NChar, 16)
                        Case Else
                            If Not IsNothing(trans) Then trans.Rollback()
                            errCode = -2
                            Msg.Err(Localizzazione._DG("88880505"), True)
                            Exit Sub
                    End Select
                End If

                'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente 
                AddParameter(cmd, "@scontoacq", ParameterDirection.Input, Double.Parse(_txtScontoAcquisto.Text), SqlDbType.Float)
                ' Every numeric field goes through Double.Parse. Text that will not parse throws
                ' into the Catch and yields -1, even though the duplicate checks above have
                ' already queried the database.
                AddParameter(cmd, "@maggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtMaggAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqscontoacq", ParameterDirection.Input, Double.Parse(_txtAliqScontoAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqmaggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtAliqMaggAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@scontoven", ParameterDirection.Input, Double.Parse(_txtScontoVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@maggiorazioneven", ParameterDirection.Input, Double.Parse(_txtMaggVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqscontoven", ParameterDirection.Input, Double.Parse(_txtAliqScontoVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqmaggiorazioneven", ParameterDirection.Input, Double.Parse(_txtAliqMaggVendita.Text), SqlDbType.Float)
                ' Here the supplier name comes from the text box; InsertConfezione sends
                ' _artSingolo.Fornitore instead.
                AddParameter(cmd, "@denominazionefornitore", ParameterDirection.Input, _txtFornitore.Text, SqlDbType.VarChar)

                ' Only the two prices go through SPCV before parsing; the discount and surcharge
                ' fields are parsed directly.
                AddParameter(cmd, "@prezzoacq", ParameterDirection.Input, Double.Parse(SPCV(_txtPrezzoAcquisto.Text)), SqlDbType.Float)
                AddParameter(cmd, "@prezzovendita", ParameterDirection.Input, Double.Parse(SPCV(_txtPrezzoVendita.Text)), SqlDbType.Float)

                '   Calcolare coefficiente  di conversione tra le quantita
                AddParameter(cmd, "@qta", ParameterDirection.Input, Double.Parse(_txtQtaInConfezione.Text), SqlDbType.Float)

                ' The barcode check follows the same pattern as the supplier code check, but with
                ' an empty supplier argument. True aborts with -2; otherwise errCode must be 0
                ' before @codebarcode is added.
                If GetIsAlreadyPresent(cConn, trans, _codeConfezione, _txtCodiceABarre.Text, "", _Enumerazioni.ModalityIsPresent.Barcode, errCode) Then
                    If Not IsNothing(trans) Then trans.Rollback()
                    errCode = -2
                    Msg.Err(Localizzazione._DG("88880573"), True)
                    Exit Sub
                Else
                    Select Case errCode
                        Case 0
                            AddParameter(cmd, "@codebarcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NChar)
                        Case Else
                            If Not IsNothing(trans) Then trans.Rollback()
                            errCode = -2
                            Msg.Err(Localizzazione._DG("88880505"), True)
                            Exit Sub
                    End Select
                End If
                AddParameter(cmd, "@confqta", ParameterDirection.Input, Double.Parse(_txtGiacenza.Text), SqlDbType.Float)


                AddParameter(cmd, "@valorescmaggacq", ParameterDirection.Input, Double.Parse(_txtValScontoMaggAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@valorescmaggven", ParameterDirection.Input, Double.Parse(_txtValScontoMaggVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@isdefault", ParameterDirection.Input, _chkConfDefault.Checked, SqlDbType.Bit)
                AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@isMultiAzienda", ParameterDirection.Input, IIf(_VG_MULTIAZ_GEN_DATI, True, False), SqlDbType.Bit)

                ' Zero affected rows counts as failure and yields -1. The transaction is left to
                ' the caller, which then exits without committing.
                If .ExecuteNonQuery = 0 Then
                    Msg.Err(Localizzazione._DG("88880504") & " CONFEZIONI", True)
                    errCode = -1
                    Exit Sub
                Else
                    ' With ATG handling on, a successful update is followed by an ATG event of
                    ' type 2 flagged as a packaging. If that call returns False, the update is
                    ' rolled back here and -1 returned.
                    If _VG_ATG_GESTIONE Then
                        If Not InsertATGEvents(_txtCodConfFornitore.Text, 2, _codeConfezione, _txtCodiceABarre.Text, True) Then
                            errCode = -1
                            If Not IsNothing(trans) Then trans.Rollback()
                            Exit Sub
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            ' The exception is traced but not shown here; errCode -1 makes the caller display the
            ' generic error.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1

        End Try
    End Sub

    Private Function InsertATGEvents(ByVal codProdottoFornitore As String, ByVal tipo As Short, ByVal codProdotto As String, ByVal barcode As String, ByVal confezione As Boolean) As Boolean
        Dim cConn As New SqlConnection
        Dim cTrans As SqlTransaction = Nothing
        Dim bOut As Boolean = False
        Try
            cConn.ConnectionString = GestioneDB.CNS
            cConn.Open()
            ' par(6) declares seven slots, indices 0 to 6, one per procedure parameter. @esito in
            ' the last slot is the only output.
            Dim par(6) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codArtFornitore", codProdottoFornitore, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@tipo", tipo, SqlDbType.TinyInt, 0)
            par(2) = GestioneDB.GetPar__IN("@codProdotto", codProdotto, SqlDbType.NChar, 16)
            par(3) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            par(4) = GestioneDB.GetPar__IN("@barcode", barcode, SqlDbType.NChar, 20)
            par(5) = GestioneDB.GetPar__IN("@confezione", confezione, SqlDbType.Bit, 0)
            par(6) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(cConn, Nothing, "SP_ATG_INSERT_EVENTO", par, 0)
            ' Only a true @esito changes the result to True; anything else leaves it False.
            If par(6).Value Then
                bOut = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cConn)
        End Try
        Return bOut
    End Function

    ''' <summary>
    ''' Writes _iCount through SP_INSERT_CONTATORE_CONFEZIONITEMPORANEE, reusing the command
    ''' InsertConfezione left behind. Only the parameter list is reset, so CommandType and
    ''' Transaction stay as InsertConfezione set them, which means this must run after it.
    ''' </summary>
    Private Sub InsertContatoreConfTemporanee(ByVal cmd As SqlCommand, ByRef errCode As Int16)
        Try

            With cmd
                '-------------------------------------------------------------------
                ' Azzera la lista dei parametri
                '-------------------------------------------------------------------
                .Parameters.Clear()

                '-------------------------------------------------------------------
                ' Setta la Stored Procedure da eseguire
                '-------------------------------------------------------------------
                .CommandText = "SP_INSERT_CONTATORE_CONFEZIONITEMPORANEE"


                '-------------------------------------------------------------------
                ' Setta i parametri della Stored Procedure ( dati comuni )
                '-------------------------------------------------------------------
                AddParameter(cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int)
                ' The affected-row count is ignored here; only an exception sets errCode to -1.
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Metodo SOSTITUTO di insert,convertendole riprende i campi comuni rinominandoli con
    '''     le variabili temporanee sfruttando le select a vista (SP_INSERT_CONFEZIONITEMPORANEE)
    ''' </summary>
    Private Sub InsertConfezione(ByVal cConn As SqlConnection, ByVal cmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Int16)
        ' The steps are ordered on purpose: first the length guard, then GetProgIdForCode before
        ' @progid is added, then both duplicate checks, the insert itself, and finally reading the
        ' @pProgId output.
        Try
            If _txtCodConfFornitore.Text.Trim.Length > 16 Then
                Msg.Err("Codice Confezione generato troppo lungo, Modificare.", True)
                If Not IsNothing(trans) Then trans.Rollback()
                ' -3 tells the caller that the rollback and the message have already happened, so
                ' it just exits.
                errCode = -3
                Exit Sub
            End If
            '-------------------------------------------------------------------
            ' Setta le proprieta per inserimento transazionale
            '-------------------------------------------------------------------
            With cmd

                '-------------------------------------------------------------------
                ' Setta la Stored Procedure da eseguire
                '-------------------------------------------------------------------
                .CommandText = "SP_INSERT_CONFEZIONITEMPORANEE"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans


                '---------------------OTTENIMENTO PROGRESSIVO (articolo padre)--------------------------
                GetProgIdForCode(cConn, trans)
                ' @progid takes _iCount as it stands right after GetProgIdForCode.
                ' InsertContatoreConfTemporanee later writes that same _iCount, and the click
                ' handler may adopt it as _codeIdTemporaneo.
                AddParameter(cmd, "@progid", ParameterDirection.Input, _iCount, SqlDbType.Int)
                '---------------------------------------------------------------------------------------
                'qui in fase di inserimento temporaneo la variabile  _codeConfezione deve rimanere empty
                AddParameter(cmd, "@codId", ParameterDirection.Input, _codeIdTemporaneo, SqlDbType.Int)
                ' Same shape as the update description, "CONF. " plus name, separator and
                ' quantity, but built with a different localized separator key. Descriptions from
                ' the two methods can therefore differ for the same input.
                _denominazioneConfezione = "CONF. " + _txtConfezione.Text.Trim + Localizzazione._DG("00170545") + _txtQtaInConfezione.Text.Trim
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _denominazioneConfezione, SqlDbType.NVarChar, 200)
                'check codice fornitore
                If GetIsAlreadyPresent(cConn, trans, "", _txtCodConfFornitore.Text, GetCodFornitore(_conn, _txtFornitore.Text, trans), _Enumerazioni.ModalityIsPresent.CodArtFornitore, errCode) Then
                    ' An empty packaging code is passed to the supplier code check because the new
                    ' packaging has no code yet.
                    If Not IsNothing(trans) Then trans.Rollback()
                    errCode = -2
                    Msg.Err(Localizzazione._DG("88880574"), True)
                    Exit Sub
                Else
                    Select Case errCode
                        Case 0
                            AddParameter(cmd, "@codiceConfFornitore", ParameterDirection.Input, _txtCodConfFornitore.Text, SqlDbType.NChar, 16)
                        Case Else
                            If Not IsNothing(trans) Then trans.Rollback()
                            errCode = -2
                            Msg.Err(Localizzazione._DG("88880505"), True)
                            Exit Sub
                    End Select
                End If

                'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente     'Miei campi utente 
                AddParameter(cmd, "@scontoacq", ParameterDirection.Input, Double.Parse(_txtScontoAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@maggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtMaggAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqscontoacq", ParameterDirection.Input, Double.Parse(_txtAliqScontoAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqmaggiorazioneacq", ParameterDirection.Input, Double.Parse(_txtAliqMaggAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@scontoven", ParameterDirection.Input, Double.Parse(_txtScontoVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@maggiorazioneven", ParameterDirection.Input, Double.Parse(_txtMaggVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqscontoven", ParameterDirection.Input, Double.Parse(_txtAliqScontoVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@aliqmaggiorazioneven", ParameterDirection.Input, Double.Parse(_txtAliqMaggVendita.Text), SqlDbType.Float)
                ' The supplier name comes from _artSingolo.Fornitore, not from the text box used
                ' by the update.
                AddParameter(cmd, "@denominazionefornitore", ParameterDirection.Input, _artSingolo.Fornitore, SqlDbType.VarChar)

                AddParameter(cmd, "@prezzoacq", ParameterDirection.Input, Double.Parse(SPCV(_txtPrezzoAcquisto.Text)), SqlDbType.Float)
                AddParameter(cmd, "@prezzovendita", ParameterDirection.Input, Double.Parse(SPCV(_txtPrezzoVendita.Text)), SqlDbType.Float)

                'Calcolare coefficiente  di conversione tra le quantita
                AddParameter(cmd, "@qta", ParameterDirection.Input, Double.Parse(_txtQtaInConfezione.Text), SqlDbType.Float)

                If GetIsAlreadyPresent(cConn, trans, "", _txtCodiceABarre.Text, "", _Enumerazioni.ModalityIsPresent.Barcode, errCode) Then
                    If Not IsNothing(trans) Then trans.Rollback()
                    errCode = -2
                    Msg.Err(Localizzazione._DG("88880573"), True)
                    Exit Sub
                Else
                    Select Case errCode
                        Case 0
                            AddParameter(cmd, "@codebarcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NChar)
                        Case Else
                            If Not IsNothing(trans) Then trans.Rollback()
                            errCode = -2
                            Msg.Err(Localizzazione._DG("88880505"), True)
                            Exit Sub
                    End Select
                End If

                AddParameter(cmd, "@confqta", ParameterDirection.Input, Double.Parse(_txtGiacenza.Text), SqlDbType.Float)


                AddParameter(cmd, "@valorescmaggacq", ParameterDirection.Input, Double.Parse(_txtValScontoMaggAcquisto.Text), SqlDbType.Float)
                AddParameter(cmd, "@valorescmaggven", ParameterDirection.Input, Double.Parse(_txtValScontoMaggVendita.Text), SqlDbType.Float)
                AddParameter(cmd, "@isdefault", ParameterDirection.Input, _chkConfDefault.Checked, SqlDbType.Bit)

                ' The returned SqlParameter is kept so its Value can be read after execution; the
                ' 0 given here is only the initial value.
                Dim parCode As SqlParameter = AddParameter(cmd, "@pProgId", ParameterDirection.Output, 0, SqlDbType.Int)

                ' Only a positive row count stores the output id in _codiceNuovaConfezione.
                ' Otherwise the insert error is shown and -1 returned.
                If .ExecuteNonQuery > 0 Then
                    _codiceNuovaConfezione = parCode.Value
                Else
                    Msg.Err(Localizzazione._DG("88880503"), True)
                    errCode = -1
                End If
            End With

        Catch ex As Exception
            ' Traced without a message; the caller's -1 case shows the error.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

#End Region
    'BOTTONE INSERISCI      ************       BOTTONE INSERISCI      ************       BOTTONE INSERISCI      ************   FINE


    'BOTTONE ELIMINA      ************       BOTTONE ELIMINA      ************       BOTTONE ELIMINA      ************   INIZIO
#Region " Gestione del pulsante Elimina"

    ''' <summary>
    ''' Deletes the packaging shown in the form after a required-field check and a confirmation;
    ''' answering No changes nothing. No transaction is opened, so the stored procedure runs on its
    ''' own. Update mode deletes the stored packaging, Insert mode the temporary row, and the form
    ''' stays open afterwards.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Dim cmd As SqlCommand = Nothing

        ' This precondition runs before any connection is opened, so a failed check costs no
        ' database round trip.
        If CheckIsEmptyForDelete() Then Exit Sub
        If Msg.Question(Localizzazione._DG("88880544"), True) Then 'sei sicuro di cancellare?
            Try
                '...creazione della connessione

                If IsNothing(_conn) Then _conn = New SqlConnection
                _conn.ConnectionString = GestioneDB.CNS
                _conn.Open()


                ' Settaggio del comando da eseguire in connessione
                cmd = _conn.CreateCommand()

                With cmd
                    ' If _modConfezioni is neither Update nor Insert, CommandText stays empty.
                    ' ExecuteNonQuery then throws, and the Catch reports the exception.
                    If _modConfezioni = _Enumerazioni.ModalityConfezioni.Update Then
                        '-------------------------------------------------------------------
                        ' Setta la Stored Procedure da eseguire
                        '-------------------------------------------------------------------
                        If _VG_ATG_GESTIONE Then
                            .CommandText = "SP_ATG_DELETE_CONFEZIONI"
                        Else
                            .CommandText = "SP_DELETE_CONFEZIONI"
                        End If
                        .CommandType = CommandType.StoredProcedure

                        '-------------------------------------------------------------------
                        ' Setta i parametri della Stored Procedure 
                        '-------------------------------------------------------------------
                        AddParameter(cmd, "@code", ParameterDirection.Input, _codeConfezione, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                        ' The ATG procedure also takes the barcode and the supplier packaging
                        ' code, sized 20 and 16 as in InsertATGEvents.
                        If _VG_ATG_GESTIONE Then
                            AddParameter(cmd, "@barcode", ParameterDirection.Input, _txtCodiceABarre.Text, SqlDbType.NChar, 20)
                            AddParameter(cmd, "@codConfFornitore", ParameterDirection.Input, _txtCodConfFornitore.Text, SqlDbType.NChar, 16)
                        End If
                        AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                    ElseIf _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert Then
                        '-------------------------------------------------------------------
                        ' Setta la Stored Procedure da eseguire
                        '-------------------------------------------------------------------
                        .CommandText = "SP_DELETE_CONFEZIONITEMPORANEE"
                        .CommandType = CommandType.StoredProcedure

                        '-------------------------------------------------------------------
                        ' Setta i parametri della Stored Procedure 
                        '-------------------------------------------------------------------
                        AddParameter(cmd, "@code", ParameterDirection.Input, _codeConfezione, SqlDbType.NChar, 16)
                    End If

                    ' Only a positive row count removes the row from the caller's list and resets
                    ' the form; zero rows leaves both unchanged with no message. The row is
                    ' removed by _codeConfezione before that field is cleared.
                    If .ExecuteNonQuery > 0 Then
                        CType(_chiamante, A030_ArticoliAnagrafica).DeleteRowOnListConfezioni(_codeConfezione)
                        _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert
                        _codeConfezione = ""
                        'richiamo l'evento load perche non voglio che chiude la maschera, vince la correttezza, anche un loop Go-look
                        SOSTITUTO_EVENTO_LOAD()

                        _bnAnnulla.Text = Localizzazione._DG("00170546") 'chiudi"
                        _bnInserisce.Text = Localizzazione._DG("00170547") 'conferma inserimento"
                        _codAzienda = AppParameters.Azienda
                    End If

                End With

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Finally
                ' _conn is handed to KillConn on every path once the user has confirmed, including
                ' after an exception.
                GestioneDB.KillConn(_conn)
            End Try
        End If 'else risposta "NO"
    End Sub

#End Region
    'BOTTONE ELIMINA      ************       BOTTONE ELIMINA      ************       BOTTONE ELIMINA      ************   FINE

End Class
