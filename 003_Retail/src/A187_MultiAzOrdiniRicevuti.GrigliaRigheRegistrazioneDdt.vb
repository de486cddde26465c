Imports System.Data.SqlClient

Partial Public Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form

#Region "Formattazione griglia righe ordine"

    ''' <summary>
    ''' Creates _TABELLA (bound to _dgv_lista in New, filled by riempigrigliaOrdini) and the grid
    ''' columns the screen reads: IDRIGA, QTAEVASA, QTADAEVADERE and UPDATED, with the order lines'
    ''' code, name, unit, requested quantity and stock for display.
    ''' </summary>
    Private Sub formattaGriglia()
        Try
            ' The table is created first, so svuotaVariabili and riempigrigliaOrdini find it even
            ' when a column below fails.
            _TABELLA = New DataTable("ORDINE")

            With Me._dgv_lista
                ' Clearing first keeps a second call from duplicating the columns.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With

            Dim colIdRiga As New DataGridViewTextBoxColumn
            With colIdRiga
                ' Hidden, but it is the line key sent to the update and delete procedures.
                .Visible = False
                .HeaderText = "IDRIGA"
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 90
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colDenominazione As New DataGridViewTextBoxColumn
            With colDenominazione
                .HeaderText = "Denominazione (Doppio Click per Eliminare)"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 290
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colUnita As New DataGridViewTextBoxColumn
            With colUnita
                .HeaderText = "Unita"
                .DataPropertyName = "CODUNITA"
                .Name = "CODUNITA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colQtaRichiesta As New DataGridViewTextBoxColumn
            With colQtaRichiesta
                .HeaderText = "Richiesta"
                .DataPropertyName = "QTARICHIESTA"
                .Name = "QTARICHIESTA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            Dim colQtaEvasa As New DataGridViewTextBoxColumn
            With colQtaEvasa
                ' The only editable column: the quantity shipped with this DDT.
                .HeaderText = "Evasa"
                .DataPropertyName = "QTAEVASA"
                .Name = "QTAEVASA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            Dim colQtaDaEvadere As New DataGridViewTextBoxColumn
            With colQtaDaEvadere
                .HeaderText = "Da Evadere"
                .DataPropertyName = "QTADAEVADERE"
                .Name = "QTADAEVADERE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            Dim colGiacenza As New DataGridViewTextBoxColumn
            With colGiacenza
                .HeaderText = "Giac."
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            Dim colModificato As New DataGridViewTextBoxColumn
            With colModificato
                ' Hidden flag of the lines changed since the last DDT: set in CellEndEdit, it
                ' colours the rows and marks the lines the DDT ships.
                .Visible = False
                .HeaderText = "modificato"
                .DataPropertyName = "UPDATED"
                .Name = "UPDATED"
                .Width = 5
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            ' aggiunta delle colonne alla griglia
            _dgv_lista.Columns.Add(colIdRiga)
            _dgv_lista.Columns.Add(colCodice)
            _dgv_lista.Columns.Add(colDenominazione)
            _dgv_lista.Columns.Add(colUnita)
            _dgv_lista.Columns.Add(colQtaRichiesta)
            _dgv_lista.Columns.Add(colQtaEvasa)
            _dgv_lista.Columns.Add(colQtaDaEvadere)
            _dgv_lista.Columns.Add(colGiacenza)
            _dgv_lista.Columns.Add(colModificato)

            ' The table gets the grid's columns before it is bound, so the grid is bound to them
            ' from the start; the procedure's fill converts into them and adds any other column.
            For Each col As DataGridViewColumn In _dgv_lista.Columns
                _TABELLA.Columns.Add(col.DataPropertyName, col.ValueType)
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "DDT Permessa: registrazione"

    ''' <summary>
    ''' Writes the DDT header with SP_INSERT_DDT_EMESSI inside the createddt transaction, as A130
    ''' does for a DDT emitted on its own (no receipt reference), and advances the DDT counter.
    ''' codDoc gets the new document code. Any failure is rethrown, so createddt rolls back.
    ''' </summary>
    Private Sub InsertDocument(ByRef conn As SqlConnection,
                               ByRef transazione As SqlTransaction,
                               ByRef codDoc As String)
        Try
            ' progressivo del documento (lo stesso valore aggiorna poi il contatore)
            Dim pProg(0) As SqlParameter
            pProg(0) = GestioneDB.GetPar_OUT("@progid", 0, SqlDbType.Int, 0)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_SELECT_PROGID_DDT_EMESSI", pProg, 0)
            Dim progId As Integer = CInt(pProg(0).Value)

            Dim p_(20) As SqlParameter
            p_(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            p_(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            p_(2) = GestioneDB.GetPar__IN("@progid", progId, SqlDbType.Int, 0)
            p_(3) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            p_(4) = GestioneDB.GetPar__IN("@codVettore", String.Empty, SqlDbType.NChar, 16)
            p_(5) = GestioneDB.GetPar__IN("@iban", _Esercente._DA_Iban, SqlDbType.VarChar, 50)
            ' The same number the preview and SP_MULTIAZ_STAMPA_DDT_PERMESSA used.
            p_(6) = GestioneDB.GetPar__IN("@numero", CInt(_txt_nDdt.Text), SqlDbType.Int, 0)
            p_(7) = GestioneDB.GetPar__IN("@data", _DatiGeneraliDoc.Data, SqlDbType.DateTime, 0)
            p_(8) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            p_(9) = GestioneDB.GetPar__IN("@eliminato", False, SqlDbType.Bit, 1)
            ' DDT emesso in modo separato: nessuno scontrino di riferimento
            p_(10) = GestioneDB.GetPar__IN("@riferimentoscontrino", String.Empty, SqlDbType.NVarChar, 50)
            p_(11) = GestioneDB.GetPar__IN("@note", _txt_note.Text, SqlDbType.VarChar, 255)
            p_(12) = GestioneDB.GetPar__IN("@sezionale", _Esercente._FE_sezionale, SqlDbType.NVarChar, 100)
            p_(13) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)
            p_(14) = GestioneDB.GetPar__IN("@TipoSezionale", _Esercente._FE_TipoSezionale, SqlDbType.Bit, 1)
            ' dati propri dell'ordine ricevuto: cliente (azienda periferica), ordine, destinazione, colli e peso
            p_(15) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            p_(16) = GestioneDB.GetPar__IN("@CODORDINE_RIF", _codiceOrdine, SqlDbType.NChar, 16)
            p_(17) = GestioneDB.GetPar__IN("@destinazione", _txt_destinazione.Text.Trim(), SqlDbType.NVarChar, 400)
            p_(18) = GestioneDB.GetPar__IN("@colli", CInt(_txt_colli.Text), SqlDbType.Int, 0)
            p_(19) = GestioneDB.GetParDecimal__IN("@peso", CDec(_txt_peso.Text), 18, 9)
            p_(20) = GestioneDB.GetPar_OUT("@code", String.Empty, SqlDbType.NChar, 16)

            Dim righe As Integer = 0
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_INSERT_DDT_EMESSI", p_, righe)

            ' As in A130, only a written row advances the counter and gives the code.
            If righe <= 0 Then
                Throw New Exception(_DG("88880503"))
            End If

            Dim pCont(0) As SqlParameter
            pCont(0) = GestioneDB.GetPar__IN("@count", progId, SqlDbType.Int, 0)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_INSERT_CONTATOREDDT_EMESSI", pCont, 0)

            codDoc = CStr(p_(20).Value).Trim()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>Like simulazioneInsertScontriniForDdt, with the selected reason of the movement.</summary>
    Private Sub simulazioneInsertScontriniForDdt_CausaliOnDemand(ByRef conn As SqlConnection,
                                                                 ByRef transazione As SqlTransaction,
                                                                 ByVal codDoc As String)
        simulazioneInsertScontriniForDdt(conn, transazione, codDoc, True)
    End Sub

    ''' <summary>
    ''' simulazione inserimento scontrino retail: the lines shipped with the DDT (the grid rows marked
    ''' UPDATED with a fulfilled quantity) are recorded as one retail sale tied to codDoc, inside the
    ''' createddt transaction. Any failure is rethrown, so createddt rolls back the DDT too.
    ''' </summary>
    Private Sub simulazioneInsertScontriniForDdt(ByRef conn As SqlConnection,
                                                 ByRef transazione As SqlTransaction,
                                                 ByVal codDoc As String,
                                                 Optional ByVal causaliOnDemand As Boolean = False)
        Try
            ' As A037 does, the reason on demand uses the _CAUSALI_ON_DEMAND procedures with @CODCAUSALE.
            Dim suffisso As String = IIf(causaliOnDemand, "_CAUSALI_ON_DEMAND", String.Empty)

            ' nuovo codice scontrino (la procedura di A012)
            Dim pCod(2) As SqlParameter
            pCod(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
            pCod(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            pCod(2) = GestioneDB.GetPar_OUT("@code", String.Empty, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_AUTOINCID_SCONTRINI", pCod, 0)
            Dim codScontrino As String = CStr(pCod(2).Value).Trim()

            ' testata: no procedure in the code writes a receipt without a till account, so this one is named in the SP_MULTIAZ scheme
            Dim pTes(IIf(causaliOnDemand, 11, 10)) As SqlParameter
            pTes(0) = GestioneDB.GetPar__IN("@nuovoCodiceScontrino", codScontrino, SqlDbType.NChar, 16)
            pTes(1) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
            pTes(2) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            pTes(3) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            pTes(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            pTes(5) = GestioneDB.GetPar__IN("@codDocumento", codDoc, SqlDbType.NChar, 16)
            pTes(6) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            pTes(7) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)
            ' The discount goes negated, as in the totals and the DDT lines.
            pTes(8) = GestioneDB.GetParDecimal__IN("@variazioneTotalePerc", -CDec(_txt_aliqSconto.Text), 18, 9)
            pTes(9) = GestioneDB.GetPar__IN("@modalityEsente", _VG_vendita_variazioneArticoliEsenti_DINAMICO(_codCliente), SqlDbType.Bit)
            pTes(10) = GestioneDB.GetPar__IN("@decimali", IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2), SqlDbType.TinyInt)
            If causaliOnDemand Then pTes(11) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_MULTIAZ_SIMULAZIONE_INSERT_SCONTRINO_FOR_DDT" & suffisso, pTes, 0)

            ' righe: one sale line per shipped grid row (procedure named in the same scheme, values as parameters)
            For Each riga As DataGridViewRow In _dgv_lista.Rows
                If IsDBNull(_dgv_lista.Item("UPDATED", riga.Index).Value) OrElse Not CBool(_dgv_lista.Item("UPDATED", riga.Index).Value) Then Continue For
                If IsDBNull(_dgv_lista.Item("QTAEVASA", riga.Index).Value) Then Continue For
                Dim qta As Decimal = Math.Round(CDec(_dgv_lista.Item("QTAEVASA", riga.Index).Value), 9, MidpointRounding.AwayFromZero)
                If qta = 0 Then Continue For

                Dim pRiga(IIf(causaliOnDemand, 4, 3)) As SqlParameter
                pRiga(0) = GestioneDB.GetPar__IN("@codScontrino", codScontrino, SqlDbType.NChar, 16)
                pRiga(1) = GestioneDB.GetPar__IN("@codDocumento", codDoc, SqlDbType.NChar, 16)
                pRiga(2) = GestioneDB.GetPar__IN("@idriga", CLng(_dgv_lista.Item("IDRIGA", riga.Index).Value), SqlDbType.BigInt)
                pRiga(3) = GestioneDB.GetParDecimal__IN("@quantita", qta, 18, 9)
                If causaliOnDemand Then pRiga(4) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
                GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_MULTIAZ_SIMULAZIONE_INSERT_VENDITA_FOR_DDT" & suffisso, pRiga, 0)
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
