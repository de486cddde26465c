' Handles deleting, searching for and saving customer records on SQL Server. Deleting runs a
' stored procedure, resets the form, and then removes the customer's promotion links with a
' separate statement. Saving first checks for duplicate VAT and fiscal codes and validates
' e-invoicing data. It then inserts or updates depending on the insert button's caption. An insert
' writes the customer row, fidelity changes and billing costs in one transaction on the shared
' _conn, and only after the commit rewrites promotions and excluded categories. The methods share
' _artCliente, _codCliente, the fidelity arrays and _conn.
Imports System.Data.SqlClient
Imports Retail.GestioneDB

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "New Methods"

    ''' <summary>
    ''' RF - ELIMINAZIONE CLIENTI
    ''' </summary>
    Private Sub bnElimina_Click(sender As Object, e As System.EventArgs) Handles _bnElimina.Click
        ' objTrans is never assigned, so GestioneCostiFatturazione in the success branch runs
        ' without a transaction.
        Dim objTrans As SqlTransaction = Nothing
        ' Nothing is touched unless the delete precheck passes and the user confirms the localized
        ' question.
        If CheckIsEmptyForDelete() Then Exit Sub
        If Not Msg.Question(Localizzazione._DG("88880544"), True, 0) Then Exit Sub

        Dim sqlC As SqlCommand = Nothing
        Dim ESITO As SqlParameter
        Try
            ' _conn is the form-level connection that the insert path also uses. It is created
            ' once and reopened here on each call, and KillConn in Finally releases it on every
            ' exit, including the Exit Sub inside the Select.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            sqlC = _conn.CreateCommand()
            ESITO = New SqlParameter()
            With sqlC
                .CommandText = "SP_DELETE_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                AddParameter(sqlC, "@code", ParameterDirection.Input, _artCliente.codice, SqlDbType.NChar, 0)
                ' The procedure reports its outcome only through the @ESITO output, so the
                ' returned SqlParameter is kept in order to read its Value after execution.
                ESITO = AddParameter(sqlC, "@ESITO", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
            Dim esitoValue As Object = ESITO.Value
            ' The Object value is compared with integer cases: 0 means deleted, 1 shows an error,
            ' and any other value ends without a message.
            Select Case esitoValue
                Case 0
                    ' Restoring the localized captions matters because bnInserisce_Click uses the
                    ' insert button's caption to choose between insert and update.
                    _bnInserisce.Text = Localizzazione._DG("00150537")
                    _bnAnnulla.Text = Localizzazione._DG("00150538")
                    GestioneCostiFatturazione(sqlC, objTrans, True)
                    Clear(_txtDenominazione, True)
                    deleteCategorieForFidelity()
                    _dgv_categorieEscluse.DataSource = Nothing
                    _cmb_categorie.Text = ""

                    'ELIMINO LE PROMOZIONI ASSOCIATE
                    Me.eliminaPromozioniAssociate(_artCliente.codice)

                    ' The promotion cleanup above runs on its own connection after the procedure.
                    ' If it fails, an error is shown but the customer stays deleted.
                    Exit Sub
                Case 1
                    Msg.Err("Errore nell'eliminazione del Cliente", True, 0)
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Errors are formatted by GestioneErrori.TraceErr and shown to the user, not rethrown.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' METODO CHE SERVE PER ANNULLARE ANCHE LE PROMOZIONI COLLEGATE A QUESTO CLIENTE DALLE TABELLE PRMOMOZIONI
    ''' </summary>
    Private Sub eliminaPromozioniAssociate(ByVal codiceCliente As String)

        Dim connection As SqlConnection
        Dim query As String

        ' The connection is created before Try so that Finally can always hand it to KillConn,
        ' even when a blank code exits before opening it.
        connection = New SqlConnection()

        Try

            ' A blank or whitespace-only code skips the delete entirely.
            If codiceCliente.Trim = "" Then Exit Sub

            connection.ConnectionString = GestioneDB.CNS

            connection.Open()

            ' Single quotes are doubled, so a code O'B becomes 'O''B' inside the literal. The
            ' statement removes every promotion link row for that customer.
            query = "DELETE FROM PROMOZIONI_CLIENTI WHERE PROMOZIONI_CLIENTI.IDCLIENTE = '" & codiceCliente.Replace("'", "''") & "';"

            ' Nothing is passed as the transaction, so this delete stands on its own.
            GestioneDB.ExecCMD(connection, Nothing, query, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connection)
        End Try

    End Sub


    Private Sub bnRicercaCliente_Click(sender As System.Object, e As System.EventArgs) Handles _bnRicerca.Click
        Try
            ' The search form receives this form as caller, together with the CLIENTI table and
            ' the Cliente return kind.
            Dim ric As New Retail.Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General, "")
            ' ShowDialog blocks until the search closes, so the dispose and the hiding of the
            ' comune list run only afterwards.
            ric.ShowDialog(Me)
            ric.Dispose()
            _dgv_ListaComuni.Visible = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub bnInserisce_Click(sender As Object, e As System.EventArgs) Handles _bnInserisce.Click
        Dim query As String
        Dim outDato As Object
        Dim TrovatoDato As String
        Dim Result As String
        Try
            'VERIFICO LA PARTITA IVA
            _artCliente.piva = _txtIva.Text
            _artCliente.codfisc = _txtCodFiscale.Text
            TrovatoDato = ""
            ' Looks for another live customer with the same non-empty VAT number. The current code
            ' is excluded so that an update does not match its own row. Example: editing C1 while
            ' C2 (ELIMINATO = 0) has the same VAT returns C2. A blank VAT never matches because of
            ' PIVA <> ''.
            query = "SELECT TOP(1) ISNULL(ANACLIENTI.CODCLIENTE,'') FROM ANACLIENTI WHERE ANACLIENTI.PIVA = '" & _artCliente.piva.Replace("'", "''") & "' AND ANACLIENTI.PIVA <> '' AND ANACLIENTI.ELIMINATO = 0 AND ANACLIENTI.CODCLIENTE <> '" & _txtCodCliente.Text.Trim.Replace("'", "''") & "';"
            outDato = Nothing
            ExecCMDScalar_FAST(query, outDato)
            ' If no row is found, outDato stays Nothing, and ISNULL turns a null code into ''.
            ' Both cases count as not found.
            If Not (IsNothing(outDato)) Then
                TrovatoDato = CStr(outDato)
            End If
            If TrovatoDato.Trim <> "" Then
                ' Declining cancels the save; accepting moves on to the fiscal code check.
                If Not Msg.Question("ATTENZIONE!" & vbCrLf & "Partita IVA già presente in anagrafica." & vbCrLf & "Procedere comunque con il salvataggio?", True, 0) Then
                    Exit Sub
                End If
            End If
            'FINE CONTROLLO PARTITA IVA
            'VERIFICO CODICE FISCALE
            TrovatoDato = ""
            ' Same duplicate check as for the VAT number, applied to CODICEFISCALE.
            query = "SELECT TOP(1) ISNULL(ANACLIENTI.CODCLIENTE,'') FROM ANACLIENTI WHERE ANACLIENTI.CODICEFISCALE = '" & _artCliente.codfisc.Replace("'", "''") & "' AND ANACLIENTI.CODICEFISCALE <> '' AND ANACLIENTI.ELIMINATO = 0 AND ANACLIENTI.CODCLIENTE <> '" & _txtCodCliente.Text.Trim.Replace("'", "''") & "';"
            outDato = Nothing
            ExecCMDScalar_FAST(query, outDato)
            If Not (IsNothing(outDato)) Then
                TrovatoDato = CStr(outDato)
            End If
            If TrovatoDato.Trim <> "" Then
                If Not Msg.Question("ATTENZIONE!" & vbCrLf & "Codice Fiscale già presente in anagrafica." & vbCrLf & "Procedere comunque con il salvataggio?", True, 0) Then
                    Exit Sub
                End If
            End If
            'FINE CONTROLLO CODICE FISCALE
            If Not _chkSoggettoNonObbligato.Checked Then
                ' Unless the customer is flagged as not obliged, ADE_isOK returns an error text. A
                ' non-empty text is thrown and shown by the Catch below, which stops the save.
                Result = Me.ADE_isOK()
                If Result <> String.Empty Then Throw New Exception(Result)
            End If
            ' A recipient code shorter than 7 characters, including an empty one, triggers the
            ' Public Administration warning, and declining ends the save. AndAlso asks the
            ' question only when the code is short.
            If _NEWADD_txtCodDestinatario.Text.Trim.Length < 7 AndAlso Not Msg.Question("ATTENZIONE!" & vbCrLf & "Si sta salvando un Cliente per la Pubblica Amministrazione," & vbCrLf & "Alcuni controlli sui campi sono disabilitati" & vbCrLf & "Accertarsi della corretta Immissione dei valori prima di continuare," & vbCrLf & "Procedere con il salvataggio?", True, 0) Then Exit Sub
            ' The localized insert caption means a new customer; any other caption means an
            ' update.
            If _bnInserisce.Text = Localizzazione._DG("00150601") Then ' ...Inserisce
                proceduraDiInserimento()
            Else
                proceduraDiAggiornamento() ' ...Aggiorna
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub proceduraDiInserimento()
        Dim sqlC As SqlCommand

        sqlC = Nothing

        ' Or does not short-circuit, so both validations run even when the first one already
        ' fails.
        If CheckIsEmpty() Or CheckIsNotNumeric() Then Exit Sub

        Dim trans As SqlTransaction
        Dim errCode As Integer = 0

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()
            ' Every write up to Commit shares this transaction through sqlC, including the
            ' progressive id lookup inside InsertCliente.
            trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            sqlC = _conn.CreateCommand()

            ' InsertCliente catches its own exceptions and reports problems only through errCode,
            ' so the code must be checked before anything else is written.
            InsertCliente(sqlC, trans, errCode)
            If Not errCode = 0 Then
                trans.Rollback()
                Exit Sub
            End If

            If Not IsNothing(_matriceZFidelity) Then
                ' A fidelity entry with an empty codice is new: it is inserted and then linked to
                ' the customer through _codFidelity. Entries that already have a code are updated.
                ' Any nonzero errCode rolls back everything, including the customer row.
                For i As Integer = 0 To UBound(_matriceZFidelity)
                    If _matriceZFidelity(i).codice = "" Then
                        InsertFidelity(sqlC, trans, errCode, _matriceZFidelity(i))
                        If errCode <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                        InsertFidelityClienti(sqlC, trans, errCode, _codFidelity)
                        If errCode <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                    Else
                        UpdateFidelity(sqlC, trans, errCode, _matriceZFidelity(i))
                        If errCode <> 0 Then
                            trans.Rollback()
                            Exit Sub
                        End If
                    End If
                Next
            End If

            ' Entries queued for removal are deleted inside the same transaction.
            If Not IsNothing(_matriceFidelityToRemove) Then
                For i As Integer = 0 To UBound(_matriceFidelityToRemove)
                    DeleteFidelity(sqlC, trans, errCode, _matriceFidelityToRemove(i))
                    If errCode <> 0 Then
                        trans.Rollback()
                        Exit Sub
                    End If
                Next
            End If

            ' A False result from the billing cost handling also rolls back the whole insert.
            If Not (GestioneCostiFatturazione(sqlC, trans, False)) Then
                trans.Rollback()
                Exit Sub
            End If

            trans.Commit()

            ' After the commit the shared connection is released. The steps below use their own
            ' connections and are not covered by the transaction, so a failure there leaves the
            ' customer saved.
            KillConn(_conn)
            'ELIMINO E INSERISCO LE NUOVE PROMOZIONI
            eliminaPromozioniAssociate(_codCliente)
            ' Promotions are replaced by first deleting every link for _codCliente, which
            ' InsertCliente filled from the output parameter, and then inserting _IDPromozione.
            inserisciPromozioniAssociate(_IDPromozione, _codCliente)
            ' Excluded categories are rewritten the same way: cleared, then one call per grid row
            ' with the value of its first cell.
            deleteCategorieForFidelity()
            For i As Integer = 0 To _dgv_categorieEscluse.Rows.Count - 1
                Categorie_escluse_Fidelity(_codCliente, CStr(_dgv_categorieEscluse.Rows(i).Cells(0).Value))
            Next
            ' Resetting the fidelity arrays and code stops a later save from applying them again.
            _matriceZFidelity = Nothing
            _codFidelity = ""
            _matriceFidelityToRemove = Nothing
            Clear(_txtDenominazione, True)
            clearFidelityField()
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' This also covers exceptions raised after BeginTransaction. In ADO.NET, closing a
            ' connection with a pending transaction rolls that transaction back.
            If Not (IsNothing(_conn)) AndAlso _conn.State <> ConnectionState.Closed Then
                _conn.Close()
            End If
        End Try
    End Sub

