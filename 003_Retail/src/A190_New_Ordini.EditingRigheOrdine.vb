' Loads and edits the lines of the current order in two grids, a wide "MAXI" grid and a normal
' one, only one of which is visible at a time. riempiGrigliaRigheOrdine fills whichever grid is
' visible from a stored procedure and writes the order totals into the form caption, while two
' lookup loaders fill customer and unit tables. Editing a line runs CellbeginEdit, which snapshots
' the row's numeric values; CellEndEdit then compares against that snapshot, optionally asks how
' to propagate price changes, and saves through aggiornaRigaOrdine. The EditingControlShowing
' handlers add per-editor keystroke filtering and an optional key that jumps focus back, and the
' Leave handler removes them again.
Imports System.Data.SqlClient
Imports Stampe

Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the MAXI or normal grid by which one is visible, clears the matching table, refills
    ''' it from the same procedure and colours every row flagged "modificato". The procedure also
    ''' returns the purchase and sale totals, the line count, the total kg and a free-text info
    ''' string through output parameters.
    ''' </summary>
    Private Sub riempiGrigliaRigheOrdine()
        Dim cn As New SqlClient.SqlConnection
        Try
            Dim oRow As DataGridViewRow
            Dim parApp() As SqlClient.SqlParameter
            ' Resets the reason code and the rows-to-delete counter on every reload, so nothing
            ' picked earlier carries over to the refreshed lines.
            _codCausale = String.Empty

            _txt_totalRowForDelete.BackColor = Color.White
            _txt_totalRowForDelete.Text = "0"

            If _dgv_righeMAXI.Visible = True Then
                'sono in modalità maxi

                TABELLARIGHEMAXI.Rows.Clear()

                cn.ConnectionString = GestioneDB.CNS
                cn.Open()


                ' Nine slots, 0 to 8: four inputs (order code, order type, sort column, ascending
                ' flag) and five outputs read back once the fill is done.
                ReDim parApp(8)

                parApp(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
                parApp(1) = GestioneDB.GetParDecimal_OUT("@totaleOrdine", 0, 18, 9)
                parApp(2) = GestioneDB.GetPar_OUT("@totaleRighe", 0)
                parApp(3) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)
                parApp(4) = GestioneDB.GetParDecimal_OUT("@totaleKG", 0, 18, 9)
                parApp(5) = GestioneDB.GetParDecimal_OUT("@totaleOrdineVendita", 0, 18, 9)
                parApp(6) = GestioneDB.GetPar_OUT("@infoDoc", String.Empty, SqlDbType.NVarChar, 1000)
                parApp(7) = GestioneDB.GetPar__IN("@Ordinamento", _ordinamento, SqlDbType.TinyInt)
                parApp(8) = GestioneDB.GetPar__IN("@OrdinamentoCrescente", _ordinamentoCrescente, SqlDbType.Bit)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE", parApp, TABELLARIGHEMAXI)
                ' Setting DataSource to Nothing first makes the grid rebind, because assigning the
                ' same table object again would leave the DataSource property unchanged.
                _dgv_righeMAXI.DataSource = Nothing : _dgv_righeMAXI.DataSource = TABELLARIGHEMAXI

                'controllo se la riga era già modificata
                For Each oRow In _dgv_righeMAXI.Rows
                    ' A DBNull in "modificato" would make CBool throw, and the Catch would then
                    ' stop the colouring partway.
                    If CBool(_dgv_righeMAXI("modificato", oRow.Index).Value) Then
                        coloraRigheGriglia(_dgv_righeMAXI, Color.PaleGoldenrod, oRow.Index)
                    End If
                Next

                ' Each decimal total is rounded to 9 places, half away from zero, and formatted
                ' without trailing zeros, so an order total of 12.500000000 shows as 12.5 in the
                ' current culture's separator.
                Me.Text = "         Totale Ordine Acquisto : €. " & Format(System.Math.Round(CDec(parApp(1).Value), 9, MidpointRounding.AwayFromZero), "0.#########") _
                           & "     Totale Ordine Vendita : €. " & Format(System.Math.Round(CDec(parApp(5).Value), 9, MidpointRounding.AwayFromZero), "0.#########") _
                           & "     Totale Righe : " & CInt(parApp(2).Value) _
                           & "     Totale Kg : " & Format(System.Math.Round(CDec(parApp(4).Value), 9, MidpointRounding.AwayFromZero), "0.#########")

                Me.Text = Me.Text & "     " & CStr(parApp(6).Value)

                ' Leaves no row highlighted after the reload, so the first selection the user sees
                ' is their own.
                _dgv_righeMAXI.ClearSelection()

            Else
                'sono in modalità normale

                TABELLARIGHE.Rows.Clear()

                cn.ConnectionString = GestioneDB.CNS
                cn.Open()


                ' Same parameter set as the MAXI branch; only the target table and grid differ.
                ReDim parApp(8)

                parApp(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
                parApp(1) = GestioneDB.GetParDecimal_OUT("@totaleOrdine", 0, 18, 9)
                parApp(2) = GestioneDB.GetPar_OUT("@totaleRighe", 0)
                parApp(3) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)
                parApp(4) = GestioneDB.GetParDecimal_OUT("@totaleKG", 0, 18, 9)
                parApp(5) = GestioneDB.GetParDecimal_OUT("@totaleOrdineVendita", 0, 18, 9)
                parApp(6) = GestioneDB.GetPar_OUT("@infoDoc", String.Empty, SqlDbType.NVarChar, 1000)
                parApp(7) = GestioneDB.GetPar__IN("@Ordinamento", _ordinamento, SqlDbType.TinyInt)
                parApp(8) = GestioneDB.GetPar__IN("@OrdinamentoCrescente", _ordinamentoCrescente, SqlDbType.Bit)
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE", parApp, TABELLARIGHE)
                _dgv_righe.DataSource = Nothing : _dgv_righe.DataSource = TABELLARIGHE

                'controllo se la riga era già modificata
                For Each oRow In _dgv_righe.Rows
                    If CBool(_dgv_righe("modificato", oRow.Index).Value) Then
                        coloraRigheGriglia(_dgv_righe, Color.PaleGoldenrod, oRow.Index)
                    End If
                Next

                Me.Text = "         Totale Ordine Acquisto : €. " & Format(System.Math.Round(CDec(parApp(1).Value), 9, MidpointRounding.AwayFromZero), "0.#########") _
                         & "     Totale Ordine Vendita : €. " & Format(System.Math.Round(CDec(parApp(5).Value), 9, MidpointRounding.AwayFromZero), "0.#########") _
                         & "     Totale Righe : " & CInt(parApp(2).Value) _
                         & "     Totale Kg : " & Format(System.Math.Round(CDec(parApp(4).Value), 9, MidpointRounding.AwayFromZero), "0.#########")

                Me.Text = Me.Text & "     " & CStr(parApp(6).Value)

                _dgv_righe.ClearSelection()

            End If

        Catch ex As Exception

            ' Any failure, including a failed connection open, is shown to the user here, and the
            ' grids keep whatever rows were loaded before the error.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            ' Runs on every path, including errors, so the connection opened above is handed back
            ' each time.
            GestioneDB.KillConn(cn)

        End Try
    End Sub

    ''' <summary>
    ''' Fills the customer lookup table from a procedure that takes no parameters; the table is
    ''' emptied first so repeated calls do not stack rows.
    ''' </summary>
    Private Sub riempiGrigliaClienti()
        Dim cn As New SqlClient.SqlConnection
        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            TABELLACLIENTI.Rows.Clear()

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_CLIENTI_FOR_RIGHE_ORDINE", Nothing, TABELLACLIENTI)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the unit-of-measure lookup table the same way as the customer loader: clear, then fill
    ''' from a parameterless procedure.
    ''' </summary>
    Private Sub riempiGrigliaUnita()

        Dim cn As New SqlClient.SqlConnection
        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            TABELLAUNITA.Rows.Clear()

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_UDM_FOR_RIGHE_ORDINE", Nothing, TABELLAUNITA)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both grids. Captures the row's numeric values before the edit starts, so
    ''' CellEndEdit can tell whether anything really changed and can write these values back
    ''' afterwards.
    ''' </summary>
    Private Sub CellbeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles _dgv_righeMAXI.CellBeginEdit, _dgv_righe.CellBeginEdit
        Dim dgv As DataGridView = Nothing
        Try
            dgv = CType(sender, DataGridView)

            ' Tells CellEndEdit that this edit started in the order-line grid; only then will it
            ' try to save.
            _editRigaCorpoOrdine = True

            ' CDec fails on a DBNull cell, so one empty value aborts the snapshot at that point
            ' and the later fields keep the values from the previous edit.
            _qta = CDec(dgv("qta", e.RowIndex).Value)
            _prezzo = CDec(dgv("prezzo", e.RowIndex).Value)
            _prezzoVendita = CDec(dgv("prezzoVen", e.RowIndex).Value)
            _totaleRiga = CDec(dgv("rigo", e.RowIndex).Value)
            _totaleRigaVendita = CDec(dgv("rigoVendita", e.RowIndex).Value)
            _totaleConf = CDec(dgv("Conf", e.RowIndex).Value)
            _totaleKg = CDec(dgv("KG", e.RowIndex).Value)
            _scontoAssoluto = CDec(dgv("scontoValore", e.RowIndex).Value)
            _scontoperc = CDec(dgv("scontoPerc", e.RowIndex).Value)
            _przAcqNetto = CDec(dgv("prezzoAcqNetto", e.RowIndex).Value)


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Handles the end of an edit in either grid. Only the five user-editable numeric columns lead
    ''' to a save, and only when at least one of them differs from the snapshot taken in
    ''' CellbeginEdit.
    ''' </summary>
    Private Sub CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles _dgv_righeMAXI.CellEndEdit, _dgv_righe.CellEndEdit
        Dim dgv As DataGridView = Nothing

        Try

            dgv = CType(sender, DataGridView)

            ' The handler is detached while it runs, so an end-edit raised by its own changes to
            ' the grid does not re-enter it; the Finally attaches it again on every exit path, the
            ' early Exit Sub ones included.
            RemoveHandler dgv.CellEndEdit, AddressOf CellEndEdit

            Select Case dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                Case "qta", "prezzo", "prezzoVen", "scontoValore", "scontoPerc"

                    ' An emptied cell skips the save, but the Finally still puts the snapshot
                    ' values back into the row.
                    If IsDBNull(dgv.CurrentCell.Value) Then Exit Sub

                    ' If qta goes from 3 to 3 and the other four columns are unchanged, nothing is
                    ' written to the database and no price question is asked.
                    If CDec(dgv("qta", dgv.CurrentCell.RowIndex).Value) = _qta And _
                       CDec(dgv("prezzo", dgv.CurrentCell.RowIndex).Value) = _prezzo And _
                       CDec(dgv("prezzoVen", dgv.CurrentCell.RowIndex).Value) = _prezzoVendita And _
                       CDec(dgv("scontoValore", dgv.CurrentCell.RowIndex).Value) = _scontoAssoluto And _
                       CDec(dgv("scontoPerc", dgv.CurrentCell.RowIndex).Value) = _scontoperc Then
                        'exit sub risparmiando il successivo if
                        Exit Sub
                    End If

                    If _editRigaCorpoOrdine Then

                        ' The level can only go up step by step: the second question is asked only
                        ' after a yes to the first, so 2 always means both were confirmed.
                        Dim _tipoTrattamentoPrezziAcqAndVen As Byte
                        '0 = non modifica nulla
                        '1 = aggiorna i prezzi Acquisto e Vendita in anagrafica Articolo Corrente
                        '2 = aggiorna i prezzi Acquisto e Vendita in anagrafica Articolo Collegato

                        _tipoTrattamentoPrezziAcqAndVen = 0

                        ' Only a change to the purchase or sale price triggers the questions; a
                        ' change to quantity or discounts alone is saved with level 0.
                        If dgv("prezzo", dgv.CurrentCell.RowIndex).Value <> _prezzo Or dgv("prezzoVen", dgv.CurrentCell.RowIndex).Value <> _prezzoVendita Then
                            'richiedo se aggiornare anche l'anagrafica 

                            If Strings.Left(dgv("codProdotto", dgv.CurrentCell.RowIndex).Value, 2) = "1A" Then
                                ' A product code starting with "1A" gets the single-article
                                ' wording, where the follow-up covers its linked packages; any
                                ' other code gets the package wording, where the follow-up covers
                                ' the linked single article.
                                If Msg.Question("Aggiornare i Prezzi Acquisto e Vendita del Listino di Default in anagrafica, con i prezzi del Articolo Singolo in ordine?") Then
                                    _tipoTrattamentoPrezziAcqAndVen = 1
                                    If Msg.Question("Aggiornare anche i Prezzi Acquisto e Vendita delle Confezioni Collegate, se esitono?") Then
                                        _tipoTrattamentoPrezziAcqAndVen = 2
                                    End If
                                End If
                            Else
                                If Msg.Question("Aggiornare i Prezzi Acquisto e Vendita del Listino di Default in anagrafica, con i prezzi della Confezione in ordine?") Then
                                    _tipoTrattamentoPrezziAcqAndVen = 1
                                    If Msg.Question("Aggiornare anche i Prezzi Acquisto e Vendita dell'Articolo Singolo Collegato?") Then
                                        _tipoTrattamentoPrezziAcqAndVen = 2
                                    End If
                                End If
                            End If

                        End If


                        'Scrivo la modifica sul DB
                        If Not aggiornaRigaOrdine(CLng(dgv("id", dgv.CurrentCell.RowIndex).Value), CDec(dgv("qta", dgv.CurrentCell.RowIndex).Value), CDec(dgv("prezzo", dgv.CurrentCell.RowIndex).Value), CDec(dgv("prezzoVen", dgv.CurrentCell.RowIndex).Value), CDec(dgv("scontoValore", dgv.CurrentCell.RowIndex).Value), CDec(dgv("scontoPerc", dgv.CurrentCell.RowIndex).Value), _tipoTrattamentoPrezziAcqAndVen) Then
                            ' When the save reports failure, the row is not marked as modified;
                            ' the Finally still restores the snapshot.
                            Exit Sub
                        Else
                            dgv.ClearSelection()
                            ' Marks the saved row as changed using the current row and column
                            ' indexes, after clearing the selection so the marking is visible.
                            coloraRigaGrigliaModificata(dgv, dgv.CurrentCell.RowIndex, dgv.CurrentCell.ColumnIndex)
                        End If

                    End If

            End Select

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            ' Runs on every exit, including after a successful save, and writes the begin-edit
            ' snapshot back into the row's quantity, prices, totals, packages, kg and net purchase
            ' price; the two discount cells are not written back.
            dgv("qta", dgv.CurrentCell.RowIndex).Value = _qta
            dgv("prezzo", dgv.CurrentCell.RowIndex).Value = _prezzo
            dgv("prezzoVen", dgv.CurrentCell.RowIndex).Value = _prezzoVendita
            dgv("rigo", dgv.CurrentCell.RowIndex).Value = _totaleRiga
            dgv("rigoVendita", dgv.CurrentCell.RowIndex).Value = _totaleRigaVendita
            dgv("Conf", dgv.CurrentCell.RowIndex).Value = _totaleConf
            dgv("KG", dgv.CurrentCell.RowIndex).Value = _totaleKg
            dgv("prezzoAcqNetto", dgv.CurrentCell.RowIndex).Value = _przAcqNetto

            ' Clears the flag so a later end-edit that was not preceded by CellbeginEdit cannot
            ' save.
            _editRigaCorpoOrdine = False

            'DA APPLICARE SEMPRE PER EVITARE BUG
            AddHandler dgv.CellEndEdit, AddressOf CellEndEdit

            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If

            ' With the focus feature on and no shortcut key set (-1), focus returns to the
            ' remembered control after every edit; when a key is set, the PreviewKeyDown handler
            ' does this instead.
            If _focusOnRicercaEnable And _buttonPressedOnCellGridForFocus = -1 Then _lastNameControlFocus.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Attaches the keystroke filter and the Leave clean-up to the normal grid's text editor each
    ''' time one is shown. The PreviewKeyDown hook is added only when a focus shortcut key is
    ''' configured.
    ''' </summary>
    Private Sub _dgv_righeDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_righe.EditingControlShowing
        Try
            If TypeOf (_dgv_righe.EditingControl) Is TextBox And Not e.Control Is Nothing Then
                Dim tb As TextBox = CType(e.Control, TextBox)
                AddHandler tb.KeyPress, AddressOf txtBox_Keypress
                AddHandler tb.Leave, AddressOf txtBox_Leave
                If _focusOnRicercaEnable And _buttonPressedOnCellGridForFocus <> -1 Then
                    AddHandler tb.PreviewKeyDown, AddressOf txtBox_PreviewKeyDown
                End If
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Restricts typing to decimal numbers, with a decimal limit per column: the configured
    ''' quantity and price limits, a fixed 2 for sale price, and the helper's default for both
    ''' discount columns.
    ''' </summary>
    Private Sub txtBox_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try

            Select Case _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
                Case "qta"
                    consentiSoloNumeriDecimali(sender, e, , _decimaliQta)
                Case "prezzo"
                    consentiSoloNumeriDecimali(sender, e, , _decimaliPrz)
                Case "prezzoVen"
                    consentiSoloNumeriDecimali(sender, e, , 2)
                Case "scontoValore", "scontoPerc"
                    consentiSoloNumeriDecimali(sender, e)
            End Select


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Tidies a trailing decimal comma before the value is committed: a lone "," becomes empty and
    ''' "12," becomes "12,0".
    ''' </summary>
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim tb As TextBox
        Try
            tb = CType(sender, TextBox)

            Select Case _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
                Case "qta", "prezzo", "prezzoVen", "scontoValore", "scontoPerc"
                    If tb.Text.EndsWith(",") And tb.Text.Length = 1 Then
                        tb.Text = vbNullString
                    End If
                    If tb.Text.EndsWith(",") And tb.Text.Length > 1 Then
                        tb.Text += "0"
                    End If
            End Select

            ' The grid can hand the same TextBox back for later edits, so handlers added on each
            ' EditingControlShowing must come off here or they would pile up and run several times
            ' per keystroke.
            RemoveHandler tb.KeyPress, AddressOf txtBox_Keypress
            RemoveHandler tb.Leave, AddressOf txtBox_Leave
            RemoveHandler tb.PreviewKeyDown, AddressOf txtBox_PreviewKeyDown

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Compares the pressed key code with the configured shortcut; a match moves focus to the
    ''' remembered control, which takes focus away from the editor and so fires its Leave clean-up.
    ''' </summary>
    Private Sub txtBox_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
        Try

            If _focusOnRicercaEnable And _buttonPressedOnCellGridForFocus <> -1 Then
                If e.KeyValue = _buttonPressedOnCellGridForFocus Then
                    _lastNameControlFocus.Focus()
                End If
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Same wiring as the normal grid, but attaches the MAXI variants of the keystroke, leave and
    ''' shortcut handlers.
    ''' </summary>
    Private Sub _dgv_righeMAXIDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_righeMAXI.EditingControlShowing
        Try
            If TypeOf (_dgv_righeMAXI.EditingControl) Is TextBox And Not e.Control Is Nothing Then
                Dim tb As TextBox = CType(e.Control, TextBox)
                AddHandler tb.KeyPress, AddressOf txtBoxMaxi_Keypress
                AddHandler tb.Leave, AddressOf txtBoxMaxi_Leave
                If _focusOnRicercaEnable And _buttonPressedOnCellGridForFocus <> -1 Then
                    AddHandler tb.PreviewKeyDown, AddressOf txtBoxMaxi_PreviewKeyDown
                End If
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Same filtering as the normal grid, except that sale price here uses the configured price
    ''' decimals instead of a fixed 2.
    ''' </summary>
    Private Sub txtBoxMaxi_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try

            Select Case _dgv_righeMAXI.Columns(_dgv_righeMAXI.CurrentCell.ColumnIndex).DataPropertyName
                Case "qta"
                    consentiSoloNumeriDecimali(sender, e, , _decimaliQta)
                Case "prezzo"
                    consentiSoloNumeriDecimali(sender, e, , _decimaliPrz)
                Case "prezzoVen"
                    consentiSoloNumeriDecimali(sender, e, , _decimaliPrz)
                Case "scontoValore", "scontoPerc"
                    consentiSoloNumeriDecimali(sender, e)
            End Select


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
End Class
