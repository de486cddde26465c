' Persists a customer edited on this form together with its fidelity cards. The four fidelity
' helpers share one SqlCommand and one SqlTransaction passed in by the caller, and each helper
' replaces the command text and parameters on every call. None of them throws: each reports
' failure through the ByRef errCode, where -1 means an exception was shown and -2 means no row was
' affected. The caller rolls back as soon as errCode is nonzero. InsertFidelity leaves the new
' card code in the form field _codFidelity, and the caller feeds that code straight into
' InsertFidelityClienti to link the card to the current customer.
Imports System.Data.SqlClient
Imports Retail.CommonForm
Imports Retail.Mathematics.Decimals

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "DImension"

    'Fidelity

#End Region

#Region "Function"

#Region "FIDELITY"

    ''' <summary>
    ''' Creates one card through SP_INSERT_FIDELITY inside the caller's transaction. On success the
    ''' code assigned by the procedure is left in _codFidelity. errCode is only ever set to -1 here
    ''' and never reset, so callers must start it at 0.
    ''' </summary>
    Private Sub InsertFidelity(ByRef pCmd As SqlCommand, _
                               ByRef trans As SqlTransaction, _
                               ByRef errCode As Integer, _
                               ByVal fidelity As _Strutture.Fidelity)

        Try
            With pCmd
                ' The same command object is reused for every step of the save, so leftover
                ' parameters from the previous procedure would be sent again without this clear.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@euro", ParameterDirection.Input, fidelity.euro, SqlDbType.Float, 0)
                AddParameter(pCmd, "@punti", ParameterDirection.Input, fidelity.punti, SqlDbType.Float, 0)
                ' Unlike the Float amounts, valoreCorrente is passed through the decimal helper
                ' with precision 18 and scale 9.
                pCmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@valoreCorrente", fidelity.valoreCorrente, 18, 9, 0))
                AddParameter(pCmd, "@fidoMassimo", ParameterDirection.Input, fidelity.fidoMassimo, SqlDbType.Float, 0)
                AddParameter(pCmd, "@validitaPeriodica", ParameterDirection.Input, fidelity.validitaPeriodica, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@inizioValidita", ParameterDirection.Input, fidelity.inizioValidita, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@fineValidita", ParameterDirection.Input, fidelity.fineValidita, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@idTipologia", ParameterDirection.Input, fidelity.idTipologia, SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@idUnita", ParameterDirection.Input, fidelity.idUnita, SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@immagine", ParameterDirection.Input, fidelity.immagine, SqlDbType.NVarChar, 255)
                AddParameter(pCmd, "@bonus", ParameterDirection.Input, fidelity.bonus, SqlDbType.Float, 0)
                AddParameter(pCmd, "@sogliaBonus", ParameterDirection.Input, fidelity.sogliaBonus, SqlDbType.Float, 0)
                AddParameter(pCmd, "@ripetitivo", ParameterDirection.Input, fidelity.ripetitivo, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@stampaTagliando", ParameterDirection.Input, fidelity.stampaTagliando, SqlDbType.Bit, 0)

                AddParameter(pCmd, "@barcode", ParameterDirection.Input, fidelity.barcode, SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@barcode2D", ParameterDirection.Input, fidelity.barcode2D, SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@improntaBiometrica", ParameterDirection.Input, fidelity.improntaBiometrica, SqlDbType.NVarChar, 50)

                ' This parameter carries the same company value as @keyaz, but it is declared 16
                ' characters wide instead of 3.
                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@utente", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                ' The initial empty value is only a placeholder; the code is read from this
                ' parameter after execution.
                Dim parCode As SqlParameter = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                '--***************************************************************
                'Aggiunta parametro password per DataService per integrazione ShopRelax
                '--***************************************************************
                AddParameter(pCmd, "@password", ParameterDirection.Input, fidelity.ShopRelaxPassword.Trim, SqlDbType.NVarChar, 255)

                ' The affected-row count is not checked here, so only an exception marks the
                ' insert as failed.
                .ExecuteNonQuery()
                ' Every insert overwrites this field, so it holds only the code of the most recent
                ' card inserted.
                _codFidelity = parCode.Value

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Links the card code passed in to the customer code held in the form field _codCliente. If
    ''' the procedure affects zero rows, a localized message naming the table is shown and errCode
    ''' is set to -2.
    ''' </summary>
    Private Sub InsertFidelityClienti(ByRef pCmd As SqlCommand, _
                                      ByRef trans As SqlTransaction, _
                                      ByRef errCode As Integer, _
                                      ByVal codice As String)

        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FIDELITY_CLIENTI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

                ' The customer comes from form state rather than a parameter, so _codCliente must
                ' already be set before this runs.
                AddParameter(pCmd, "@codecliente", ParameterDirection.Input, _codCliente, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codefidelity", ParameterDirection.Input, codice, SqlDbType.NChar, 16)

                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)

                If .ExecuteNonQuery = 0 Then
                    Call Msg.Err(Localizzazione._DG("88880503") & " FIDELITY_CLIENTI", True, 0)
                    errCode = -2
                End If
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites an existing card identified by fidelity.codice with the same fields the insert
    ''' sends. Root, operator and workstation values are not passed, and no code is returned.
    ''' </summary>
    Private Sub UpdateFidelity(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal fidelity As _Strutture.Fidelity)

        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_UPDATE_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@code", ParameterDirection.Input, fidelity.codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@euro", ParameterDirection.Input, fidelity.euro, SqlDbType.Float, 0)
                AddParameter(pCmd, "@punti", ParameterDirection.Input, fidelity.punti, SqlDbType.Float, 0)
                pCmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@valoreCorrente", fidelity.valoreCorrente, 18, 9, 0))
                AddParameter(pCmd, "@fidoMassimo", ParameterDirection.Input, fidelity.fidoMassimo, SqlDbType.Float, 0)
                AddParameter(pCmd, "@validitaPeriodica", ParameterDirection.Input, fidelity.validitaPeriodica, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@inizioValidita", ParameterDirection.Input, fidelity.inizioValidita, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@fineValidita", ParameterDirection.Input, fidelity.fineValidita, SqlDbType.SmallDateTime, 0)
                AddParameter(pCmd, "@idTipologia", ParameterDirection.Input, fidelity.idTipologia, SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@idUnita", ParameterDirection.Input, fidelity.idUnita, SqlDbType.TinyInt, 0)
                AddParameter(pCmd, "@immagine", ParameterDirection.Input, fidelity.immagine, SqlDbType.NVarChar, 255)
                AddParameter(pCmd, "@bonus", ParameterDirection.Input, fidelity.bonus, SqlDbType.Float, 0)
                AddParameter(pCmd, "@sogliaBonus", ParameterDirection.Input, fidelity.sogliaBonus, SqlDbType.Float, 0)
                AddParameter(pCmd, "@ripetitivo", ParameterDirection.Input, fidelity.ripetitivo, SqlDbType.Bit, 0)
                AddParameter(pCmd, "@stampaTagliando", ParameterDirection.Input, fidelity.stampaTagliando, SqlDbType.Bit, 0)

                AddParameter(pCmd, "@barcode", ParameterDirection.Input, fidelity.barcode, SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@barcode2D", ParameterDirection.Input, fidelity.barcode2D, SqlDbType.NVarChar, 50)
                AddParameter(pCmd, "@improntaBiometrica", ParameterDirection.Input, fidelity.improntaBiometrica, SqlDbType.NVarChar, 50)

                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)

                '--***************************************************************
                'Aggiunta parametro password per DataService per integrazione ShopRelax
                '--***************************************************************
                AddParameter(pCmd, "@password", ParameterDirection.Input, fidelity.ShopRelaxPassword.Trim, SqlDbType.NVarChar, 255)

                ' Zero affected rows, for example when no card has that code, counts as a failure
                ' and leads the caller to roll back.
                If .ExecuteNonQuery = 0 Then
                    Call Msg.Err(Localizzazione._DG("88880504") & " FIDELITY", True, 0)
                    errCode = -2
                End If
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Removes a card by its code. The affected-row count is ignored, so deleting a code that no
    ''' longer exists is not treated as an error.
    ''' </summary>
    Private Sub DeleteFidelity(ByRef pCmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Integer, ByVal codice As String)

        Try
            With pCmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_DELETE_FIDELITY"
                .CommandType = CommandType.StoredProcedure

                AddParameter(pCmd, "@code", ParameterDirection.Input, codice, SqlDbType.NChar, 16)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            errCode = -1
        End Try

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Saves the customer, cards and billing costs in one transaction. Promotions, category
    ''' exclusions and the form reset run only after the commit.
    ''' </summary>
    Private Sub proceduraDiAggiornamento()

        Dim pCmd As SqlCommand = Nothing
        ' Nothing is opened if validation fails. Or, unlike OrElse, evaluates both checks every
        ' time.
        If CheckIsEmpty() Or CheckIsNotNumeric() Then Exit Sub

        Try

            Dim trans As SqlTransaction
            Dim errCode As Integer = 0

            ' An existing connection object is reused, but its connection string is reset from
            ' GestioneDB.CNS(0) on every save.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            trans = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            pCmd = _conn.CreateCommand()

            'CLIENTE
            UpdateCliente(pCmd, trans, errCode)
            ' Every step is followed by the same pattern: roll back and leave. Exit Sub inside Try
            ' still runs the Finally block, which closes the connection.
            If errCode <> 0 Then trans.Rollback() : Exit Sub

            'FIDELITY
            If Not IsNothing(_matriceZFidelity) Then

                ' An empty codice marks a card that is not yet stored. For example, with two cards
                ' whose codes are "" and "F1", the first is inserted and linked and the second is
                ' updated.
                For i As Integer = 0 To UBound(_matriceZFidelity)
                    ''--- INSERT
                    If _matriceZFidelity(i).codice = "" Then

                        InsertFidelity(pCmd, trans, errCode, _matriceZFidelity(i))
                        If errCode <> 0 Then trans.Rollback() : Exit Sub

                        ' This must immediately follow InsertFidelity, because _codFidelity is
                        ' replaced by the next insert in the loop.
                        InsertFidelityClienti(pCmd, trans, errCode, _codFidelity)
                        If errCode <> 0 Then trans.Rollback() : Exit Sub

                        ''--- UPDATE
                    Else
                        UpdateFidelity(pCmd, trans, errCode, _matriceZFidelity(i))
                        If errCode <> 0 Then trans.Rollback() : Exit Sub
                    End If
                Next
            End If

            ' Holds the codes of cards removed on the form; they are deleted only after all
            ' inserts and updates have succeeded.
            If Not IsNothing(_matriceFidelityToRemove) Then
                For i As Integer = 0 To UBound(_matriceFidelityToRemove)
                    DeleteFidelity(pCmd, trans, errCode, _matriceFidelityToRemove(i))
                    If errCode <> 0 Then trans.Rollback() : Exit Sub
                Next
            End If

            ' Billing costs are saved in the same transaction, and a False result rolls back
            ' everything done above.
            If Not GestioneCostiFatturazione(pCmd, trans, False) Then
                trans.Rollback() : Exit Sub
            End If

            ' Only once this commit succeeds are the customer, cards and billing costs stored.
            trans.Commit()
            GestioneDB.KillConn(_conn)

            'PROMOZIONE
            Call eliminaPromozioniAssociate(_codCliente)
            Call inserisciPromozioniAssociate(_IDPromozione, _codCliente)

            Call deleteCategorieForFidelity()

            ' One exclusion is written per grid row, using the value of the first cell converted
            ' to a string.
            For i As Integer = 0 To _dgv_categorieEscluse.Rows.Count - 1
                Call Categorie_escluse_Fidelity(_codCliente, CStr(_dgv_categorieEscluse.Rows(i).Cells(0).Value))
            Next

            ' Pending card changes are dropped so that a following save does not insert or delete
            ' the same cards again.
            _matriceZFidelity = Nothing
            _codFidelity = ""
            _matriceFidelityToRemove = Nothing
            _bnInserisce.Text = Localizzazione._DG("00150537")
            _bnAnnulla.Text = Localizzazione._DG("00150538")
            Clear(_txtDenominazione, True)
            clearFidelityField()
            Exit Sub

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

    End Sub

End Class
