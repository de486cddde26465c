' Manages the product lines of a supplier-return document on this form: searching products by
' description, adding a line by barcode, updating a line's quantity, price, note or unit, flagging
' and deleting lines, deleting the whole document and loading the supplier list. Each database
' step opens its own connection from GestioneDB.CNS, runs one stored procedure through GestioneDB
' and reads its output parameters. Shared form state ties the handlers together: _codDoc and
' _codFornitore identify the document, and _txtDecimali picks 2 or 4 decimals for totals. Lines
' must be flagged by double-click before the delete button removes them, and the dropdown must
' fill _listaFornitori before a supplier selection indexes it.
Imports System.Data.SqlClient

Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With spostaSuGriglia set and the result grid already shown, only moves focus to the first
    ''' row's second cell without querying again; otherwise reloads TABELLARICERCADESC from the
    ''' description text and shows the grid only when rows come back.
    ''' </summary>
    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)
        Dim cn As New SqlConnection()
        Dim ExecSP As Boolean
        Try
            If spostaSuGriglia And _dgv_ListaXDescrizione.Visible = True Then
                _dgv_ListaXDescrizione.ClearSelection()
                _dgv_ListaXDescrizione.Rows(0).Cells(1).Selected = True
                _dgv_ListaXDescrizione.Select()
                Exit Sub
            End If

            ' Emptied before the text check, so an empty description also leaves the table without
            ' rows.
            TABELLARICERCADESC.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            If _txt_descrizione.Text.Length > 0 And Not _txt_descrizione.Text.Equals("") Then

                ' Declared with upper bound 4, so the array holds the five parameters 0 to 4.
                Dim _par(4) As SqlParameter

                _par(0) = GestioneDB.GetPar__IN("@prefx", _txt_descrizione.Text, SqlDbType.VarChar, 200)

                _par(1) = GestioneDB.GetPar__IN("@modalita", 2, SqlDbType.TinyInt)
                _par(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                _par(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", _abilitaMultiFornitori, SqlDbType.Bit)
                _par(4) = GestioneDB.GetPar__IN("@topN", _VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int)

                ' Fills TABELLARICERCADESC; the row count below, not ExecSP, decides whether the
                ' grid is shown.
                ExecSP = GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", _par, TABELLARICERCADESC)

                If TABELLARICERCADESC.Rows.Count > 0 Then
                    _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                    _dgv_ListaXDescrizione.Visible = True
                    _dgv_ListaXDescrizione.ClearSelection()

                    ' Highlights the PREZZO cell in bold Tahoma 10 and light red for every row
                    ' whose VANTAGGIOSO column equals 1.
                    For Each _R As DataGridViewRow In _dgv_ListaXDescrizione.Rows
                        If _dgv_ListaXDescrizione.Rows(_R.Index).Cells("VANTAGGIOSO").Value = 1 Then
                            ' Assigns a copy of the cell's current style first, so the font and
                            ' color changes are made on a style object held by this cell.
                            _dgv_ListaXDescrizione.Rows(_R.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXDescrizione.Rows(_R.Index).Cells("PREZZO").Style)
                            _dgv_ListaXDescrizione.Rows(_R.Index).Cells("PREZZO").Style.Font = New Font("Tahoma", 10, FontStyle.Bold)
                            _dgv_ListaXDescrizione.Rows(_R.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)

                        End If
                    Next
                Else
                    _dgv_ListaXDescrizione.Visible = False
                End If

            Else

                If Not IsNothing(_dgv_ListaXDescrizione) Then
                    _dgv_ListaXDescrizione.Visible = False
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode))

        Finally
            ' Runs whether the query succeeds or fails, so the connection is released on every
            ' path, including the early focus-only exit.
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Scans _dgv_Prodotti for the row whose IDRIGA matches, makes its QTA cell current and opens
    ''' it for editing so the user can type the quantity at once.
    ''' </summary>
    Private Sub findProdottoInGriglia(ByVal IDRIGA As Long)
        Dim i As Integer
        Dim dgvDaRicercare As DataGridView = Nothing

        Try
            Dim countRows As Integer
            dgvDaRicercare = _dgv_Prodotti
            countRows = 0
            countRows = dgvDaRicercare.RowCount

            For i = 0 To countRows - 1
                If dgvDaRicercare.Item("IDRIGA", i).Value = IDRIGA Then
                    dgvDaRicercare.CurrentCell = dgvDaRicercare.Item("QTA", i)
                    dgvDaRicercare.ClearSelection()
                    ' BeginEdit(True) selects the whole cell content, so typing replaces the
                    ' quantity instead of appending to it.
                    dgvDaRicercare.BeginEdit(True)
                    ' Setting the target to -1 stops later rows from matching, so only the first
                    ' matching row gets focus while the loop still runs to the end.
                    IDRIGA = -1
                End If
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgvDaRicercare) Then
                dgvDaRicercare = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Every key press clears the code and description fields and hides both lookup grids; only
    ''' Enter adds a product.
    ''' </summary>
    Private Sub _txtBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_barcode.KeyDown

        Try
            ' Remembers the barcode box so focus can return to it after the insert.
            _lastNameControlFocus = CType(sender, TextBox)
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
            _dgv_ListaXDescrizione.Visible = False
            _dgv_ListaXCodiceFornitore.Visible = False

            If e.KeyCode = Keys.Enter Then
                ' Empty product codes and a zero price with isEan True; insertProdotto sends
                ' _txt_barcode.Text as @EAN, so the box must be cleared only after this call.
                insertProdotto(String.Empty, String.Empty, 0, True)

                _txt_barcode.Text = String.Empty

                ' Returns focus to the barcode box only when the checkbox is ticked and
                ' _buttonPressedOnCellGridForFocus is not -1.
                If chkLastFocus.Checked AndAlso _buttonPressedOnCellGridForFocus <> -1 Then
                    _lastNameControlFocus.Focus()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Clears code and description even when the insert throws; the barcode text is cleared
            ' only on success.
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
        End Try

    End Sub

    Private Sub insertProdotto(ByVal codiceProdotto As String, ByVal codiceProdottoFornitore As String, ByVal prezzo As Decimal, Optional isEan As Boolean = False)
        Dim idriga As Long = 0

        Try
            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()

                Dim _par(12) As SqlParameter

                _par(0) = GestioneDB.GetPar__IN("@CODDOC", _codDoc, SqlDbType.NChar, 16)
                _par(1) = GestioneDB.GetPar__IN("@CODPRODOTTO", codiceProdotto, SqlDbType.NChar, 16)
                _par(2) = GestioneDB.GetPar__IN("@CODPRODFORNITORE", codiceProdottoFornitore, SqlDbType.NChar, 16)
                _par(3) = GestioneDB.GetParDecimal__IN("@PRZ_ACQ", prezzo, 18, 9)
                _par(4) = GestioneDB.GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
                _par(5) = GestioneDB.GetPar__IN("@CODAZIENDA", AppParameters.Azienda, SqlDbType.NChar, 3)
                _par(6) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
                _par(7) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                _par(8) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 4000)
                _par(9) = GestioneDB.GetPar_OUT("@IDRIGA", 0, SqlDbType.BigInt)
                _par(10) = GestioneDB.GetPar__IN("@ISEAN", isEan, SqlDbType.Bit)
                _par(11) = GestioneDB.GetPar__IN("@EAN", _txt_barcode.Text, SqlDbType.NChar, 20)
                _par(12) = GestioneDB.GetPar__IN("@DECIMALI", _txtDecimali.Text, SqlDbType.TinyInt)

                Dim esitoSP As Boolean = GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_RESI_FORNITORE_INSERT_PRODOTTO", _par, 0)

                ' Output @IDRIGA holds the new line's id, or 0 when the procedure refused the
                ' product.
                idriga = _par(9).Value

                ' A positive id reloads the grid and focuses the new line; 0 raises the @MSG text
                ' as an error; a negative id falls through with no action.
                Select Case idriga
                    Case Is > 0
                        ' The grid has to be reloaded before findProdottoInGriglia, or the new row
                        ' would not be found.
                        riempiControlli(False)
                        findProdottoInGriglia(idriga)
                        resetControlli(1)

                    Case Is = 0
                        Throw New Exception(_par(8).Value)
                End Select
            End Using

        Catch ex As Exception
            ' Rethrown so the calling handler, such as the barcode KeyDown, shows the message.
            Throw ex
        End Try

    End Sub

    Private Function aggiornaRiga(ByVal idRiga As Long, ByVal qtamodificata As Decimal, prezzo As Decimal, note As String) As Boolean
        Dim ret As Boolean = False

        Dim cn As New SqlConnection()
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim _par(8) As SqlParameter

            _par(0) = GestioneDB.GetPar__IN("@IDRIGA", idRiga, SqlDbType.BigInt)
            _par(1) = GestioneDB.GetParDecimal__IN("@QTA", qtamodificata, 18, 9)
            _par(2) = GestioneDB.GetParDecimal_OUT("@IMPONIBILE", 0, 18, 9)
            _par(3) = GestioneDB.GetPar__IN("@OPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            _par(4) = GestioneDB.GetParDecimal__IN("@PRZ_ACQ", prezzo, 18, 9)
            _par(5) = GestioneDB.GetPar__IN("@DECIMALI", _txtDecimali.Text, SqlDbType.TinyInt)
            _par(6) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 4000)
            _par(7) = GestioneDB.GetParDecimal_OUT("@TOTALEDOC", 0, 18, 9)
            _par(8) = GestioneDB.GetPar__IN("@NOTE", note, SqlDbType.NVarChar, 4000)

            Dim esitoSP As Boolean = GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_RESI_FORNITORE_UPDATE_PRODOTTO", _par, 0)

            ' The procedure reports refusal through @MSG rather than an exception, so any
            ' non-empty message is turned into one.
            If _par(6).Value <> String.Empty Then
                Throw New Exception(_par(6).Value)
            Else
                _qta = qtamodificata
                ' Uses four decimals when _txtDecimali holds 4, two otherwise: 12.5 becomes
                ' "12.5000" or "12.50".
                _totaleRiga = Format(_par(2).Value, IIf(_txtDecimali.Text = 4, "0.0000", "0.00"))
                _txtTotale.Text = Format(_par(7).Value, IIf(_txtDecimali.Text = 4, "0.0000", "0.00"))
                ret = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return ret
    End Function


    Private Function aggiornaUnitaRiga(ByVal idRiga As Long, ByVal idUnita As Byte, ByRef rigo As Decimal) As Boolean
        Dim ret As Boolean = False
        Dim cn As New SqlConnection()
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim _par(5) As SqlParameter

            _par(0) = GestioneDB.GetPar__IN("@IDRIGA", idRiga, SqlDbType.BigInt)
            _par(1) = GestioneDB.GetPar__IN("@IDUNITA", idUnita, SqlDbType.TinyInt)
            _par(2) = GestioneDB.GetPar__IN("@OPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            _par(3) = GestioneDB.GetParDecimal_OUT("@IMPONIBILE", 0, 18, 9)
            _par(4) = GestioneDB.GetPar_OUT("@ESITO", False, SqlDbType.Bit)
            _par(5) = GestioneDB.GetParDecimal_OUT("@TOTALEDOC", 0, 18, 9)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_RESI_FORNITORE_UPDATE_UNITA_FOR_RIGA", _par, 0)

            ret = _par(4).Value
            If ret Then
                ' The formatted string is converted back into the Decimal rigo, so the value is
                ' rounded to the shown decimals, for example 3.14159 becomes 3.14 with two
                ' decimals.
                rigo = Format(_par(3).Value, IIf(_txtDecimali.Text = 4, "0.0000", "0.00"))
                _txtTotale.Text = Format(_par(5).Value, IIf(_txtDecimali.Text = 4, "0.0000", "0.00"))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' After the confirmation, a successful delete resets the controls in mode 0, reloads the grid,
    ''' reloads the document number and clears the selection.
    ''' </summary>
    Private Sub _bnEliminaDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEliminaDocumento.Click
        Try
            If Msg.Question("Eliminare il documento Selezionato?", True, 0) Then
                If Not eliminaDocumento() Then
                    ' eliminaDocumento also returns False after showing its own error message, so
                    ' on an exception the user sees two messages.
                    Msg.Info("Errore nell''eliminazione del Documento!", True, 0)
                Else
                    resetControlli(0)
                    riempiControlli(False, False)
                    caricaNumeroDocumento()
                    _dgv_Prodotti.ClearSelection()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Function eliminaDocumento() As Boolean

        Dim ret As Boolean
        Dim cn As New SqlConnection()
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim _par(5) As SqlParameter

            _par(0) = GestioneDB.GetPar__IN("@CODDOC", _codDoc, SqlDbType.NChar, 16)
            ' The stock-adjustment question is asked while the parameters are built, so it comes
            ' after the delete confirmation and before the procedure runs; the answer goes in as
            ' @RETTIFICAGIAC.
            _par(1) = GestioneDB.GetPar__IN("@RETTIFICAGIAC", Msg.Question("In caso di Documento CHIUSO, rettificare anche le giacenze collegate?"), SqlDbType.Bit)
            _par(2) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            _par(3) = GestioneDB.GetPar_OUT("@ESITO", False, SqlDbType.Bit)
            _par(4) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
            _par(5) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)


            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_RESI_FORNITORE_DELETE_DOCUMENTO", _par, 0)

            ret = _par(3).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Double-clicking a cell toggles the row's ELIMINATO_LOGICO flag, coloring it silver when
    ''' flagged and white when cleared; only the DENOMINAZIONE column reacts.
    ''' </summary>
    Private Sub _dgv_Prodotti_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_Prodotti.MouseDoubleClick
        Dim dgvAbilitato As DataGridView = Nothing

        Try
            dgvAbilitato = CType(sender, DataGridView)

            Dim hti As DataGridView.HitTestInfo
            hti = dgvAbilitato.HitTest(e.X, e.Y)

            If hti.RowIndex = -1 Then Exit Sub
            ' Checks the column of the current cell, which the double-click has just set on the
            ' clicked cell.
            If dgvAbilitato.Columns(dgvAbilitato.CurrentCell.ColumnIndex).DataPropertyName <> "DENOMINAZIONE" Then Exit Sub

            If hti.Type = DataGridViewHitTestType.Cell Then
                If CBool(dgvAbilitato.Rows(hti.RowIndex).Cells("ELIMINATO_LOGICO").Value) Then
                    coloraRigheGriglia(dgvAbilitato, Color.White, hti.RowIndex)
                    dgvAbilitato.Rows(hti.RowIndex).Cells("ELIMINATO_LOGICO").Value = False
                Else
                    coloraRigheGriglia(dgvAbilitato, Color.Silver, hti.RowIndex)
                    dgvAbilitato.Rows(hti.RowIndex).Cells("ELIMINATO_LOGICO").Value = True
                    ' When flagging, saves the IDRIGA of a neighbour row for focus after deletion:
                    ' with 5 rows, clicking index 4 saves row 3 and clicking index 2 saves row 3;
                    ' a single row saves nothing.
                    If dgvAbilitato.Rows.Count = 1 Then
                        Exit Sub
                    ElseIf dgvAbilitato.Rows.Count - 1 = hti.RowIndex Then
                        _nextRigaForFocusBeforeDelete = dgvAbilitato.Rows(hti.RowIndex - 1).Cells("IDRIGA").Value
                    Else
                        _nextRigaForFocusBeforeDelete = dgvAbilitato.Rows(hti.RowIndex + 1).Cells("IDRIGA").Value
                    End If

                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgvAbilitato) Then
                dgvAbilitato = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every flagged row one by one, stops at the first failure with the line's name, then
    ''' reloads the grid and focuses the row saved by the double-click handler.
    ''' </summary>
    Private Sub _bnEliminaRighe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEliminaRighe.Click
        Try
            If Msg.Question("Eliminare le righe Selezionate ?", True, 0) Then
                Dim contatore As Integer = 0
                For Each riga As DataGridViewRow In _dgv_Prodotti.Rows
                    If CBool(_dgv_Prodotti.Rows(riga.Index).Cells("ELIMINATO_LOGICO").Value) Then
                        If eliminaRigaOrdine(_dgv_Prodotti.Rows(riga.Index).Cells("IDRIGA").Value) = False Then
                            Msg.Err("Operazione di Eliminazione Interrotta, Errore su eliminazione Riga con denominazione: " & CStr(_dgv_Prodotti.Rows(riga.Index).Cells("DENOMINAZIONE").Value).Trim(), True, 0)
                            Exit For
                        End If
                        contatore = contatore + 1
                    End If

                Next

                ' The grid is reloaded only after the loop, so the rows being iterated do not
                ' change while the lines are deleted in the database.
                riempiControlli(False, False)
                findProdottoInGriglia(_nextRigaForFocusBeforeDelete)
                ' Reset so a later delete without a new flag does not refocus a stale row.
                _nextRigaForFocusBeforeDelete = -1


                ' Also shown when the very first flagged row fails, since contatore counts only
                ' successful deletions.
                If contatore = 0 Then Msg.Info("Nessuna riga Eliminata. Selezionare le righe da eliminare facendo Doppio Click sulla colonna Denominazione!", True, 0)
                ' An empty document after deletion resets the controls in mode 1.
                If _dgv_Prodotti.RowCount = 0 Then resetControlli(1)


            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Function eliminaRigaOrdine(ByVal idriga As Long) As Boolean
        Dim ret As Boolean
        Dim cn As New SqlConnection()
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim _par(1) As SqlParameter

            _par(0) = GestioneDB.GetPar__IN("@idriga", idriga, SqlDbType.BigInt)
            _par(1) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_RESI_FORNITORE_DELETE_RIGA_ORDINE", _par, 0)

            ret = _par(1).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Rebuilds the supplier list each time the dropdown opens, keeping _listaFornitori parallel to
    ''' the combo items: index 0 is a blank entry, then each reader row adds its code (column 0) to
    ''' the array and its trimmed name (column 1) to the combo.
    ''' </summary>
    Private Sub _cmbFornitori_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitore.DropDown

        Dim cn As New SqlClient.SqlConnection()
        Dim rd As SqlDataReader = Nothing

        _listaFornitori = Nothing
        _cmbFornitore.Items.Clear()
        _cmbFornitore.Items.Add(String.Empty)
        ' The array was just set to Nothing, so this yields a single empty slot matching the blank
        ' combo item.
        aggiungiElementoMatriceStringhe(_listaFornitori)
        _listaFornitori(0) = String.Empty

        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_FORNITORI_FOR_LAYOUT", Nothing, rd)
            While rd.Read

                aggiungiElementoMatriceStringhe(_listaFornitori)
                _listaFornitori(UBound(_listaFornitori, 1)) = rd.Item(0)
                _cmbFornitore.Items.Add(rd.Item(1).trim)

            End While

            ' The reader is closed here; the connection is closed by KillConn in Finally.
            rd.Close()
            rd = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' The blank entry (index 0) or no selection resets the controls in mode 0; any other index
    ''' takes the supplier code from the parallel array and creates the document.
    ''' </summary>
    Private Sub _cmbFornitore_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbFornitore.SelectedIndexChanged

        Try
            If _cmbFornitore.SelectedIndex <= 0 Then
                resetControlli(0)
                Exit Sub
            End If

            _codFornitore = _listaFornitori(_cmbFornitore.SelectedIndex)

            If inserisceDoc() Then
                Msg.Info("Documento di Reso generato ed aperto con successo.", True, 0)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Grows the array by one element, keeping its contents: Nothing becomes a one-element array
    ''' with upper bound 0, and upper bound 2 becomes 3, with the new slot left as Nothing.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim numeroLunghezzaAct As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            numeroLunghezzaAct = UBound(matriceStringhe, 1) + 1
        End If
        ReDim Preserve matriceStringhe(numeroLunghezzaAct)
    End Sub

    ''' <summary>
    ''' Linear search returning the index of the first element equal to the given string, or -1 when
    ''' none matches or the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim indexRicerca As Integer = -1
        Dim i As Integer
        If Not IsNothing(matriceStringhe) Then
            For i = 0 To UBound(matriceStringhe, 1)
                If matriceStringhe(i) = elementoDaCercare Then
                    indexRicerca = i
                    Exit For
                End If
            Next
        End If
        Return indexRicerca
    End Function

End Class
