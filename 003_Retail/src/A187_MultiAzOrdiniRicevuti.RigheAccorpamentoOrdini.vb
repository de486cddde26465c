' Manages the lines of a received order shown in _dgv_lista: it filters which lines appear, edits
' their fulfilled quantity, adds products by code, description or barcode, deletes lines, and
' merges several orders into one. Each database step calls a stored procedure on its own
' connection built from GestioneDB.CNS and released with KillConn. After an insert, delete, merge
' or filter change, riempigrigliaOrdini reloads the lines of the order in _codiceOrdine and
' recolours them, and after an insert findProdottoInGriglia opens the new line's quantity for
' editing. A quantity edit runs CellbeginEdit, then the editing TextBox key filter, then
' CellEndEdit and aggiornaQuantitaEvasa, which share the pre-edit value through _qta. Handlers
' report errors with Msg.Err, while the save, delete and merge helpers rethrow to the handler that
' called them.
Partial Public Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form



    Private Sub EditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            ' The column is read from CurrentCell because this handler sits on the shared editing
            ' TextBox and has no cell arguments of its own.
            Dim colHeader As String = _dgv_lista.Columns(_dgv_lista.CurrentCell.ColumnIndex).DataPropertyName
            ' Only the quantity column is filtered. It allows 9 decimals, the same scale that
            ' aggiornaQuantitaEvasa rounds to before saving.
            If colHeader = "QTAEVASA" Then
                consentiSoloNumeriDecimali(sender, e, -1, 9, False, True)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try
    End Sub
    ''' <summary>
    ''' Detaching both handlers when the TextBox loses focus stops them from piling up. If they
    ''' stayed, each later EditingControlShowing would add another copy, and every key would be
    ''' checked several times.
    ''' </summary>
    Private Sub EditingControl_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim txtBox As TextBox = CType(sender, TextBox)
            RemoveHandler txtBox.KeyPress, AddressOf EditingControl_KeyPress
            RemoveHandler txtBox.Leave, AddressOf EditingControl_Leave
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try

    End Sub
    ''' <summary>
    ''' Keeps the fulfilled quantity the row had before the edit. CellEndEdit compares against it
    ''' and writes it back when the new value is not saved. It works from CurrentCell, so
    ''' _chk_EvadiAllRows_CheckedChanged can call it with Nothing arguments.
    ''' </summary>
    Private Sub CellbeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles _dgv_lista.CellBeginEdit
        Try
            ' If the cell holds DBNull, CDec throws. The error is shown and _qta keeps whatever it
            ' held before, and CellEndEdit's Finally then writes that value into this row.
            _qta = CDec(_dgv_lista.Item("QTAEVASA", _dgv_lista.CurrentCell.RowIndex).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Saves a changed QTAEVASA and marks its row as updated (gold, the edited cell green). The
    ''' handler is detached while it writes to the grid, and the Finally puts back in the cell the
    ''' quantity kept in _qta: the saved value, or the old one when the save is refused or fails.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_lista.CellEndEdit
        Try
            RemoveHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit

            ' Exit Sub inside the Try still runs the Finally, so every early exit below also
            ' rewrites the cell from _qta and reattaches the handler.
            If _dgv_lista.Rows.Count = 0 Then Exit Sub

            Select Case _dgv_lista.Columns(_dgv_lista.CurrentCell.ColumnIndex).DataPropertyName
                Case "QTAEVASA"
                    ' A cleared cell is not saved. The Finally puts the pre-edit quantity back, so
                    ' the column never stays empty.
                    If IsDBNull(_dgv_lista.CurrentCell.Value) Then Exit Sub
                    ' An unchanged value skips the save. For example, _qta = 5 and a cell still
                    ' holding 5 exits here, with no call and no recolouring.
                    If _qta = CDec(_dgv_lista.Item("QTAEVASA", _dgv_lista.CurrentCell.RowIndex).Value) Then Exit Sub
                Case Else
                    Exit Sub
            End Select

            ' Nothing is recoloured when the save returns False, and _qta still holds the old
            ' quantity, so the Finally undoes the edit in the grid.
            If aggiornaQuantitaEvasa() Then
                _dgv_lista.Item("UPDATED", _dgv_lista.CurrentCell.RowIndex).Value = True

                ' penultimaRigaModificata is the quantity cell saved just before this one. Its
                ' green turns to gold, so only the latest saved cell stays green. For example,
                ' after saving row 3 and then row 8, row 3's cell is gold and row 8's cell is
                ' green.
                If penultimaRigaModificata IsNot Nothing Then
                    ' A new style copied from the current one is assigned, so the colour change
                    ' applies to this cell alone and keeps its other settings.
                    penultimaRigaModificata.Style = New DataGridViewCellStyle(penultimaRigaModificata.Style)
                    penultimaRigaModificata.Style.BackColor = Color.Gold
                End If
                _dgv_lista.CurrentCell.Style = New DataGridViewCellStyle(_dgv_lista.CurrentCell.Style)
                _dgv_lista.CurrentCell.Style.BackColor = Color.LightGreen

                ' The whole row becomes gold through its DefaultCellStyle. The cell's own green
                ' style overrides it, which makes the edited cell stand out inside the gold row.
                Dim rowStyle As New DataGridViewCellStyle
                rowStyle.BackColor = Color.Gold
                _dgv_lista.Rows(_dgv_lista.CurrentCell.RowIndex).DefaultCellStyle = rowStyle
                ' This cell is remembered so the next successful save can turn it from green to
                ' gold.
                penultimaRigaModificata = _dgv_lista.Rows(_dgv_lista.CurrentCell.RowIndex).Cells("QTAEVASA")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            If _dgv_lista.Rows.Count > 0 Then
                ' The cell is rewritten with _qta after every edit. After a save it holds the
                ' rounded value, for example 0.0000000015 typed becomes 0.000000002; otherwise it
                ' holds the pre-edit quantity.
                _dgv_lista.Item("QTAEVASA", _dgv_lista.CurrentCell.RowIndex).Value = _qta
            End If
            ' The handler is reattached even after an error, so the next edit is handled again.
            AddHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current row's QTAEVASA, rounded to the 9 decimals of the decimal(18,9)
    ''' parameter. _qta takes the saved value only when the procedure accepts it.
    ''' </summary>
    Private Function aggiornaQuantitaEvasa() As Boolean
        Dim conn As New SqlClient.SqlConnection
        Dim esito As Boolean = False
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            ' Rounding happens before the call, so the value kept in _qta and shown in the grid
            ' matches what was sent. AwayFromZero turns a 5 in the tenth decimal outward:
            ' 0.0000000015 gives 0.000000002 and -0.0000000015 gives -0.000000002.
            Dim qtaEvasa As Decimal = Math.Round(CDec(_dgv_lista.Item("QTAEVASA", _dgv_lista.CurrentCell.RowIndex).Value), 9, MidpointRounding.AwayFromZero)

            Dim par(2) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@idriga", CLng(_dgv_lista.Item("IDRIGA", _dgv_lista.CurrentCell.RowIndex).Value), SqlDbType.BigInt)
            par(1) = GetParDecimal__IN("@qtaEvasa", qtaEvasa, 18, 9)
            par(2) = GetPar_OUT("@esito", False, SqlDbType.Bit)
            ' The code names no procedure for this write. The name pairs the twin screen's row save
            ' (SP_MULTIAZ_UPDATE_RESI_RICEVUTI_DA_CENTRALE in A187_MultiAz_NoteCredito, same @idriga,
            ' decimal(18,9) quantity and @esito) with this screen's own row delete
            ' (SP_MULTIAZ_DELETE_ORDINI_RICEVUTI_DA_CENTRALE).
            EseguiSPInTransazione(conn, Nothing, "SP_MULTIAZ_UPDATE_ORDINI_RICEVUTI_DA_CENTRALE", par)

            ' The Bit output parameter carries the procedure's verdict. A False leaves _qta
            ' unchanged, so the caller restores the old quantity.
            esito = CBool(par(2).Value)
            If esito Then _qta = qtaEvasa

        Catch ex As Exception
            ' The error reaches CellEndEdit's Catch, which shows it, and its Finally then restores
            ' the cell from the unchanged _qta.
            Throw ex
        Finally
            KillConn(conn)
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' The grid reuses one editing TextBox, so the key filter and its Leave cleanup are attached
    ''' each time it is shown; EditingControl_Leave removes them.
    ''' </summary>
    Private Sub _dgv_lista_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_lista.EditingControlShowing
        Try
            If TypeOf e.Control Is TextBox Then
                Dim txtEditing As TextBox = CType(e.Control, TextBox)
                AddHandler txtEditing.KeyPress, AddressOf EditingControl_KeyPress
                AddHandler txtEditing.Leave, AddressOf EditingControl_Leave
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Changing the filter (all, partial or completed lines) reloads the selected order's lines.
    ''' Only the button that becomes checked reloads, so one change loads once.
    ''' </summary>
    Private Sub _rb_righe_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _rb_completateRighe.CheckedChanged, _rb_parzialirighe.CheckedChanged, _rb_tutterighe.CheckedChanged
        Try
            If Not CType(sender, RadioButton).Checked Then Exit Sub
            If _codiceOrdine <> String.Empty Then riempigrigliaOrdini()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' The discount rate takes digits and at most 2 decimals, with no sign.
    ''' </summary>
    Private Sub _txt_aliqSconto_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _txt_aliqSconto.KeyPress
        Try
            consentiSoloNumeriDecimali(sender, e, -1, 2, False, True)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _dgv_lista_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles _dgv_lista.MouseDoubleClick
        Try
            ' The confirmation comes before the hit test, so a double-click outside the cells also
            ' asks the question, but only a click on a cell deletes anything.
            If Msg.Question("Eliminare il prodotto Selezionato?") = True Then
                Dim hti As DataGridView.HitTestInfo = _dgv_lista.HitTest(e.X, e.Y)
                If hti.Type = DataGridViewHitTestType.Cell Then
                    ' The row to delete is the one under the mouse, taken from its IDRIGA, and not
                    ' the current cell.
                    If eliminarigaOrdine(CLng(_dgv_lista.Rows.Item(hti.RowIndex).Cells("IDRIGA").Value)) = False Then
                        Msg.Err("Prodotto NON eliminato!")
                    Else
                        ' The grid is reloaded only after a successful delete. A failed one leaves
                        ' the grid unchanged.
                        riempigrigliaOrdini()
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Function eliminarigaOrdine(ByVal idriga As Long) As Boolean
        Dim conn As New SqlClient.SqlConnection
        eliminarigaOrdine = False
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Dim par(1) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@idriga", idriga, SqlDbType.BigInt)
            par(1) = GetPar_OUT("@esito", False, SqlDbType.Bit)
            EseguiSPInTransazione(conn, Nothing, "SP_MULTIAZ_DELETE_ORDINI_RICEVUTI_DA_CENTRALE", par)
            eliminarigaOrdine = CBool(par(1).Value)

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(conn)
        End Try

    End Function

    Private Sub _bn_accorpaOrdini_Click(sender As Object, e As EventArgs) Handles _bn_accorpaOrdini.Click
        Try
            ' Merging is refused while an order is loaded in the grid. The user must start from an
            ' empty grid.
            If _dgv_lista.RowCount > 0 Then
                Msg.Info("Ordine Aperto")
                Exit Sub
            End If
            _txt_barcode.Text = ""
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
            _txt_destinazione.Text = ""
            _txt_note.Text = ""
            _lst_codici.Visible = False
            _lst_descrizione.Visible = False
            ' The search boxes, suggestion lists and order state are cleared before the dialog
            ' opens, so the merge starts with no current order.
            svuotaVariabili()
            sAccorpaordini = New A188_MultiAzAccorpaOrdiniRicevuti(Me, Nothing, Nothing, Nothing, _dtp_dallaData.Value)
            sAccorpaordini.ShowDialog(Me)
            ' Variabile is read after the dialog closes and holds the order codes the user picked.
            ' Nothing means no selection, and then nothing happens.
            _codiciOrdiniSelezionati = sAccorpaordini.Variabile
            If IsNothing(sAccorpaordini) = False Then
                sAccorpaordini.Dispose()
            End If
            If IsNothing(_codiciOrdiniSelezionati) = False Then
                ' At least two codes are needed to merge. A single code only shows a message.
                If _codiciOrdiniSelezionati.Length > 1 Then
                    If Msg.Question("Si stanno per accorpare degli Ordini, operazione non reversibile!  CONTINUARE ?") = False Then Exit Sub
                    accorpaOrdiniSelezionati()
                Else
                    Msg.Info("Selezionare almeno 2 Ordini!")
                End If
            End If
            Exit Sub
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' The Finally clears the selection and the dialog reference after every exit, so no
            ' old codes carry over to the next merge.
            _codiciOrdiniSelezionati = Nothing
            sAccorpaordini = Nothing
        End Try
    End Sub
    Private Sub accorpaOrdiniSelezionati()
        Dim conn As New SqlClient.SqlConnection
        Dim tran As SqlClient.SqlTransaction = Nothing
        Dim esito As Short

        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' The temporary table fill and the merge share one Serializable transaction, so either
            ' all selected orders are merged or none are.
            tran = conn.BeginTransaction(IsolationLevel.Serializable) ' --------- INIZIO TRANSAZIONE
            creTabellaTempOrdiniDaAccorpare(conn, tran)
            esegueAccorpamentoOrdini(conn, tran)
            tran.Commit() ' --------- CHIUSURA TRANSAZIONE
            ' tran is set to Nothing right after Commit. An error in the client lookup below
            ' therefore skips Rollback, and the merge stays committed.
            tran = Nothing
            esito = 0
            ' _codCliente was set by esegueAccorpamentoOrdini inside the transaction. esito is
            ' reset to 0 first, and -1 returned through it is turned into an exception and
            ' reported.
            _clienteCorrente = GetClienteByCodeForDocumentistica(_codCliente, esito)
            Select Case esito
                Case -1 ' ERRORE
                    Throw New Exception()
            End Select
            riempigrigliaOrdini()
        Catch ex As Exception
            If IsNothing(tran) = False Then
                tran.Rollback()
            End If
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            tran = Nothing
            KillConn(conn)
        End Try
    End Sub
    Private Sub creTabellaTempOrdiniDaAccorpare(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction)
        Try
            Dim par() As SqlClient.SqlParameter
            Dim i As Integer = 0
            ' The procedure is called once per selected code on the same connection and
            ' transaction, and each call adds that order to the set the merge procedure then works
            ' on.
            For i = 0 To UBound(_codiciOrdiniSelezionati)
                ReDim par(0)
                par(0) = GetPar__IN("@codordine", _codiciOrdiniSelezionati(i), SqlDbType.NChar, 16)
                EseguiSPInTransazione(conn, tran, "SP_MULTIAZ__ACCORPA_ORDINI_CREA_TABELLA_TEMP", par)
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub esegueAccorpamentoOrdini(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction)
        Dim daAccorpare As New DataTable("ORDINE")
        Dim par(6) As SqlClient.SqlParameter
        Dim articoliAccorpati As String = ""
        Try

            ' Six output parameters return the merged order's code, number, creation and shipping
            ' dates, client and company. Only @codAzCentrale is an input.
            par(0) = GetPar_OUT("@LASTCODORDINE", "", SqlDbType.NChar, 16)
            par(1) = GetPar_OUT("@LASTNUMEROORDINE", 0, SqlDbType.Int)
            par(2) = GetPar_OUT("@LASTDATACREAZIONE", "", SqlDbType.SmallDateTime)
            par(3) = GetPar_OUT("@LASTDATASPEDIZIONE", "", SqlDbType.SmallDateTime)
            par(4) = GetPar_OUT("@CLIENTE", "", SqlDbType.NChar, 16)
            par(5) = GetPar_OUT("@AZIENDA", "", SqlDbType.VarChar, 100)
            par(6) = GetPar__IN("@codAzCentrale", AppParameters.Azienda, SqlDbType.NChar, 16)
            FillDataTableBySPInTransazione(conn, tran, "SP_MULTIAZ_ACCORPA_ORDINI", par, daAccorpare)
            ' These outputs become the form's current order and client, which riempigrigliaOrdini
            ' and the client lookup then use.
            _codiceOrdine = CType(par(0).Value, String)
            _codCliente = CType(par(4).Value, String)
            _numOrdine = CType(par(1).Value, Integer)
            If daAccorpare.Rows.Count > 0 Then
                For Each rigaDati As DataRow In daAccorpare.Rows
                    ' While articoliAccorpati is empty, the row is the first one and the note gets
                    ' the heading. Later rows are appended with " ; ". For example, rows A and B
                    ' add " - Ordini Accorpati: A ; B" to the existing note.
                    If articoliAccorpati = "" Then
                        articoliAccorpati = CType(rigaDati.Item(0), String)
                        _txt_note.Text = _txt_note.Text & " - Ordini Accorpati: " & articoliAccorpati
                    Else
                        articoliAccorpati = articoliAccorpati & " ; " & rigaDati.Item(0)
                        _txt_note.Text = _txt_note.Text & " ; " & rigaDati.Item(0)
                    End If
                Next
            End If
            ' The header reads company, order number, creation date and shipping date, separated
            ' by "||".
            _txt_Ordine.Text = CType(par(5).Value, String) & "   ||  " & CType(par(1).Value, Integer).ToString & "  ||  " & CType(par(2).Value, String) & "  ||  " & CType(par(3).Value, String)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _bn_AncoradaEvadere_Click(sender As Object, e As EventArgs) Handles _bn_AncoradaEvadere.Click
        Try
            ' With no order loaded, the button does nothing.
            If _codiceOrdine = "" Then Exit Sub
            sUnisciProdttiInevasiOrdini = New A190_MultiAzUnisciOrdiniNonEvasi(Me, Nothing, Nothing, Nothing, _codiceOrdine)
            sUnisciProdttiInevasiOrdini.ShowDialog(Me)
            If IsNothing(sUnisciProdttiInevasiOrdini) = False Then
                sUnisciProdttiInevasiOrdini.Dispose()
            End If
            ' The grid is reloaded however the dialog was closed, so any lines it merged into the
            ' current order appear.
            riempigrigliaOrdini()
            Exit Sub
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            sUnisciProdttiInevasiOrdini = Nothing
        End Try
    End Sub
    Private Sub _txt_KeyUp(sender As Object, e As KeyEventArgs) Handles _txt_descrizione.KeyUp, _txt_codice.KeyUp
        Try
            ' The sender is told apart by control name: the code box searches with mode 1 and
            ' fills _lst_codici, and the description box uses mode 2 and fills _lst_descrizione.
            ' Both write the product codes into _codici.
            If CType(sender, System.Windows.Forms.Control).Name = "_txt_codice" Then
                LoadListBox(_codici, _lst_codici, _txt_codice, e, 1)
            Else
                LoadListBox(_codici, _lst_descrizione, _txt_descrizione, e, 2)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub LoadListBox(ByRef matriceCodici() As String, l As System.Windows.Forms.ListBox, c As System.Windows.Forms.Control, e As System.Windows.Forms.KeyEventArgs, ModalitaRicerca As Integer)
        Dim conn As New SqlClient.SqlConnection
        Dim TABELLA As New DataTable("PRODOTTI")
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' Empty text hides the list without querying the database.
            If c.Text.Length > 0 And Not c.Text.Equals("") Then
                ' Down arrow on a visible, non-empty list moves focus to it and selects the first
                ' entry instead of searching again.
                If e.KeyCode = Keys.Down And l.Visible = True And l.Items.Count > 0 Then
                    l.Focus()
                    l.SelectedIndex = 0
                    KillConn(conn)
                    Exit Sub
                End If
                Try
                    ' The code array is reset and both lists are hidden before each search, so
                    ' stale suggestions from the other box cannot stay on screen.
                    matriceCodici = Nothing
                    _lst_codici.Visible = False
                    _lst_descrizione.Visible = False
                    Dim par(1) As SqlClient.SqlParameter
                    par(0) = GetPar__IN("@prefx", c.Text, SqlDbType.VarChar, 0)
                    Select Case ModalitaRicerca
                        Case 1
                            par(1) = GetPar__IN("@modalita", 1, SqlDbType.Int)
                        Case 2
                            par(1) = GetPar__IN("@modalita", 2, SqlDbType.Int)
                    End Select
                    FillDataTableBySPInTransazione(conn, Nothing, "SP_MULTIAZ__SELECT_PRODOTTO", par, TABELLA)
                    l.Items.Clear()
                    l.Visible = False
                    If TABELLA.Rows.Count > 0 Then
                        l.Items.Clear()
                        For Each ROW As DataRow In TABELLA.Rows
                            aggiungiElementoMatriceStringhe(matriceCodici)
                            ' matriceCodici grows by one entry per result row, in the same order
                            ' as the list items. The list's SelectedIndex therefore indexes the
                            ' matching product code in _codici.
                            matriceCodici(UBound(matriceCodici)) = CStr(ROW("CODICE"))
                            Select Case ModalitaRicerca
                                Case 1
                                    ' Mode 1 shows the supplier code and mode 2 the description,
                                    ' but in both modes the code stored in the array is CODICE.
                                    l.Items.Add(ROW("CODICEFORNITORE"))
                                Case 2
                                    l.Items.Add(ROW("DESCRIZIONE"))
                            End Select

                        Next
                        l.Visible = True
                    Else
                        l.Visible = False
                    End If
                Catch ex As Exception
                    Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
                Finally
                    KillConn(conn)
                End Try
            Else
                l.Visible = False
                KillConn(conn)

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub _lsts_click(sender As Object, e As EventArgs) Handles _lst_codici.Click, _lst_descrizione.Click
        Try
            ' idriga stays 0 unless the insert returns a row id. 0 is treated as a failed insert.
            Dim idriga As Long = 0

            If CType(sender, System.Windows.Forms.Control).Name = "_lst_codici" Then
                If _lst_codici.SelectedIndex > -1 Then
                    ' The selected index picks the product code from _codici, which LoadListBox
                    ' filled in the same order as this list.
                    idriga = insertProdottoInOrdine(_codici(_lst_codici.SelectedIndex))
                    If idriga = 0 Then
                        Msg.Err("Prodotto NON aggiunto !")
                    Else
                        _txt_descrizione.Text = ""
                        _txt_codice.Text = ""
                        _txt_barcode.Text = ""
                        ' After a successful insert the grid is reloaded, and the new line's
                        ' quantity cell is then opened for editing.
                        riempigrigliaOrdini()
                        findProdottoInGriglia(idriga)
                    End If
                End If
                ' The list is hidden whether or not an item was chosen or added.
                _lst_codici.Visible = False
            Else
                If _lst_descrizione.SelectedIndex > -1 Then
                    idriga = insertProdottoInOrdine(_codici(_lst_descrizione.SelectedIndex))
                    If idriga = 0 Then
                        Msg.Err("Prodotto NON aggiunto !")
                    Else
                        _txt_descrizione.Text = ""
                        _txt_codice.Text = ""
                        _txt_barcode.Text = ""
                        riempigrigliaOrdini()
                        findProdottoInGriglia(idriga)
                    End If
                End If
                _lst_descrizione.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Function insertProdottoInOrdine(ByVal codiceProdotto As String) As Long
        Dim conn As New SqlClient.SqlConnection
        insertProdottoInOrdine = 0
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Dim par(6) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@codiceProdotto", codiceProdotto, SqlDbType.NChar, 16)
            par(2) = GetPar_OUT("@idriga", 0, SqlDbType.BigInt)
            par(3) = GetParDecimal__IN("@qtaRichiesta", 0D, 18, 9, 0)
            par(4) = GetParDecimal__IN("@qtaInEvasione", 0D, 18, 9, 0)
            par(5) = GetParDecimal__IN("@totQtaEvasa", 0D, 18, 9, 0)
            par(6) = GetPar__IN("@codAzCentrale", AppParameters.Azienda, SqlDbType.NChar, 16)
            EseguiSPInTransazione(conn, Nothing, "SP_MULTIAZ_INSERT_PRODOTTO_IN_ORDINE", par)
            insertProdottoInOrdine = CLng(par(2).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(conn)
        End Try
    End Function
    Private Sub _txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles _txt_barcode.KeyDown
        Try
            ' Only Enter triggers the lookup, so a scanner that ends with Enter adds the product
            ' in one step.
            If e.KeyCode = Keys.Enter Then
                Dim idriga As Long = InsertProdottoByBarcode(_txt_barcode.Text.Trim)
                ' The procedure's @idriga doubles as a status: -1 means the barcode is not in the
                ' product list, -2 that it matches more than one product, 0 that the insert
                ' failed, and any other value is the new line's id.
                Select Case idriga
                    Case -1
                        Msg.Err("Prodotto NON presente nell'anagrafica!")
                    Case 0
                        Msg.Err("Prodotto NON aggiunto !")
                    Case -2
                        Msg.Err("Barcode NON univoco !")
                    Case Else
                        _txt_descrizione.Text = ""
                        _txt_codice.Text = ""
                        riempigrigliaOrdini()
                        findProdottoInGriglia(idriga)
                End Select
                ' The barcode box is cleared after every attempt, successful or not, ready for the
                ' next scan.
                _txt_barcode.Text = ""
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Function InsertProdottoByBarcode(barcode As String) As Long
        InsertProdottoByBarcode = 0
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Dim par(3) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@prefx", barcode, SqlDbType.VarChar, 255)
            par(1) = GetPar_OUT("@idriga", 0, SqlDbType.BigInt)
            par(2) = GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)
            par(3) = GetPar__IN("@codAzCentrale", AppParameters.Azienda, SqlDbType.NChar, 16)
            EseguiSPInTransazione(conn, Nothing, "SP_MULTIAZ__INSERT_PRODOTTO_BY_BARCODE", par)
            ' An exception is shown here and leaves the result at 0, so the caller reports "not
            ' added".
            InsertProdottoByBarcode = CLng(par(1).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(conn)
        End Try
    End Function
    Private Sub findProdottoInGriglia(idriga As Long)
        Try
            Dim righe As Integer = 0
            righe = _dgv_lista.RowCount
            For i As Integer = 0 To righe - 1
                ' The row whose IDRIGA matches becomes current on its quantity cell, and editing
                ' starts with the text selected.
                If CLng(_dgv_lista.Item("IDRIGA", i).Value) = idriga Then
                    _dgv_lista.CurrentCell = _dgv_lista.Item("QTAEVASA", i)
                    _dgv_lista.BeginEdit(True)
                    ' Setting idriga to -1 after the first match stops later rows from matching
                    ' again, so only one row enters edit mode.
                    idriga = -1
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub


    Private Sub riempigrigliaOrdini()
        Dim conn As New SqlClient.SqlConnection
        ' The table is emptied before the connection opens, so a failed load leaves an empty grid
        ' and not the previous order's lines.
        _TABELLA.Rows.Clear()
        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim par(1) As SqlClient.SqlParameter
            par(0) = GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar, 16)
            ' The checked filter button sets @tipo: 0 for all lines, 1 for partial lines and 2 for
            ' completed lines.
            If _rb_tutterighe.Checked = True Then
                par(1) = GetPar__IN("@tipo", 0, SqlDbType.Int)
            Else
                If _rb_parzialirighe.Checked = True Then
                    par(1) = GetPar__IN("@tipo", 1, SqlDbType.Int)
                Else
                    If _rb_completateRighe.Checked = True Then
                        par(1) = GetPar__IN("@tipo", 2, SqlDbType.Int)
                    End If
                End If
            End If
            FillDataTableBySPInTransazione(conn, Nothing, "SP_MULTIAZ_SELECT_ORDINI_FOR_PERIFERICO", par, _TABELLA)

            ' Sorting is turned off on every column, so users cannot reorder the rows by clicking
            ' a header.
            For Each c As DataGridViewColumn In _dgv_lista.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            For Each r As DataGridViewRow In _dgv_lista.Rows
                Dim style As New DataGridViewCellStyle()

                ' Rows flagged UPDATED (saved in CellEndEdit) are shown gold, and the others dark
                ' gray with black text. This keeps saved rows gold across reloads, although the
                ' green of the last edited cell is lost.
                If CBool(_dgv_lista.Item("UPDATED", r.Index).Value) = True Then
                    style.BackColor = System.Drawing.Color.Gold
                Else
                    style.BackColor = System.Drawing.Color.DarkGray
                    style.ForeColor = System.Drawing.Color.Black

                End If

                _dgv_lista.Rows(r.Index).DefaultCellStyle = style
            Next


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(conn)
        End Try
    End Sub


End Class
