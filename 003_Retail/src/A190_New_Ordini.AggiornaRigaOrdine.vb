' Extends the order-entry form with the database writes for a single order row and the dialogs
' that add products to the order. Each row update opens its own connection from GestioneDB.CNS(0),
' fills a SqlParameter array, runs a stored procedure through GestioneDB.EseguiSPInTransazione and
' reads back an @esito bit. On success the order totals the procedure returns are rounded to nine
' decimals and written into the form caption. Update errors are rethrown to the caller, while the
' dialog, settings and grid handlers show errors through Msg.Err and carry on. The grid handlers
' pass a row's product code through returnArtSingolo before raising
' richiestaAperturaRemotaAnagraficaProdotto, and the setting read by selectImpostazioniGenerali is
' handed to the new-product dialog.
Imports System.Data.SqlClient


Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

#Region "Variabili"


    'frm per insert nuovo articolo 

#End Region


#Region "Eventi"

    'evento che identifica la richiesta di apertura dell'anagrafica prodotto

#End Region

#Region "Property"

#End Region

#Region "Funzioni"


    Private Function aggiornaRigaOrdine(ByVal idRiga As Long, ByVal qtamodificata As Decimal, ByVal prezzo As Decimal, ByVal prezzoVen As Decimal, _
                                    ByVal scontoAssoluto As Decimal, ByVal scontoPerc As Decimal, _
                                    ByVal modificaPrezziAnagrafica As Byte) As Boolean

        Dim conn As New SqlConnection()
        Dim esito As Boolean = False
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' Par(21) gives 22 slots, indices 0 to 21, because VB takes the upper bound. Outputs
            ' are read back by position below, so reordering these entries means changing every
            ' Par(n) read that follows.
            Dim Par(21) As SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.BigInt, 0)
            Par(1) = GestioneDB.GetParDecimal__IN("@qtamodificata", qtamodificata, 18, 9, 0)
            Par(2) = GestioneDB.GetParDecimal_OUT("@rigo", 0, 18, 9, 0)
            Par(3) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt, 0)
            Par(4) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            Par(5) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            Par(6) = GestioneDB.GetParDecimal__IN("@prezzo", prezzo, 18, 9, 0)
            Par(7) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            Par(8) = GestioneDB.GetParDecimal_OUT("@totaleOrdine", 0, 18, 9, 0)
            Par(9) = GestioneDB.GetPar_OUT("@totaleRighe", 0, SqlDbType.Int, 0)
            Par(10) = GestioneDB.GetParDecimal__IN("@prezzoVen", prezzoVen, 18, 9, 0)
            Par(11) = GestioneDB.GetPar__IN("@modPrzAna", modificaPrezziAnagrafica, SqlDbType.TinyInt, 0)
            Par(12) = GestioneDB.GetParDecimal_OUT("@conf", 0, 18, 9, 0)
            Par(13) = GestioneDB.GetParDecimal_OUT("@kg", 0, 18, 9, 0)
            Par(14) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int, 0)
            ' This method always sends @modificato as True, and @decimali carries the form's
            ' price-decimals setting.
            Par(15) = GestioneDB.GetPar__IN("@modificato", True, SqlDbType.Bit, 0)
            Par(16) = GestioneDB.GetParDecimal_OUT("@totaleKG", 0, 18, 9, 0)
            Par(17) = GestioneDB.GetParDecimal_OUT("@totaleOrdineVendita", 0, 18, 9, 0)
            Par(18) = GestioneDB.GetParDecimal__IN("@scontoAssoluto", scontoAssoluto, 18, 9, 0)
            Par(19) = GestioneDB.GetParDecimal__IN("@scontoPerc", scontoPerc, 18, 9, 0)
            Par(20) = GestioneDB.GetParDecimal_OUT("@prezzoAcqNetto", 0, 18, 9, 0)
            Par(21) = GestioneDB.GetParDecimal_OUT("@rigoVendite", 0, 18, 9, 0)


            'eseguo la query 
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_UPDATE_RIGA_ORDINE", Par, 0)
            ' The output Bit starts as False, so the row counts as updated only when the procedure
            ' sets it to true.
            esito = Par(7).Value

            'se ho aggiornato correttamente la riga ordine setto le variabili targate 
            If esito Then
                'imposto i valori della riga
                _qta = qtamodificata
                _prezzo = prezzo
                _prezzoVendita = prezzoVen
                ' Outputs are declared decimal(18,9), so rounding to nine places away from zero
                ' keeps them at that scale. A midpoint such as 2.0000000005 would become
                ' 2.000000001.
                _totaleRiga = Math.Round(CDec(Par(2).Value), 9, MidpointRounding.AwayFromZero)
                _totaleRigaVendita = Math.Round(CDec(Par(21).Value), 9, MidpointRounding.AwayFromZero)
                _scontoAssoluto = scontoAssoluto
                _scontoperc = scontoPerc
                _przAcqNetto = Math.Round(CDec(Par(20).Value), 9, MidpointRounding.AwayFromZero)
                'setto totale conf e kg se presenti altrimenti setto i valori di default
                _totaleConf = Math.Round(CDec(Par(12).Value), 9, MidpointRounding.AwayFromZero)
                ' The caption that follows is built from outputs 8, 17, 9 and 16. The format
                ' "0.#########" drops trailing zeros, so a total of 125.500000000 shows as 125.5
                ' and 40 shows as 40.
                _totaleKg = Math.Round(CDec(Par(13).Value), 9, MidpointRounding.AwayFromZero)
                'setto il tootale ordine aquisto e vendita, il totale righe e il totale kg 
                Me.Text = "         Totale Ordine Acquisto : €. " & Format(Math.Round(CDec(Par(8).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & _
                          "     Totale Ordine Vendita : €. " & Format(Math.Round(CDec(Par(17).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & "     Totale Righe : " & CInt(Par(9).Value) & _
                          "     Totale Kg : " & Format(Math.Round(CDec(Par(16).Value), 9, MidpointRounding.AwayFromZero), "0.#########")
            End If

        Catch ex As Exception
            ' The exception is passed upward, so each caller decides how database errors are
            ' reported.
            Throw ex
        Finally
            ' Finally runs on success, on a False result and on error, so the connection opened
            ' above is always handed to KillConn.
            GestioneDB.KillConn(conn)
        End Try

        Return esito


    End Function

    ''' <summary>
    ''' aggiorna il cliente della riga ordine
    ''' </summary>
    ''' <param name="idRiga">identificativo riga</param>
    ''' <param name="codCliente">codice cliente</param>
    ''' <returns>true se l'update è andato a buon fine, false in caso contrario</returns>
    ''' <remarks></remarks>
    Private Function aggiornaClienteRigaOrdine(ByVal idRiga As Long, ByVal codCliente As String) As Boolean

        Dim conn As New SqlConnection()
        Dim esito As Boolean = False
        Try

            ' Like the other updates, it opens a fresh connection per call instead of reusing one
            ' held by the form.
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim Par(4) As SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.BigInt, 0)
            ' The customer code travels as NChar(16), the same width used for the operator code.
            Par(1) = GestioneDB.GetPar__IN("@codCliente", codCliente, SqlDbType.NChar, 16)
            Par(2) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            Par(3) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            Par(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)

            'eseguo la query 
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_UPDATE_CLIENTE_FOR_RIGA_ORDINE", Par, 0)
            ' Only @esito is read here. No totals or form fields change, so the caption keeps the
            ' totals it showed before.
            esito = Par(4).Value

        Catch ex As Exception
            ' Errors propagate to the caller, matching aggiornaRigaOrdine.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return esito


    End Function

    ''' <summary>
    ''' AGGIORNA L'UNITA DELLA RIGA ORDINE
    ''' </summary>
    ''' <param name="idRiga">identificativo riga</param>
    ''' <param name="idUnita">unita articolo </param>
    ''' <returns>
    ''' TRUE SE L'AGGIORNAMENTO è STATO ESEGUITO
    ''' FALSE SE è STATO RISCONTRATO UN ERRORE
    ''' </returns>
    ''' <remarks></remarks>
    Private Function aggiornaUnitaRigaOrdine(ByVal idRiga As Long, ByVal idUnita As Byte, ByRef rigo As Decimal, ByRef kg As Decimal, ByRef conf As Decimal) As Boolean

        ' The new row total, packages and kilograms go back through the ByRef arguments rigo, conf
        ' and kg rather than through form fields. They are written only when @esito is True; on
        ' False the caller's variables keep the values it passed in.
        Dim conn As New SqlConnection()
        Dim esito As Boolean = False
        Try

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' There are 13 parameters, indices 0 to 12. The outputs at 5 through 12 are read by
            ' index below.
            Dim Par(12) As SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.BigInt, 0)
            Par(1) = GestioneDB.GetPar__IN("@idUnita", idUnita, SqlDbType.TinyInt, 0)
            Par(2) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt, 0)
            Par(3) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            Par(4) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            Par(5) = GestioneDB.GetParDecimal_OUT("@rigo", 0, 18, 9, 0)
            Par(6) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            Par(7) = GestioneDB.GetParDecimal_OUT("@totaleOrdine", 0, 18, 9, 0)
            Par(8) = GestioneDB.GetPar_OUT("@totaleRighe", 0, SqlDbType.Int, 0)
            Par(9) = GestioneDB.GetParDecimal_OUT("@conf", 0, 18, 9, 0)
            Par(10) = GestioneDB.GetParDecimal_OUT("@kg", 0, 18, 9, 0)
            Par(11) = GestioneDB.GetParDecimal_OUT("@totaleKG", 0, 18, 9, 0)
            Par(12) = GestioneDB.GetParDecimal_OUT("@totaleOrdineVendita", 0, 18, 9, 0)

            'eseguo la query 
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_UPDATE_UNITA_FOR_RIGA_ORDINE", Par, 0)
            ' A False flag skips every assignment that follows, including the caption.
            esito = Par(6).Value

            'se ho aggiornato correttamente la riga ordine setto le variabili targate 
            If esito Then
                'imposto i valori della riga
                rigo = Math.Round(CDec(Par(5).Value), 9, MidpointRounding.AwayFromZero)
                'setto totale conf e kg se presenti altrimenti setto i valori di default
                conf = Math.Round(CDec(Par(9).Value), 9, MidpointRounding.AwayFromZero)
                ' The caption that follows has the same layout as in aggiornaRigaOrdine, but its
                ' totals come from indices 7, 12, 8 and 11 of this shorter array.
                kg = Math.Round(CDec(Par(10).Value), 9, MidpointRounding.AwayFromZero)
                'setto il tootale ordine aquisto e vendita, il totale righe e il totale kg                
                Me.Text = "         Totale Ordine Acquisto : €. " & Format(Math.Round(CDec(Par(7).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & _
                "     Totale Ordine Vendita : €. " & Format(Math.Round(CDec(Par(12).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & "     Totale Righe : " & CInt(Par(8).Value) & _
                "     Totale Kg : " & Format(Math.Round(CDec(Par(11).Value), 9, MidpointRounding.AwayFromZero), "0.#########")
            End If

        Catch ex As Exception
            ' Rethrown, so the caller sees database errors directly.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return esito


    End Function


    ''' <summary>
    ''' aggiorna la riga dell'ordine incrementandola della quantita inserita 
    ''' </summary>
    ''' <remarks></remarks>
    Private Function aumentaQtaRigaOrdine(ByVal idRiga As Long, ByVal qtamodificata As Decimal, ByVal prezzo As Decimal, ByVal prezzoVen As Decimal, _
                                    ByVal scontoAssoluto As Decimal, ByVal scontoPerc As Decimal, _
                        ByVal modificaPrezziAnagrafica As Byte) As Boolean
    
        ' Builds the same 22 parameters and calls the same procedure as aggiornaRigaOrdine, and
        ' the procedure decides what @qtamodificata means. On this side, success only refreshes
        ' the caption totals. _qta, _prezzo, _totaleRiga and the other row fields are left
        ' untouched, so they do not reflect this change.
        Dim conn As New SqlConnection()
        Dim esito As Boolean = False
        Try

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim Par(21) As SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.BigInt, 0)
            Par(1) = GestioneDB.GetParDecimal__IN("@qtamodificata", qtamodificata, 18, 9, 0)
            Par(2) = GestioneDB.GetParDecimal_OUT("@rigo", 0, 18, 9, 0)
            Par(3) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt, 0)
            Par(4) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            Par(5) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            Par(6) = GestioneDB.GetParDecimal__IN("@prezzo", prezzo, 18, 9, 0)
            Par(7) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            Par(8) = GestioneDB.GetParDecimal_OUT("@totaleOrdine", 0, 18, 9, 0)
            Par(9) = GestioneDB.GetPar_OUT("@totaleRighe", 0, SqlDbType.Int, 0)
            Par(10) = GestioneDB.GetParDecimal__IN("@prezzoVen", prezzoVen, 18, 9, 0)
            Par(11) = GestioneDB.GetPar__IN("@modPrzAna", modificaPrezziAnagrafica, SqlDbType.TinyInt, 0)
            Par(12) = GestioneDB.GetParDecimal_OUT("@conf", 0, 18, 9, 0)
            Par(13) = GestioneDB.GetParDecimal_OUT("@kg", 0, 18, 9, 0)
            Par(14) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int, 0)
            Par(15) = GestioneDB.GetPar__IN("@modificato", True, SqlDbType.Bit, 0)
            Par(16) = GestioneDB.GetParDecimal_OUT("@totaleKG", 0, 18, 9, 0)
            Par(17) = GestioneDB.GetParDecimal_OUT("@totaleOrdineVendita", 0, 18, 9, 0)
            Par(18) = GestioneDB.GetParDecimal__IN("@scontoAssoluto", scontoAssoluto, 18, 9, 0)
            Par(19) = GestioneDB.GetParDecimal__IN("@scontoPerc", scontoPerc, 18, 9, 0)
            Par(20) = GestioneDB.GetParDecimal_OUT("@prezzoAcqNetto", 0, 18, 9, 0)
            Par(21) = GestioneDB.GetParDecimal_OUT("@rigoVendite", 0, 18, 9, 0)

            'eseguo la query 
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_UPDATE_RIGA_ORDINE", Par, 0)
            ' Same output index as in aggiornaRigaOrdine, because the array layout is identical.
            esito = Par(7).Value

            'se ho aggiornato correttamente la riga ordine aggiorno i totali
            If esito Then
                'setto il tootale ordine aquisto e vendita, il totale righe e il totale kg
                Me.Text = "         Totale Ordine Acquisto : €. " & Format(Math.Round(CDec(Par(8).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & _
                          "     Totale Ordine Vendita : €. " & Format(Math.Round(CDec(Par(17).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & "     Totale Righe : " & CInt(Par(9).Value) & _
                          "     Totale Kg : " & Format(Math.Round(CDec(Par(16).Value), 9, MidpointRounding.AwayFromZero), "0.#########")
            End If
            
        Catch ex As Exception
            ' Errors go to the caller as in the other update functions.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return esito

    End Function


    ''' <summary>
    ''' Crea un nuovo prodotto che non è presente in anagrafica
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub creaNuovoProdottoAnagrafica()
        ' Opens the A196 dialog with the supplier code, the typed code, barcode and description,
        ' the price decimals and the pricing settings, including _invioNewProdottiTabacchi. If the
        ' user confirms, the product code, supplier product code and purchase price the dialog
        ' exposes are passed to insertProdottoInOrdine.
        Try

            ' ''PER PRIMA COSA APRO LA FORM PER L'INDICIZZAZIONE
            frmInsertProdottoanagrafica = New A196_New_Ordini_Insert_Anagrafica_Prodotto(Me, Nothing, 0, 0, _codFornitore, _txt_codice.Text, _
                                                                                         _txt_barcode.Text, _txt_descrizione.Text, _decimaliPrz, _
                                                                                         _invioNewProdottiTabacchi, _calcoloPrezziPerc, _calcoloPrezzi, True)
            ' ShowDialog blocks until the dialog closes, so its result fields are ready to read on
            ' the next line.
            frmInsertProdottoanagrafica.ShowDialog(Me)

            ' A cancelled dialog inserts nothing, but the Finally block still clears the search
            ' boxes.
            If Not frmInsertProdottoanagrafica._bnAnnulla Then
                insertProdottoInOrdine(frmInsertProdottoanagrafica._codiceProdotto, frmInsertProdottoanagrafica._codiceProdottoFornitore, _
    frmInsertProdottoanagrafica._przAcquisto, False)
            End If

        Catch ex As Exception
            ' Failures from the dialog or from the insert are shown to the user, not rethrown.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The dialog is disposed and the shared field is cleared whether the user confirmed,
            ' cancelled or hit an error. This lets the next call build a fresh instance.
            If Not IsNothing(frmInsertProdottoanagrafica) Then frmInsertProdottoanagrafica.Dispose()
            frmInsertProdottoanagrafica = Nothing
            ' Emptying the three search boxes means the next search starts from blank input.
            _txt_barcode.Text = ""
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Associa barcode a un prodotto gia presente un anagrafica
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub associaBcAProdottoAnagrafica()
        ' Follows the same flow as creaNuovoProdottoAnagrafica. The A201 dialog receives only the
        ' barcode, the supplier code and the multi-supplier flag, and the product it returns is
        ' inserted with the same three values.
        Try

            ' ''PER PRIMA COSA APRO LA FORM PER L'INDICIZZAZIONE
            frmAssociaBc = New A201_New_Ordini_AssociaBarcode(Me, Nothing, 0, 0, _txt_barcode.Text, _codFornitore, _abilitaMultiFornitori)
            frmAssociaBc.ShowDialog(Me)

            If Not frmAssociaBc._bnAnnulla Then
                insertProdottoInOrdine(frmAssociaBc._codiceProdotto, frmAssociaBc._codiceProdottoFornitore, _
frmAssociaBc._przAcquisto, False)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Cleanup mirrors creaNuovoProdottoAnagrafica, running after confirmation,
            ' cancellation or error.
            If Not IsNothing(frmAssociaBc) Then frmAssociaBc.Dispose()
            frmAssociaBc = Nothing
            _txt_barcode.Text = ""
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
        End Try

    End Sub


#End Region

#Region "SP"
    Private Sub selectImpostazioniGenerali()

        Dim conn As New SqlConnection()
        Try

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim Par(4) As SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar_OUT("@categoria", "", SqlDbType.VarChar, 200)
            Par(1) = GestioneDB.GetPar_OUT("@percorsoLogista", "", SqlDbType.VarChar, 8000)
            Par(2) = GestioneDB.GetPar_OUT("@Fornitore", "", SqlDbType.VarChar, 200)
            Par(3) = GestioneDB.GetPar_OUT("@Articolo", "", SqlDbType.VarChar, 100)
            Par(4) = GestioneDB.GetPar_OUT("@statoInvioNewProdotti", "", SqlDbType.Char, 1)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", Par, 0)
            ' The other four outputs are fetched but not stored by this method.
            _invioNewProdottiTabacchi = Par(4).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub


#End Region

#Region "eventi"

    ''' <summary>
    ''' Both add-product buttons share this handler. The dialog opens when either the code box or
    ''' the description box holds text, so an empty code with a filled description still opens it.
    ''' </summary>
    Private Sub _bn_addProdottoCod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_addProdottoDesc.Click, _bn_addProdottoCod.Click
        Try
            If ((_txt_codice.Text <> String.Empty) Or (_txt_descrizione.Text <> String.Empty)) Then
                creaNuovoProdottoAnagrafica()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Handles keys for both row grids. For order type 3 it returns before any handling, including
    ''' the focus shortcut below.
    ''' </summary>
    Private Sub _dgv_righe_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_righeMAXI.KeyDown, _dgv_righe.KeyDown
        Dim dgv As DataGridView = Nothing

        Try

            dgv = CType(sender, DataGridView)

            'se il tipo ordine è di DISMISSIONI UNIVOCHE accodo direttamente 
            If _tipoOrdine = 3 Then Exit Sub

            ' Enter on the btnAnagrafica column suppresses the key press so the grid does not move
            ' down a row. It then requests the product card for the article of the current row.
            If e.KeyData = Keys.Enter Then
                If dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnAnagrafica" Then
                    e.SuppressKeyPress = True
                    RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(returnArtSingolo(dgv.Item("codProdotto",
                                                                                                dgv.CurrentCell.RowIndex).Value), True)
                End If
            End If


            ' A value of -1 switches the shortcut off. Otherwise the key whose code matches the
            ' stored value sends focus back to _lastNameControlFocus.
            If (_focusOnRicercaEnable) And (_buttonPressedOnCellGridForFocus <> -1) Then
                If e.KeyValue = _buttonPressedOnCellGridForFocus Then
                    _lastNameControlFocus.Focus()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Only the local reference is cleared; the grid itself is not disposed.
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Serves both grids and, like the key handler, does nothing for order type 3.
    ''' </summary>
    Private Sub _dgv_righe_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righeMAXI.CellContentClick, _dgv_righe.CellContentClick
        Dim dgv As DataGridView = Nothing

        Try


            dgv = CType(sender, DataGridView)

            'se il tipo ordine è di DISMISSIONI UNIVOCHE accodo direttamente 
            If _tipoOrdine = 3 Then Exit Sub

            ' Only button columns on data rows react, since RowIndex -1 is the header. The code is
            ' then read from the grid's current row.
            If (TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And e.RowIndex <> -1) Then

                RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(returnArtSingolo(dgv.Item("codProdotto",
                                                                                                dgv.CurrentCell.RowIndex).Value), True)

            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try
    End Sub

    Private Function returnArtSingolo(ByVal codprodotto As String) As String
        Dim conn As New SqlConnection
        Dim out As String = codprodotto

        Try
            'Devo cercare una KEY che rappresenta che quell'articolo è un articolo singolo
            'key: 1A

            If Strings.Left(out, 2) = "1A" Then
                ' Leaving the Try by GoTo still runs the Finally, so GestioneDB.KillConn is called on a
                ' connection that was never opened.
                GoTo usaArt
            End If

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            Dim Par(1) As SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@codConfezione", codprodotto, SqlDbType.NChar, 16)
            Par(1) = GestioneDB.GetPar_OUT("@codArticolo", "", SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_ORDINI_RETURN_ART_FROM_CONF", Par, 0)
            out = Par(1).Value

        Catch ex As Exception
            ' Resetting to empty stops a half-resolved code from reaching the caller.
            out = ""
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
        ' Both exits return out; the usaArt label is reached only from the 1A branch.
        Return out
usaArt:
        Return out
    End Function


    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in the class can subscribe to the progress
    ''' form's events.
    ''' </summary>
    Private WithEvents _progressBarForm As A197_New_Ordini_ProgressBar


    ''' <summary>
    ''' Runs on the BackgroundWorker's thread. An Argument equal to 0 calls spedisci and any other
    ''' value calls ricevi. Because errors are caught here, e.Error stays empty in the completion
    ''' event.
    ''' </summary>
    Private Sub _bgw_spostaOrdine_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _bgw_spostaOrdine.DoWork

        Try

            If e.Argument = 0 Then

                spedisci()

            Else

                ricevi()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

#End Region

End Class