#End Region

#Region "old methods and functions"

    ''' <summary>
    ''' Fills and runs SP_INSERT_CLIENTI on the caller's command and transaction, records the
    ''' counter, and stores the new code in _codCliente. Any exception is shown and turned into
    ''' errCode -1.
    ''' </summary>
    Private Sub InsertCliente(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer)
        Try
            With pCmd
                ' Clearing the parameters first is required because the same command is reused for
                ' every step of the insert.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                ' An empty short name is filled from the denominazione, which also changes the
                ' visible textbox.
                If _txtNomeBreve.Text = "" Then
                    _txtNomeBreve.Text = _txtDenominazione.Text
                End If

                'PARAMETRI FISSI PER OGNI TABELLA
                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' The progressive id is fetched on the same connection and transaction, so the
                ' lookup runs inside the uncommitted insert.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCodeCliente(_conn, trans), SqlDbType.NChar, 8)

                AddParameter(pCmd, "@cognome", ParameterDirection.Input, _txtCognome.Text, SqlDbType.VarChar, 100)

                AddParameter(pCmd, "@nome", ParameterDirection.Input, _txtNome.Text, SqlDbType.VarChar, 100)
                AddParameter(pCmd, "@via", ParameterDirection.Input, _txtVia.Text, SqlDbType.VarChar, 1000)
                'Cap, Comune e Provincia bloccano salvataggio
                If Trim(_txt_cap.Text) = String.Empty Then Throw New Exception("Inserire Il Cap")
                ' A missing CAP, comune or province throws before execution, and the Catch turns
                ' that into errCode -1 so the caller rolls back.
                If Trim(_txt_comune.Text) = String.Empty Then Throw New Exception("Inserire Il Comune")
                If Trim(_txt_prov.Text) = String.Empty Then Throw New Exception("Inserire la Provincia")

                ' With no stored comune code, creaComune supplies one; otherwise _codComune is
                ' sent.
                If _codComune = String.Empty Then
                    AddParameter(pCmd, "@codcomune", ParameterDirection.Input, creaComune(), SqlDbType.VarChar, 0)
                Else
                    AddParameter(pCmd, "@codcomune", ParameterDirection.Input, _codComune, SqlDbType.VarChar, 0)
                End If
                AddParameter(pCmd, "@telefono", ParameterDirection.Input, _txtTelefono.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@tipologiapagamento", ParameterDirection.Input, _cmbPagamenti.Text, SqlDbType.NVarChar, 0)
                AddParameter(pCmd, "@fax", ParameterDirection.Input, _txtFax.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@numerocellulare", ParameterDirection.Input, _txtCellulare.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@mail", ParameterDirection.Input, _txtMail.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@codfisc", ParameterDirection.Input, _txtCodFiscale.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@piva", ParameterDirection.Input, _txtIva.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 100)
                AddParameter(pCmd, "@nomebreve", ParameterDirection.Input, _txtNomeBreve.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@IBAN", ParameterDirection.Input, _txtIBan.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@IBANDESC", ParameterDirection.Input, _txtBanca.Text, SqlDbType.VarChar, 0)
                AddParameter(pCmd, "@web", ParameterDirection.Input, _txtWeb.Text, SqlDbType.VarChar, 0)
                ' An empty discount or surcharge is sent as 0. Otherwise SPCV converts the text
                ' before Double.Parse.
                If _txtSconto.Text.Equals("") Then
                    AddParameter(pCmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(pCmd, "@sconto", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtSconto.Text)), SqlDbType.Float, 0)
                End If
                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    AddParameter(pCmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtMaggiorazione.Text)), SqlDbType.Float, 0)
                End If
                If _txtAliqSconto.Text.Equals("") Then
                    AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    ' A rate above 100 shows an error, is sent as 0 and sets errCode -3, yet the
                    ' procedure still executes. The caller then sees -3 and rolls back. Example:
                    ' "150" gives CDec 150 > 100, so nothing is kept.
                    If CDec(_txtAliqSconto.Text) <= 100 Then
                        AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtAliqSconto.Text)), SqlDbType.Float, 0)
                    Else
                        Msg.Err("L'Aliquota non può superare il 100%", True, 0)
                        AddParameter(pCmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                        errCode = -3
                    End If
                End If
                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                Else
                    If CDec(_txtAliqMaggiorazione.Text) <= 100 Then
                        AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(GestioneStringhe.SPCV(_txtAliqMaggiorazione.Text)), SqlDbType.Float, 0)
                    Else
                        Msg.Err("L'Aliquota non può superare il 100%", True, 0)
                        AddParameter(pCmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float, 0)
                        errCode = -3
                    End If
                End If
                AddParameter(pCmd, "@note", ParameterDirection.Input, _txtNoteSensibili.Text, SqlDbType.NVarChar, 4000)
                AddParameter(pCmd, "@datadinascita", ParameterDirection.Input, _dtpDataDiNascita.Value, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@sessoM", ParameterDirection.Input, _rb_M.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@professione", ParameterDirection.Input, _cmb_professione.Text.Trim, SqlDbType.VarChar, 400)
                AddParameter(pCmd, "@inriordino", ParameterDirection.Input, _chkInRiordino.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@noninautomatico", ParameterDirection.Input, _chkNonInAutomatico.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@tipologiacliente", ParameterDirection.Input, _cmbTipologiaCliente.Text, SqlDbType.VarChar, 0)
                ' True when _artCliente, indexed by the selected nation code, yields a value below
                ' 2.
                Dim IsPersonaFisica As Boolean = _artCliente(_NEWADD_cbeNazione.A_CODICE) < 2
                AddParameter(pCmd, "@ADE_PersonaFisica", ParameterDirection.Input, IsPersonaFisica, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_SoggettoNonObbligatoFE", ParameterDirection.Input, _chkSoggettoNonObbligato.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_PaeseAssegnante", ParameterDirection.Input, _NEWADD_cbePaeseAssegnante.A_CODICE.ToUpper, SqlDbType.VarChar, 2)
                AddParameter(pCmd, "@ADE_NumeroCivico", ParameterDirection.Input, _NEWADD_txtN.Text, SqlDbType.VarChar, 8)
                AddParameter(pCmd, "@ADE_Nazione", ParameterDirection.Input, _NEWADD_cbeNazione.A_CODICE.ToUpper, SqlDbType.VarChar, 2)
                AddParameter(pCmd, "@ADE_CodiceDestinatario", ParameterDirection.Input, _NEWADD_txtCodDestinatario.Text.ToUpper, SqlDbType.VarChar, 7)
                ' The combo shows a description. GetEnumFromDescriptionAttribute maps it to an AdE
                ' enum member, and that member's name is sent, up to 4 characters.
                AddParameter(pCmd, "@ADE_CodeCondizionePagamento", ParameterDirection.Input, GetEnumFromDescriptionAttribute(Of AdE.CondizioniPagamentoType)(_NEWADD_cmbCondizione.Text).ToString, SqlDbType.VarChar, 4)
                AddParameter(pCmd, "@ADE_CodeModalitaPagamento", ParameterDirection.Input, GetEnumFromDescriptionAttribute(Of AdE.ModalitaPagamentoType)(_NEWADD_cmbModalita.Text).ToString, SqlDbType.VarChar, 4)
                AddParameter(pCmd, "@ADE_SpecificaStabileOrganizzazione", ParameterDirection.Input, _chkSTAORG.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_STAORG_Via", ParameterDirection.Input, _STAORG_txtVia.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_STAORG_NumeroCivico", ParameterDirection.Input, _STAORG_txtN.Text, SqlDbType.VarChar, 8)
                AddParameter(pCmd, "@ADE_STAORG_NomeComune", ParameterDirection.Input, _STAORG_txt_comune.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_STAORG_CAP", ParameterDirection.Input, _STAORG_txt_cap.Text, SqlDbType.VarChar, 5)
                AddParameter(pCmd, "@ADE_STAORG_Provincia", ParameterDirection.Input, _STAORG_txt_prov.Text.ToUpper, SqlDbType.VarChar, 2)
                AddParameter(pCmd, "@ADE_STAORG_Nazione", ParameterDirection.Input, _STAORG_cbeNazione.A_CODICE.ToUpper, SqlDbType.VarChar, 2)
                AddParameter(pCmd, "@ADE_SpecificaRappresentanteFiscale", ParameterDirection.Input, _chkRAPFIS.Checked, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_RAPFIS_Denominazione", ParameterDirection.Input, _RAPFIS_txtDenominazione.Text, SqlDbType.VarChar, 80)
                AddParameter(pCmd, "@ADE_RAPFIS_Cognome", ParameterDirection.Input, _RAPFIS_txtCognome.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_RAPFIS_Nome", ParameterDirection.Input, _RAPFIS_txtNome.Text, SqlDbType.VarChar, 60)
                AddParameter(pCmd, "@ADE_RAPFIS_IdCodice", ParameterDirection.Input, _RAPFIS_txtIdCodice.Text, SqlDbType.VarChar, 28)
                AddParameter(pCmd, "@ADE_RAPFIS_Nazione", ParameterDirection.Input, _RAPFIS_cbePaeseAssegnante.A_CODICE.ToUpper, SqlDbType.VarChar, 2)
                AddParameter(pCmd, "@NO_ADE_MODALITY_Pagamento", ParameterDirection.Input, noAdEPagamenti(), SqlDbType.Bit, 0)
                AddParameter(pCmd, "@ADE_ASSOCIAZIONE", ParameterDirection.Input, _chkAssociazione.Checked, SqlDbType.Bit, 0)
                ' The procedure writes the new customer code into this output parameter.
                Dim CODE As SqlParameter = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
                ' The counter call reuses the same command and transaction with only @count, and
                ' CommandType remains StoredProcedure.
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATORECLIENTI"
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount.ToString, SqlDbType.Int, 0)
                .ExecuteNonQuery()
                ' CODE keeps its output value after Parameters.Clear because the SqlParameter
                ' object holds it, so it can be read after the counter update.
                _codCliente = CStr(CODE.Value)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' -1 tells proceduraDiInserimento to roll back.
            errCode = -1
            Exit Sub
        End Try
    End Sub

#End Region

End Class
