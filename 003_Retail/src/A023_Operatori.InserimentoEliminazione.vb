' Saves, deletes and searches operator records on this form through SQL Server stored procedures.
' The save button has two modes, insert or update, chosen by its localized caption. Both modes run
' in one transaction on the shared _conn: they write the operator row, rebuild its compensation
' rows through inserisci_aggiorna_agevolazioni, then save the consumption settings through
' insertAutoconsumo before committing. Insert also takes a new code from GetProgIdForCode and
' records a counter row. Failures roll the transaction back and show a message, and each handler
' releases _conn through GestioneDB.KillConn in its Finally block. Delete runs a single procedure
' with no transaction, and search opens the generic search dialog.
Imports System.Data.SqlClient

Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the form as a new operator or as changes to the loaded one, inside one transaction. If
    ''' insertAutoconsumo takes its delete path, that delete runs on its own connection, so a
    ''' rollback here does not undo it.
    ''' </summary>
    Private Sub _bnInserisce_Click(sender As Object, e As EventArgs) Handles _bnInserisce.Click
        Dim cmd As SqlCommand = Nothing
        Dim trans As SqlTransaction = Nothing
        ' Or evaluates both operands, so CheckPassword still runs when CheckIsEmpty has already
        ' failed.
        If CheckIsEmpty() Or Not CheckPassword() Then Exit Sub
        Try
            ' The form field _conn is reused rather than a local connection, because
            ' inserisci_aggiorna_agevolazioni creates its commands from this same field.
            If IsNothing(_conn) Then _conn = New SqlConnection()
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            cmd = _conn.CreateCommand()

            ' SqlClient rejects a command on this connection whose Transaction is not set while
            ' this transaction is open, so every command below must be given trans.
            trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)

            With cmd
                ' The mode is picked by comparing the button caption with localized texts. If the
                ' caption matches neither text, no procedure runs.
                If _bnInserisce.Text = Localizzazione._DG("00440512") Then

                    .Transaction = trans
                    .CommandText = "SP_INSERT_OPERATORI"
                    .CommandType = CommandType.StoredProcedure

                    AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                    AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                    ' The generated code is written into the text box before it is sent. After a
                    ' rollback it stays visible there; after a commit it is cleared.
                    _txtCodOperatore.Text = GetProgIdForCode(_conn, trans)
                    AddParameter(cmd, "@progid", ParameterDirection.Input, _txtCodOperatore.Text, SqlDbType.NChar, 8)

                    AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@comune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@indirizzoMail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@indirizzoWeb", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@partitaIva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@barcode", ParameterDirection.Input, _txtBarcode.Text.ToUpper.Trim, SqlDbType.NVarChar, 100)

                    AddParameter(cmd, "@codiceFiscale", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@tipologiaOperatore", ParameterDirection.Input, _cmbTipologiaOperatore.Text, SqlDbType.VarChar, 0)

                    ' @codAzienda is always sent empty, in both modes.
                    AddParameter(cmd, "@codAzienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)

                    AddParameter(cmd, "@dataUltimoAggiornamento", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime, 0)

                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)

                    ' Each coin and note count is rounded to an Integer and then sent as Float. A
                    ' box holding "abc" sends 0, and "3.5" sends 4.
                    AddParameter(cmd, "@fc500e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt500E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc200e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt200E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc100e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt100E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc50e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt50E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc20e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt20E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc10e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt10E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc5e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt5E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc2e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt2E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc1e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt1E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc50c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt05E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc20c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt02E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc10c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt01E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc5c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt005E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc2c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt002E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc1c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt001E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@utente", ParameterDirection.Input, _txtUtente.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@password", ParameterDirection.Input, _txtPwd.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@dataInizioPassword", ParameterDirection.Input, _dtpInizioPwd.Value, SqlDbType.DateTime, 0)
                    AddParameter(cmd, "@dataFinePassword", ParameterDirection.Input, _dtpFinePwd.Value, SqlDbType.DateTime, 0)
                    AddParameter(cmd, "@noScadenzaPassword", ParameterDirection.Input, _chkPwdNoScad.Checked, SqlDbType.Bit, 0)
                    AddParameter(cmd, "@codeforlettore", ParameterDirection.Input, _txtImpronteBiometriche.Text, SqlDbType.NChar, 0)


                    ' Output only; the procedure's value is read after the call and becomes the
                    ' key for the compensation and consumption rows.
                    AddParameter(cmd, "@codeOperatore", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                    Dim codeOperatore As String
                    ' Only a positive affected-row count counts as success. A result of 0 or -1
                    ' takes the rollback branch.
                    If .ExecuteNonQuery() > 0 Then
                        codeOperatore = .Parameters("@codeOperatore").Value.ToString
                        inserisci_aggiorna_agevolazioni(codeOperatore, trans)
                        ' The same command object is reused, so the insert parameters must be
                        ' removed first. CommandType and Transaction carry over to the counter
                        ' call.
                        .Parameters.Clear()
                        .CommandText = "SP_INSERT_CONTATOREOPERATORI"
                        ' _iCount is sent as it stands; this method never changes it.
                        AddParameter(cmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                        .ExecuteNonQuery()

                        Dim IsRequiredError As Boolean = False

                        ' insertAutoconsumo catches its own exceptions and returns False.
                        ' IsRequiredError is passed ByRef and becomes True only when the required
                        ' consumption fields are empty.
                        If Not insertAutoconsumo(codeOperatore, _conn, trans, IsRequiredError) Then
                            ' Undoes the operator row, its compensation rows and the counter row
                            ' together.
                            trans.Rollback()
                            If IsRequiredError Then Msg.Err("Riempire i campi Obbligatori nei settaggi Consumi.", True, 0) Else Msg.Err("Errore nell'inserimento dei settaggi dei consumi", True, 0)
                            Exit Sub

                        End If
                        ' The fields are cleared before Commit, so they are already empty by the
                        ' time the transaction ends.
                        Clear(_txtCodOperatore, True)
                        Ripulisci(Me)
                        Ripulisci(gbSettaggiAutoConsumo)
                        _lstCompensi.Items.Clear()

                        trans.Commit()
                    Else
                        trans.Rollback()
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    End If

                ElseIf _bnInserisce.Text = Localizzazione._DG("00440538") Then

                    .Transaction = trans
                    .CommandText = "SP_UPDATE_OPERATORI"
                    .CommandType = CommandType.StoredProcedure

                    ' The key is the code text exactly as shown in the box, so only the operator
                    ' loaded into the form is updated.
                    AddParameter(cmd, "@codeOperatore", ParameterDirection.Input, _txtCodOperatore.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@comune", ParameterDirection.Input, _cmbComune.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@indirizzoMail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@indirizzoWeb", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@partitaIva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@barcode", ParameterDirection.Input, _txtBarcode.Text.ToUpper.Trim, SqlDbType.NVarChar, 100)

                    AddParameter(cmd, "@codiceFiscale", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@tipologiaOperatore", ParameterDirection.Input, _cmbTipologiaOperatore.Text, SqlDbType.VarChar, 0)

                    AddParameter(cmd, "@codAzienda", ParameterDirection.Input, "", SqlDbType.NChar, 16)

                    AddParameter(cmd, "@dataUltimoAggiornamento", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime, 0)

                    AddParameter(cmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 0)

                    AddParameter(cmd, "@fc500e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt500E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc200e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt200E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc100e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt100E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc50e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt50E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc20e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt20E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc10e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt10E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc5e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt5E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc2e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt2E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc1e", ParameterDirection.Input, ConvertiOggettoinInteger(_txt1E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc50c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt05E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc20c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt02E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc10c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt01E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc5c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt005E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc2c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt002E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@fc1c", ParameterDirection.Input, ConvertiOggettoinInteger(_txt001E.Text), SqlDbType.Float, 0)

                    AddParameter(cmd, "@utente", ParameterDirection.Input, _txtUtente.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@password", ParameterDirection.Input, _txtPwd.Text, SqlDbType.VarChar, 0)
                    AddParameter(cmd, "@dataInizioPassword", ParameterDirection.Input, _dtpInizioPwd.Value, SqlDbType.DateTime, 0)
                    AddParameter(cmd, "@dataFinePassword", ParameterDirection.Input, _dtpFinePwd.Value, SqlDbType.DateTime, 0)
                    AddParameter(cmd, "@noScadenzaPassword", ParameterDirection.Input, _chkPwdNoScad.Checked, SqlDbType.Bit, 0)
                    AddParameter(cmd, "@codeforlettore", ParameterDirection.Input, _txtImpronteBiometriche.Text, SqlDbType.NChar, 0)

                    ' The update branch writes no counter row; it only rebuilds compensations and
                    ' consumption settings.
                    If .ExecuteNonQuery() > 0 Then
                        ' The compensation rows get the untrimmed code, while insertAutoconsumo
                        ' below gets the trimmed one.
                        inserisci_aggiorna_agevolazioni(_txtCodOperatore.Text, trans)

                        Dim isRequiredError As Boolean = False

                        If Not insertAutoconsumo(_txtCodOperatore.Text.Trim, _conn, trans, isRequiredError) Then

                            trans.Rollback()
                            If isRequiredError Then Msg.Err("Riempire i campi Obbligatori nei settaggi Consumi.", True, 0) Else Msg.Err("Errore nell'inserimento dei settaggi dei consumi", True, 0)
                            Exit Sub
                        End If

                        Clear(_txtCodOperatore, True)
                        Ripulisci(Me)
                        Ripulisci(gbSettaggiAutoConsumo)

                        _lstCompensi.Items.Clear()
                        trans.Commit()
                        ' The captions are reset only after a committed update; a successful
                        ' insert leaves them unchanged.
                        _bnInserisce.Text = Localizzazione._DG("00440513")
                        _bnAnnulla.Text = Localizzazione._DG("00440514")
                    Else
                        trans.Rollback()
                        Msg.Err(Localizzazione._DG("88880505"), True, 0)
                    End If
                End If
            End With
        Catch ex As Exception
            ' trans is still Nothing when the failure happened before BeginTransaction, for
            ' example when opening the connection failed.
            If Not IsNothing(trans) Then
                trans.Rollback()
            End If
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on every exit, including the Exit Sub after a failed consumption save.
            GestioneDB.KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces all compensation rows of an operator with the items now in _lstCompensi. It runs on
    ''' the caller's open _conn and transaction, so everything it writes commits or rolls back with
    ''' the operator row.
    ''' </summary>
    Private Sub inserisci_aggiorna_agevolazioni(ByVal codOperatore As String, ByVal trans As SqlClient.SqlTransaction)
        Dim cmdAutoconsumo As SqlCommand = Nothing
        Try


            cmdAutoconsumo = _conn.CreateCommand
            ' Without this line, SqlClient would refuse to run the command on a connection that
            ' has a pending transaction.
            cmdAutoconsumo.Transaction = trans
            cmdAutoconsumo.CommandType = CommandType.StoredProcedure

            cmdAutoconsumo.Parameters.Clear()
            ' Deleting first makes the list a full replacement. With three items this runs one
            ' delete and three inserts; with an empty list only the delete runs, so every stored
            ' row for the operator is removed.
            cmdAutoconsumo.CommandText = "SP_DELETE_OPERATORI_ARTICOLI_CATEGORIE"
            AddParameter(cmdAutoconsumo, "@codeOperatore", ParameterDirection.Input, codOperatore, SqlDbType.NChar, 16)
            cmdAutoconsumo.ExecuteNonQuery()

            Dim ii As Integer
            For ii = 0 To _lstCompensi.Items.Count - 1
                ' Cleared on each pass because the command is reused for every item.
                cmdAutoconsumo.Parameters.Clear()

                AddParameter(cmdAutoconsumo, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(cmdAutoconsumo, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                AddParameter(cmdAutoconsumo, "@codeOperatore", ParameterDirection.Input, codOperatore, SqlDbType.NChar, 16)

                ' Each item goes to the article procedure or the category procedure, depending on
                ' EUnArticolo for its index.
                If EUnArticolo(ii) Then cmdAutoconsumo.CommandText = "SP_INSERT_OPERATORI_ARTICOLI" Else cmdAutoconsumo.CommandText = "SP_INSERT_OPERATORI_CATEGORIE"

                AddParameter(cmdAutoconsumo, "@descrizione", ParameterDirection.Input, ritornaDescrizione(ii), SqlDbType.VarChar, 100)
                ' Only one of the two amounts carries the item value, and the other is sent as 0.
                ' A percentage item fills @ALIQBONUS, and any other item fills @BONUS.
                If EInPercentuale(ii) Then
                    AddParameter(cmdAutoconsumo, "@ALIQBONUS", ParameterDirection.Input, GestioneStringhe.SPCV(ritornaAgevolazione(ii)), SqlDbType.Float, 0)
                    AddParameter(cmdAutoconsumo, "@BONUS", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(cmdAutoconsumo, "@ALIQBONUS", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                    AddParameter(cmdAutoconsumo, "@BONUS", ParameterDirection.Input, GestioneStringhe.SPCV(ritornaAgevolazione(ii)), SqlDbType.Float, 0)
                End If

                cmdAutoconsumo.ExecuteNonQuery()
            Next

        Catch ex As Exception
            ' The caller rolls its transaction back and shows the error.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the loaded operator after the user confirms. It runs a single procedure with no
    ''' transaction.
    ''' </summary>
    Private Sub _bnElimina_Click(sender As Object, e As EventArgs) Handles _bnElimina.Click
        Dim cmd As SqlCommand = Nothing
        If CheckIsEmptyForDelete() Then Exit Sub
        ' Answering no leaves the form and the database unchanged.
        If Not Msg.Question("Eliminare l'operatore?", True, 0) Then Exit Sub
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection()
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            cmd = _conn.CreateCommand()

            With cmd
                .CommandText = "SP_DELETE_OPERATORI"
                .CommandType = CommandType.StoredProcedure
                ' The key comes from _artOperatore.codice, not from the code text box that the
                ' save button uses.
                AddParameter(cmd, "@code", ParameterDirection.Input, _artOperatore.codice, SqlDbType.NChar, 16)
                ' Unlike the insert path, the company key is sent without ToUpper.
                AddParameter(cmd, "@keyAz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                ' The affected-row count is not checked, so the form is cleared whenever the call
                ' does not throw.
                .ExecuteNonQuery()
                _bnInserisce.Text = Localizzazione._DG("00440515")
                _bnAnnulla.Text = Localizzazione._DG("00440516")

                Clear(_txtCodOperatore, True)
                Ripulisci(Me)
                _lstCompensi.Items.Clear()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    Private Sub btnRicerca_Click(sender As Object, e As EventArgs) Handles _bnRicerca.Click
        Try
            ' The dialog is opened modally, with this form both as the first constructor argument
            ' and as its owner.
            With New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "OPERATORI", _Enumerazioni.ValueCallerToReturned.Operatore, _Enumerazioni.ModalityQuery.General, "")
                .ShowDialog(Me)
            End With
        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
